Namespace My.Resources

    ''' <summary>
    ''' The pictures kept in Resource1.resx. Both are blank placeholders.
    ''' </summary>
    Friend Class Resource1

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ICD10_CM.Resource1", GetType(Resource1).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property loadingpic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loadingpic"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property CM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CM"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
