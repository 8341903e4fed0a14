Namespace Common.Controls.Chart

    ''' <summary>
    ''' The series of a chart; a pie draws the first one.
    ''' </summary>
    Public Class SerieCollection
        Implements IEnumerable

#Region " Private Members "
        Private m_Series As New List(Of PointCollection)
#End Region

#Region " Properties "
        Default Public ReadOnly Property Item(ByVal index As Integer) As PointCollection
            Get
                Return m_Series(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Series.Count
            End Get
        End Property
#End Region

#Region " Public Methods "
        Public Sub Add(ByVal serie As PointCollection)
            m_Series.Add(serie)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return m_Series.GetEnumerator
        End Function
#End Region

    End Class

End Namespace
