Imports System.ComponentModel

Namespace Drawing.Style
''' <summary>
''' Imposta il valore di ritorno della Dialog.
''' </summary>
''' <remarks></remarks>
Public Module DialogValueReturn

    ''' <summary>
    ''' Marked Serializable. ExpandableObjectConverter shows URL and Size as child rows in the
    ''' property grid.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class DialogStyle
        ''' <summary>
        ''' Raised on every set, with no check that the value changed.
        ''' </summary>
        Public Event Refresh()

        Public Overrides Function ToString() As String
            ' m_url starts as Nothing, which concatenates as empty text, so a new instance gives
            ' ";{Width=0, Height=0}".
            Return Me.m_url + ";" + Me.m_size.ToString()
        End Function

        Private m_url As String
        Private m_size As System.Drawing.Size

        ''' <summary>
        ''' L'indirizzo della Dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("L'indirizzo della Dialog.")> _
        Public Property URL() As String
            Get
                Return Me.m_url
            End Get
            Set(ByVal value As String)
                Me.m_url = value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Dimensione della Dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Dimensione della Dialog.")> _
        Public Property Size() As System.Drawing.Size
            Get
                Return Me.m_size
            End Get
            Set(ByVal value As System.Drawing.Size)
                Me.m_size = value
                RaiseEvent Refresh()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same shape as CloseStyle. Both keep two control IDs that start as empty strings rather than
    ''' Nothing.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class OpenStyle
        Public Event Refresh()

        Public Overrides Function ToString() As String
            ' Gives "action;return", so with both IDs unset the result is just ";". An ID that
            ' contains a semicolon makes the text ambiguous to split.
            Return Me.m_ActionControlID + ";" + Me.m_ReturnControlID
        End Function

        Private m_ActionControlID As String = String.Empty
        Private m_ReturnControlID As String = String.Empty

        ''' <summary>
        ''' Il controllo che deve aprire la Dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Il controllo che deve aprire la Dialog.")> _
        Public Property ActionControlID() As String
            Get
                Return Me.m_ActionControlID
            End Get
            Set(ByVal value As String)
                Me.m_ActionControlID = value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Il controllo che deve contenere il valore di ritorno della Dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Il controllo che deve contenere il valore di ritorno della Dialog.")> _
        Public Property ReturnControlID() As String
            Get
                Return Me.m_ReturnControlID
            End Get
            Set(ByVal value As String)
                Me.m_ReturnControlID = value
                RaiseEvent Refresh()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Imposta il valore di ritorno della Dialog.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class CloseStyle
        Public Event Refresh()

        Public Overrides Function ToString() As String
            ' Same format as OpenStyle.ToString, so the two types cannot be told apart from this
            ' text alone.
            Return Me.m_ActionControlID + ";" + Me.m_ReturnControlID
        End Function

        Private m_ActionControlID As String = String.Empty
        Private m_ReturnControlID As String = String.Empty

        ''' <summary>
        ''' Il controllo che deve aprire la Dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Il controllo che deve aprire la Dialog.")> _
        Public Property ActionControlID() As String
            Get
                Return Me.m_ActionControlID
            End Get
            Set(ByVal value As String)
                Me.m_ActionControlID = value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Il controllo che deve contenere il valore di ritorno della Dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("Il controllo che deve contenere il valore di ritorno della Dialog.")> _
        Public Property ReturnControlID() As String
            Get
                Return Me.m_ReturnControlID
            End Get
            Set(ByVal value As String)
                Me.m_ReturnControlID = value
                RaiseEvent Refresh()
            End Set
        End Property
    End Class
End Module
End Namespace
