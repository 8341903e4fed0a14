' Defines three style objects for a barcode picture: margins, a header and a footer, each meant to
' be expanded into sub-properties in a property grid through ExpandableObjectConverter. Every
' setter stores its value without validation and then raises its class's parameterless Refresh
' event, even when the new value equals the old one, so a listener can redraw. The classes share
' no state. Each ToString override builds a semicolon-joined summary of some of its fields.
Namespace Drawing.Style
Public Module BarCodePicture


    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
    Public Class MarginStyle
        ''' <summary>
        ''' Raised after every property assignment; subscribers get no argument and must read the
        ''' properties again.
        ''' </summary>
        Event Refresh()

        ''' <summary>
        ''' With these defaults, All reads -1 until all four sides are given the same value.
        ''' </summary>
        Private m_Top As Single = 10
        Private m_Bottom As Single = 0
        Private m_Left As Single = 0
        Private m_Right As Single = 0

        ''' <summary>
        ''' Order is Top;Bottom;Left;Right, so the defaults give "10;0;0;0"; each number is
        ''' formatted with the current culture.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_Top.ToString & ";" & m_Bottom.ToString & ";" & m_Left.ToString & ";" & m_Right.ToString
        End Function

        <System.ComponentModel.Description("Margine tutti.")> _
        Public Property All() As Single
            Get
                ' Checking the two opposite pairs plus top against left proves all four sides are
                ' equal.
                If m_Top = m_Bottom And m_Left = m_Right And m_Top = m_Left Then
                    Return m_Top
                Else
                    ' -1 stands for mixed margins, so a uniform margin of -1 can't be told apart
                    ' from them.
                    Return -1
                End If
            End Get
            Set(ByVal value As Single)
                ' This goes through the Top setter, so assigning All raises Refresh twice: once
                ' from Top and once below.
                Top = value
                m_Bottom = value
                m_Left = value
                m_Right = value
                RaiseEvent Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("Margine superiore.")> _
        Public Property Top() As Single
            Get
                Return m_Top
            End Get
            Set(ByVal Value As Single)
                m_Top = Value
                RaiseEvent Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("Margine inferiore.")> _
        Public Property Bottom() As Single
            Get
                Return m_Bottom
            End Get
            Set(ByVal Value As Single)
                m_Bottom = Value
                RaiseEvent Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("Margine sinistro.")> _
        Public Property Left() As Single
            Get
                Return m_Left
            End Get
            Set(ByVal Value As Single)
                m_Left = Value
                RaiseEvent Refresh()
            End Set
        End Property

        <System.ComponentModel.Description("Margine destro.")> _
        Public Property Right() As Single
            Get
                Return m_Right
            End Get
            Set(ByVal Value As Single)
                m_Right = Value
                RaiseEvent Refresh()
            End Set
        End Property

    End Class

    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
    Public Class HeaderStyle
        Event Refresh()

        ''' <summary>
        ''' Default header summary is "Intestazione 1;Color [Navy];True".
        ''' </summary>
        Private m_text As String = "Intestazione 1"
        Private m_font As New Font("verdana", 8, FontStyle.Bold)
        Private m_color As Color = Color.Navy
        Private m_visible As Boolean = True

        Public Overrides Function ToString() As String
            ' Font is left out of the summary, and setting Text to Nothing makes this call throw.
            Return m_text.ToString & ";" & m_color.ToString & ";" & m_visible.ToString
        End Function

        Public Property Text() As String
            Get
                Return m_text
            End Get
            Set(ByVal Value As String)
                m_text = Value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return m_font
            End Get
            Set(ByVal Value As Font)
                m_font = Value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Color is a structure, so the getter returns a copy that the caller can't change in
        ''' place.
        ''' </summary>
        Public Property Color() As Color
            Get
                Return m_color
            End Get
            Set(ByVal Value As Color)
                m_color = Value
                RaiseEvent Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Hiding the header still raises Refresh, so listeners redraw on every visibility change.
        ''' </summary>
        Public Property Visible() As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal Value As Boolean)
                m_visible = Value
                RaiseEvent Refresh()
            End Set
        End Property

    End Class

    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
    Public Class FooterStyle
        Event Refresh()
        Private m_font As New Font("verdana", 8, FontStyle.Bold)
        Private m_color As Color = Color.Red
        Private m_visible As Boolean = True

        Public Overrides Function ToString() As String
            ' Only color and visibility appear here, so the defaults give "Color [Red];True".
            Return m_color.ToString & ";" & m_visible.ToString
        End Function

        ''' <summary>
        ''' Assigning a Font stores the reference as given and raises Refresh.
        ''' </summary>
        Public Property Font() As Font
            Get
                Return m_font
            End Get
            Set(ByVal Value As Font)
                m_font = Value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property Color() As Color
            Get
                Return m_color
            End Get
            Set(ByVal Value As Color)
                m_color = Value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal Value As Boolean)
                m_visible = Value
                RaiseEvent Refresh()
            End Set
        End Property

    End Class

End Module
End Namespace
