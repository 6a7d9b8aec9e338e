' Shares program-wide state: a Jet OLE DB connection string pointing at the database in the
' startup folder, two Consolas fonts, and helpers for database values.
Imports System.Data.OleDb


Module PublicModule

    Public cntxt As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\ICD10_CM.mdb;User Id=admin;Password=;"
    Public tagFont As New Font("Consolas", 12, FontStyle.Regular)
    Public boldFont As New Font("Consolas", 14, FontStyle.Bold)
    Public Function FixComark(ByVal dbvalue As String) As String '處理單引號 不然會造成sql指令錯誤
        Return Replace(dbvalue, "'", "''")
    End Function

    Public Function FixNull(ByVal dbvalue As Object) As String
        ' A DBNull value becomes an empty string, and any other value returns its ToString text.
        If dbvalue Is Convert.DBNull Then Return ""
        Return dbvalue.ToString
    End Function

End Module
