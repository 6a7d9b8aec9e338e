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
    ''' and closed once it has loaded. Returns what was read, in order of closing.
    ''' </summary>
    Public Function Dialogs(ByVal action As Action, Optional ByVal read As Func(Of Form, String) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Modal AndAlso o.Visible)
                If f Is Nothing Then Return
                ' Read outside the tick, so that a window opened by what read does is handled too.
                timer.Stop()
                f.BeginInvoke(New MethodInvoker(
                    Sub()
                        timer.Start()
                        ' A Load that calls Application.DoEvents (frmContent's) can run this before
                        ' the window has its content: it is read on a later tick.
                        If Loading() Then Return
                        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        seen.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), read(f)))
                        If Not f.IsDisposed Then f.Close()
                    End Sub))
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>Whether a form's Load is running further up the stack.</summary>
    Private Function Loading() As Boolean
        Return New Diagnostics.StackTrace().GetFrames().Any(Function(s) s.GetMethod().Name = "OnLoad" AndAlso GetType(Form).IsAssignableFrom(s.GetMethod().DeclaringType))
    End Function

    ''' <summary>Raises an event of a control as the user's mouse or keyboard does, e.g. "OnClick".</summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    ''' <summary>A user's click on a grid cell.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    Public Function Column(ByVal grid As DataGridView, ByVal index As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToList()
    End Function

    ''' <summary>Whether every column of a grid is as wide as its longest cell text.</summary>
    Public Function Fits(ByVal grid As DataGridView) As Boolean
        Return grid.Rows.Cast(Of DataGridViewRow).All(Function(r) r.Cells.Cast(Of DataGridViewCell).All(Function(c) c.OwningColumn.Width >= c.PreferredSize.Width))
    End Function

    Public Function Texts(ByVal nodes As TreeNodeCollection) As List(Of String)
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()
    End Function

    ''' <summary>The code and description that a frmContent shows.</summary>
    Public Function Content(ByVal f As Form) As String
        Dim dlg = DirectCast(f, frmContent)
        Return dlg.txtCode1.Text & vbLf & dlg.txtDesc1.Text
    End Function

End Module
