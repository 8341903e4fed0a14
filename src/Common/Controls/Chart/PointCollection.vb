Namespace Common.Controls.Chart

    ''' <summary>
    ''' One series of a chart: its name, its colour and its points, in the order they are drawn.
    ''' </summary>
    Public Class PointCollection
        Implements IEnumerable

#Region " Private Members "
        Private m_Points As New List(Of Point)
        Private m_Name As String = String.Empty
        Private m_Color As System.Drawing.Color = System.Drawing.Color.Empty
#End Region

#Region " Properties "
        Default Public ReadOnly Property Item(ByVal index As Integer) As Point
            Get
                Return m_Points(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Points.Count
            End Get
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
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
#End Region

#Region " Public Methods "
        Public Sub Add(ByVal point As Point)
            m_Points.Add(point)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return m_Points.GetEnumerator
        End Function
#End Region

    End Class

End Namespace
