''' <summary>
''' Dialog for choosing between two radio options before opening FrmAllSee. Button1 stores 1 for
''' Rab1 or 2 for Rab2 in the shared c, leaving c unchanged if neither is checked, disposes itself,
''' then shows FrmAllSee modally, while Button2 only disposes.
''' </summary>
Public Class Selfrom
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Rab1.Checked = True Then
            c = 1

        End If
        If Rab2.Checked = True Then
            c = 2

        End If
        Me.Dispose()

        FrmAllSee.ShowDialog()

    End Sub

    Private Sub Selfrom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormBorderStyle = FormBorderStyle.Fixed3D

    End Sub
End Class
