''' <summary>
''' Global c holds the choice Selfrom records, 1 or 2, else unchanged.
''' </summary>
Module SelItem
    Public c As Integer
End Module
