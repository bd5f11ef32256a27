Namespace My.Resources

    ''' <summary>
    ''' The project's resources, from My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The picture of the error notice.
        ''' </summary>
        Friend ReadOnly Property _Error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Error"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
