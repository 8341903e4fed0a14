Namespace Common.Controls.Chart
''' <summary>
''' One value of a chart series, with the colour and the caption it is drawn with.
''' </summary>
<System.Serializable()> Public Class Point

#Region " Member variables "
    Private m_Y As Double = 0.0
    Private m_Color As System.Drawing.Color = System.Drawing.Color.Empty
    Private m_Caption As String = String.Empty
#End Region

#Region " Properties "
    Public Property Y() As Double
        Get
            Return m_Y
        End Get
        Set(ByVal Value As Double)
            m_Y = Value
        End Set
    End Property
    Public Property Color() As System.Drawing.Color
        Get
            Return m_Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_Color = Value
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal Value As String)
            m_Caption = Value
        End Set
    End Property
#End Region

End Class
End Namespace
