Namespace My.Resources

    ''' <summary>
    ''' My Project\Resources.resx の画像を返す。
    ''' </summary>
    Friend Module Resources

        Private resourceMan As System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New System.Resources.ResourceManager("CATStarterR.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Dic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Dic"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Tai() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tai"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun1_1R() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun1_1R"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun1_2R() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun1_2R"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun2_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun2_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun3_1R() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun3_1R"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun4R() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun4R"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun5_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun5_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Bottun5_2R() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bottun5_2R"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
