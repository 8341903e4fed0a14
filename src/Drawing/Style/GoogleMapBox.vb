Imports System.ComponentModel
Namespace Drawing.Style
''' <summary>
''' Definisce la modalità di visualizzazione della mappa.
''' </summary>
''' <remarks></remarks>
Public Module GoogleMapBox
    ''' <summary>
    ''' Definisce la modalità di visualizzazione dei controlli mappa.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum MapControlType
        Small
        Large
    End Enum

    ''' <summary>
    ''' ExpandableObjectConverter lets the property grid show the three map settings as child rows
    ''' of a single expandable entry.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class DrawStyle
        ''' <summary>
        ''' Raised after every property set, even when the new value equals the old one, so
        ''' listeners should redraw from the current values.
        ''' </summary>
        Public Event Refresh()

        ''' <summary>
        ''' The order is MovieControl;ShowMovieControl;ShowViewControl, so a new instance gives
        ''' "Small;False;False". Anything that splits this text depends on that order.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_MovieControl.ToString() + ";" + m_ShowMovieControl.ToString() + ";" + m_ShowViewControl.ToString()
        End Function

        Private m_ShowMovieControl As Boolean = False
        Private m_MovieControl As MapControlType = MapControlType.Small
        Private m_ShowViewControl As Boolean = False

        ''' <summary>
        ''' Determina se visualizzare i controlli di spostamento.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Determina se visualizzare i controlli di spostamento.")> _
        Public Property ShowMovieControl() As Boolean
            Get
                Return m_ShowMovieControl
            End Get
            Set(ByVal value As Boolean)
                Me.m_ShowMovieControl = value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Determina se visualizzare i controlli di visualizzazione.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Determina se visualizzare i controlli di visualizzazione.")> _
        Public Property ShowViewControl() As Boolean
            Get
                Return m_ShowViewControl
            End Get
            Set(ByVal value As Boolean)
                Me.m_ShowViewControl = value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Determina la tipologia dei controlli di spostamento.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Determina la tipologia dei controlli di spostamento.")> _
        Public Property MovieControl() As MapControlType
            Get
                Return m_MovieControl
            End Get
            Set(ByVal value As MapControlType)
                Me.m_MovieControl = value
                RaiseEvent Refresh()
            End Set
        End Property
    End Class
End Module
End Namespace
