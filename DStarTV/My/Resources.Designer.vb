Namespace My.Resources

    ''' <summary>
    ''' The project's images in Resources.resx: the tune down and up arrows and the sample picture
    ''' that the options dialog encodes to preview the JPEG quality.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DStarTV.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property FillDownHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FillDownHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FillUpHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FillUpHS"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property milkandsugar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("milkandsugar"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
