' Runs an SQL query over OLE DB into a DataTable, builds a table of distinct values cut to a given
' length, and orders tree nodes. SelectDistinct sorts the source rows by the requested fields. It
' then walks them, keeping the previous row's cut values in a shared lastValues array, and adds a
' row only when those values change. All three helpers cut with the same LeftLen, so the
' comparison and the output agree. SorterClass puts "with" nodes first, orders children of a "with
' weight of" node by ImageKey, and orders the rest by text.
Imports System.runtime.interopservices
Imports System.Data.OleDb
Public Class CM

    Public Function GetData(ByVal sql As String) As DataTable
        Dim cnclass As OleDbConnection = Nothing
        Try
            cnclass = New OleDbConnection(cntxt)
            Dim dt As DataTable
            Dim da As OleDbDataAdapter
            Dim cmd As OleDbCommand
            cnclass.Open()
            cmd = New OleDbCommand(sql, cnclass)
            da = New OleDbDataAdapter(cmd)
            dt = New DataTable
            da.Fill(dt)
            da.Dispose()
            cmd.Dispose()
            cnclass.Close()
            Return dt
        Catch exp As Exception
            ' Any failure shows the exception text and returns Nothing, so callers must check for
            ' Nothing.
            MsgBox(exp.ToString)
            Return Nothing
        Finally
            ' The connection is closed on failure as well.
            If cnclass IsNot Nothing Then cnclass.Close()
        End Try
    End Function
    Public Function SelectDistinct( _
                    ByVal LeftLen As Integer, _
                    ByVal SourceTable As DataTable, _
                    ByVal ParamArray FieldNames() As String) _
                    As DataTable

        ' An empty field list is rejected because lastValues needs at least one slot.
        If FieldNames Is Nothing OrElse FieldNames.Length = 0 Then _
            Throw New ArgumentNullException("FieldNames")

        ' Every slot starts as Nothing, so the first sorted row always counts as new.
        Dim lastValues(FieldNames.Length - 1) As Object
        Dim newTable As New DataTable

        Dim field As String
        Dim row As DataRow

        'Add Columns
        For Each field In FieldNames
            newTable.Columns.Add(field, _
                  SourceTable.Columns(field).DataType)
        Next

        'Get the distinct values
        For Each row In SourceTable.Select("", String.Join(", ", FieldNames))
            If Not fieldValuesAreEqual(LeftLen, lastValues, row, FieldNames) Then
                newTable.Rows.Add(createRowClone(LeftLen, row, newTable.NewRow(), FieldNames))

                setLastValues(LeftLen, lastValues, row, FieldNames)
            End If
        Next

        Return newTable

    End Function

    Private Function fieldValuesAreEqual( _
            ByVal LeftLen As Integer, _
            ByVal lastValues() As Object, _
            ByVal currentRow As DataRow, _
            ByVal fieldNames() As String) As Boolean

        Dim areEqual As Boolean = True
        For i As Integer = 0 To fieldNames.Length - 1
            ' A row matches only if each field's first LeftLen characters equal the stored value.
            ' The first mismatch ends the check.
            If lastValues(i) Is Nothing OrElse Not lastValues(i).Equals(Microsoft.VisualBasic.Left(CType(currentRow(fieldNames(i)), String), LeftLen)) Then

                areEqual = False
                Exit For
            End If
        Next

        Return areEqual

    End Function

    Private Function createRowClone( _
            ByVal LeftLen As Integer, _
            ByVal sourceRow As DataRow, _
            ByVal newRow As DataRow, _
            ByVal fieldNames() As String) As DataRow

        For Each field As String In fieldNames
            ' This cuts values the same way as setLastValues, so stored and emitted values match.
            newRow(field) = Microsoft.VisualBasic.Left(CStr(sourceRow(field)), LeftLen)
        Next

        Return newRow

    End Function

    Private Sub setLastValues( _
            ByVal LeftLen As Integer, _
            ByVal lastValues() As Object, _
            ByVal sourceRow As DataRow, _
            ByVal fieldNames() As String)

        For i As Integer = 0 To fieldNames.Length - 1
            lastValues(i) = Microsoft.VisualBasic.Left(CStr(sourceRow(fieldNames(i))), LeftLen)
        Next

    End Sub
End Class
Public Class SorterClass
    Implements IComparer
    Public Cnt As Integer
    Public Function Compare(ByVal a As [Object], ByVal b As [Object]) As Integer Implements System.Collections.IComparer.Compare
        ' Comparing b with a and then negating gives ascending text order. For example, with a
        ' "apple" and b "pear", the result is negative, so "apple" comes first.
        Dim sComparison As Integer = [String].Compare(DirectCast(b, TreeNode).Text, DirectCast(a, TreeNode).Text)
        sComparison = sComparison * -1

        ' A node whose text is "with" or starts with "with " sorts ahead of a sibling that is
        ' neither, whichever argument it is: Mono's sort may pass it as either.
        Dim aWith As Boolean = DirectCast(a, TreeNode).Text = "with" OrElse Left(DirectCast(a, TreeNode).Text, 5) = "with "
        Dim bWith As Boolean = DirectCast(b, TreeNode).Text = "with" OrElse Left(DirectCast(b, TreeNode).Text, 5) = "with "
        If aWith <> bWith Then
            Return If(aWith, -1, 1)
        ElseIf (DirectCast(a, TreeNode).Level > 0) AndAlso (DirectCast(a, TreeNode).Parent.Text.ToUpper = "WITH WEIGHT OF") Then
            Return [String].Compare(DirectCast(a, TreeNode).ImageKey, DirectCast(b, TreeNode).ImageKey)
        Else
            Return sComparison

        End If
    End Function

End Class
