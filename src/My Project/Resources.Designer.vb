Namespace My.Resources
    ''' <summary>
    ''' The project's resources, read from Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MonitorDePreparo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The exit picture (pct_sair).
        ''' </summary>
        Friend ReadOnly Property nsair() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nsair"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
