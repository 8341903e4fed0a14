Namespace Drawing.Chart

''' <summary>
''' A colour held as hue, lightness and saturation, so that it can be darkened or lightened; Color
''' gives it back as RGB with its alpha kept.
''' </summary>
Public Class HLS_RGB

#Region " Member variables "
    Private m_Hue As Double = 0.0
    Private m_Lightness As Double = 0.0
    Private m_Saturation As Double = 0.0
    Private m_Alpha As Integer = 255
#End Region

#Region " Constructors "
    Public Sub New()

    End Sub

    Public Sub New(ByVal color As System.Drawing.Color)
        Me.Color = color
    End Sub
#End Region

#Region " Properties "
    Public Property Color() As System.Drawing.Color
        Get
            If m_Saturation = 0 Then
                Dim grey As Integer = CInt(m_Lightness * 255)
                Return System.Drawing.Color.FromArgb(m_Alpha, grey, grey, grey)
            End If
            Dim q As Double
            If m_Lightness < 0.5 Then
                q = m_Lightness * (1 + m_Saturation)
            Else
                q = m_Lightness + m_Saturation - m_Lightness * m_Saturation
            End If
            Dim p As Double = 2 * m_Lightness - q
            Return System.Drawing.Color.FromArgb(m_Alpha, HueToRGB(p, q, m_Hue + 1 / 3), HueToRGB(p, q, m_Hue), HueToRGB(p, q, m_Hue - 1 / 3))
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' GetBrightness is the HLS lightness, (max + min) / 2.
            m_Alpha = Value.A
            m_Hue = Value.GetHue / 360
            m_Lightness = Value.GetBrightness
            m_Saturation = Value.GetSaturation
        End Set
    End Property
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Keeps this share of the lightness: 0.8 leaves 80%.
    ''' </summary>
    Public Sub DarkenColor(ByVal factor As Double)
        m_Lightness = m_Lightness * factor
    End Sub

    ''' <summary>
    ''' Takes the lightness this share of the way to white: 0.5 goes half way.
    ''' </summary>
    Public Sub LightenColor(ByVal factor As Double)
        m_Lightness = m_Lightness + (1 - m_Lightness) * factor
    End Sub
#End Region

    Private Shared Function HueToRGB(ByVal p As Double, ByVal q As Double, ByVal h As Double) As Integer
        If h < 0 Then h += 1
        If h > 1 Then h -= 1
        Dim v As Double = p
        If h < 1 / 6 Then
            v = p + (q - p) * 6 * h
        ElseIf h < 1 / 2 Then
            v = q
        ElseIf h < 2 / 3 Then
            v = p + (q - p) * (2 / 3 - h) * 6
        End If
        Return CInt(v * 255)
    End Function

End Class

End Namespace
