' Keeps Point objects in a 1-based VB Collection while callers use 0-based indices. Each point's
' Index field mirrors its position, so Remove(point) can locate it. Add, remove and clear raise
' Refresh. Clear sets m_Cleaning so removals stay silent and it raises Refresh once at the end.
Namespace Common.Controls.GoogleMapBox


    Public Class PointCollection
        Implements ICollection

#Region " Private Members "

        Private m_Points As Collection
        Private m_Cleaning As Boolean
        Private m_Index As Integer
#End Region

#Region " Events "
        Public Event Refresh()
#End Region

#Region " Constructors "

        Public Sub New()
            m_Cleaning = False
            m_Index = -1
            m_Points = New Collection
        End Sub

#End Region

#Region " Properties "
        Default Public ReadOnly Property Point(ByVal index As Integer) As Point
            Get
                ' The underlying Collection is 1-based, so the 0-based index is shifted by one:
                ' index 0 returns the first stored point.
                Return m_Points.Item(index + 1)
            End Get
        End Property

        Friend Property Index() As Integer
            Get
                Return m_Index
            End Get
            Set(ByVal Value As Integer)
                m_Index = Value
            End Set
        End Property

        Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
            Get
                Return m_Points.Count
            End Get
        End Property
#End Region

#Region " Public Methods "
        Public Sub AddPoint(ByVal point As Point)
            ' The count before adding becomes the new point's Index, so the first point gets 0,
            ' matching its 0-based position.
            point.Index = m_Points.Count
            m_Points.Add(point)
            RaiseEvent Refresh()
        End Sub

        Public Function GetNewPoint() As Point
            Dim rPoint As New Point
            Return rPoint
        End Function

        Public Overloads Sub Remove(ByVal point As Point)
            ' Depends on point.Index being current, which RemoveAt keeps up by renumbering after
            ' each removal.
            RemoveAt(point.Index)
        End Sub
        Public Overloads Sub RemoveAt(ByVal index As Integer)
            ' A negative index skips the removal but still renumbers and may raise Refresh.
            If index >= 0 Then
                m_Points.Remove(index + 1)
            End If

            ' Renumbers the remaining points from 0 so each Index again equals its position. With
            ' three points, removing index 1 gives the former index 2 the new index 1.
            Dim n As Integer = 0
            Dim point As Point
            For Each point In m_Points
                point.Index = n
                n += 1
            Next
            ' Skipped while Clear runs, so listeners get a single Refresh instead of one per
            ' point.
            If Not m_Cleaning Then RaiseEvent Refresh()
        End Sub

        Public Sub Clear()
            m_Cleaning = True
            Dim point As Point
            For Each point In m_Points
                Remove(point)
            Next
            m_Cleaning = False
            RaiseEvent Refresh()
        End Sub
#End Region

#Region " ICollection interface "

        Private Overloads Sub ICollection_CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo

        End Sub

        Private ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
            Get

            End Get
        End Property

        Private ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Enumeration goes straight to the underlying Collection, yielding points in stored order.
        ''' </summary>
        Private Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return m_Points.GetEnumerator
        End Function


#End Region

    End Class


End Namespace
