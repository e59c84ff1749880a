''' <summary>
''' ベース色から画面の配色（ベース色、中間色、中間色2、淡色）を作る
''' </summary>
Public Class BaseColorComp
    ''' <summary>
    ''' The base color as given; every shade is recomputed from it on each property read.
    ''' </summary>
    Private ReadOnly baseColor As Color

    ''' <param name="mode">"render"：画面描画用の配色</param>
    Public Sub New(ByVal baseColor As Color, ByVal mode As String)
        Me.baseColor = baseColor
    End Sub

    Public ReadOnly Property BaseColorPro As Color
        Get
            Return baseColor
        End Get
    End Property
    ''' <summary>
    ''' The shades get lighter as the rate rises: middle uses 0.4, middle2 uses 0.6 and light uses
    ''' 0.8.
    ''' </summary>
    Public ReadOnly Property BaseMiddleColorPro As Color
        Get
            Return Tint(0.4)
        End Get
    End Property
    Public ReadOnly Property BaseMiddleColor2Pro As Color
        Get
            Return Tint(0.6)
        End Get
    End Property
    Public ReadOnly Property BaseLightColorPro As Color
        Get
            Return Tint(0.8)
        End Get
    End Property

    '白との間を rate の割合だけ白に寄せた色
    Private Function Tint(ByVal rate As Double) As Color
        ' Each channel moves that fraction of the way toward 255, so it stays within 0..255. For
        ' example, R = 32 at 0.4 gives 32 + CInt(223 × 0.4 = 89.2) = 121. The three-argument
        ' FromArgb makes the result fully opaque.
        Return Color.FromArgb(baseColor.R + CInt((255 - baseColor.R) * rate),
                              baseColor.G + CInt((255 - baseColor.G) * rate),
                              baseColor.B + CInt((255 - baseColor.B) * rate))
    End Function
End Class
