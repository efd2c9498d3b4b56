Namespace My.Resources

    ''' <summary>
    ''' The launcher's images, icon and texts, read from My Project/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LanvoVex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property activatepanel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("activatepanel"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gamebox() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gamebox"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iconapp() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconapp"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iconprogram() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("iconprogram"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property panelsettings() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panelsettings"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usfrom() As String
            Get
                Return ResourceManager.GetString("usfrom")
            End Get
        End Property
    End Module
End Namespace
