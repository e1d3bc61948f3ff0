Namespace My.Resources

    ''' <summary>
    ''' The program's resources from My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DravoNia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property garrilor_logo_041() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("garrilor_logo_041"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
