Namespace My.Resources

    '''<summary>
    '''  Gives the project's embedded resources, the toolbar images, by name.
    '''</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication29.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property sec() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sec"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property degistir() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("degistir"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
