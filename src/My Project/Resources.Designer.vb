Namespace My.Resources

    ''' <summary>
    ''' The images of Resources.resx, for MainForm's banner and donate picture.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CoDWarzoneTweaks.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _300v2warzone() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("300v2warzone"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property donateforgu150i() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("donateforgu150i"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
