''' <summary>
''' The main window as the program opens it. It is never closed: its Disposed handler ends the
''' process.
''' </summary>
Public Module Helpers

    Public Function Shown() As frm_CM
        Dim form As New frm_CM
        form.Show()
        Application.DoEvents()
        Return form
    End Function

End Module
