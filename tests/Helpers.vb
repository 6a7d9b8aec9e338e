Imports System.Reflection

''' <summary>
''' Drives the program's windows as a user would. The main window is never closed: its Disposed
''' handler ends the process.
''' </summary>
Public Module Helpers

    Public Function Shown(Optional ByVal tab As Integer = 0) As frm_CM
        Dim form As New frm_CM
        form.Show()
        form.tabControl1.SelectedIndex = tab
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs action; each modal window that it opens is read by read (a message box gives its text)
    ''' and closed. Returns what was read, in order.
    ''' </summary>
    Public Function Dialogs(ByVal action As Action, Optional ByVal read As Func(Of Form, String) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso f.Visible Then
                        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        seen.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), read(f)))
                        f.Close()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>A user's click on a grid cell.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
    End Sub

    Public Function Column(ByVal grid As DataGridView, ByVal index As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToList()
    End Function

    ''' <summary>The code and description that a frmContent shows.</summary>
    Public Function Content(ByVal f As Form) As String
        Dim dlg = DirectCast(f, frmContent)
        Return dlg.txtCode1.Text & vbLf & dlg.txtDesc1.Text
    End Function

End Module
