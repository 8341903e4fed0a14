' Holds one serializable point made of a double X and Y coordinate, a caption and an index, which
' only code in the same assembly can create or renumber.
Namespace Common.Controls.GoogleMapBox
<System.Serializable()> Public Class Point

#Region " Member variables "
        ''' <summary>
        ''' Stays -1 until code in the same assembly sets it through the Friend Index property.
        ''' </summary>
        Private m_Index As Integer = -1
        Private m_X As Double = 0.0
        Private m_Y As Double = 0.0
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, so reading Caption before it is set gives
        ''' an empty string.
        ''' </summary>
        Private m_Caption As String = String.Empty
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Being Friend, this constructor lets only code in the same assembly create points.
    ''' </summary>
    Friend Sub New()

    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' Callers outside the assembly can set X, Y and Caption but cannot read or change Index.
    ''' </summary>
    Friend Property Index() As Integer
            Get
                Return m_Index
            End Get
            Set(ByVal Value As Integer)
                m_Index = Value
            End Set
        End Property
    Public Property X() As Double
        Get
            Return m_X
        End Get
        Set(ByVal Value As Double)
            m_X = Value
        End Set
    End Property
    Public Property Y() As Double
        Get
            Return m_Y
        End Get
        Set(ByVal Value As Double)
            m_Y = Value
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
