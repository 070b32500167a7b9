Namespace My.Resources

    '''<summary>
    '''  The project's resources: the help text and the images of the full size button.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Taxonomist.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Expand() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Expand"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Reduce() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reduce"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help() As String
            Get
                Return ResourceManager.GetString("Help")
            End Get
        End Property
    End Module
End Namespace
