Namespace My.Resources

    ''' <summary>
    ''' The project's own resources (My Project\Resources.resx), read through one shared
    ''' ResourceManager.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("cSearchForm.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GoDwrHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GoDwrHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GoLtrHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GoLtrHS"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
