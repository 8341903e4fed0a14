' Defines the settings objects for a chart (border, background, drawing mode, title, labels,
' margins, pie, trend, grid, axes and histogram), each exposed through a property grid by
' ExpandableObjectConverter and summarised by a semicolon-joined ToString. Every property setter
' stores the value and then raises that object's Refresh event, without checking whether the value
' changed. DrawStyle and GridStyle hold child style objects in WithEvents fields and re-raise
' their Refresh events as their own, so a listener on the parent is told about changes anywhere
' below it. DrawStyle.Gallery also resets alpha and margins for the chosen chart kind, and Alpha
' and IstogramStyle.LinearGradientMode switch the histogram gradient off or on, so these
' properties affect one another.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports fenlaVio.Drawing.Format

Namespace Drawing.Style

''' <summary>
''' A module holds the style classes as nested types, so they are reached as Chart.BorderStyle,
''' Chart.DrawStyle and so on within the Drawing.Style namespace.
''' </summary>
Public Module Chart

    ''' <summary>
    ''' Chart kind read and written through DrawStyle.Gallery, whose setter applies per-kind
    ''' defaults for alpha and margins.
    ''' </summary>
    Public Enum GalleryType
        Istogram
        Pie
        Trend
    End Enum

#Region "BorderStyle"

    ''' <summary>
    ''' Border settings whose values are typed by the Border.BorderStyle and Border.BorderLineStyle
    ''' enums; a listener on Refresh is told after each of the four setters runs.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class BorderStyle

        ''' <summary>
        ''' Joins style, colour, line style and width with semicolons; Color.ToString gives text
        ''' such as "Color [Black]", and the width is formatted with the current culture.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_Style.ToString & ";" & m_Color.ToString & ";" & m_LineStyle.ToString & ";" & m_Width.ToString
        End Function

        ''' <summary>
        ''' Raised with no arguments after every setter, even when the new value equals the old one.
        ''' </summary>
        Public Event Refresh()

        <Description("Determina lo stile del bordo.")> _
        Public Property Style() As Border.BorderStyle
            Get
                Return m_Style
            End Get
            Set(ByVal Value As Border.BorderStyle)
                m_Style = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Style As Border.BorderStyle = Border.BorderStyle.Insert

        <Description("Determina il colore del bordo.")> _
        Public Property Color() As System.Drawing.Color
            Get
                Return m_Color
            End Get
            Set(ByVal Value As System.Drawing.Color)
                m_Color = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Color As System.Drawing.Color = System.Drawing.Color.Black

        <Description("Determina lo stile della linea del bordo.")> _
        Public Property LineStyle() As Border.BorderLineStyle
            Get
                Return m_LineStyle
            End Get
            Set(ByVal Value As Border.BorderLineStyle)
                m_LineStyle = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_LineStyle As Border.BorderLineStyle = Border.BorderLineStyle.Solid

        <Description("Determina la dimensione del bordo.")> _
     Public Property Width() As Single
            Get
                Return m_Width
            End Get
            Set(ByVal Value As Single)
                m_Width = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Width As Single = 1.0F

    End Class

#End Region

#Region "BackStyle"

    ''' <summary>
    ''' Background fill settings: whether a gradient is used and its direction, with a gradient on
    ''' by default in ForwardDiagonal mode.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class BackStyle

        Public Overrides Function ToString() As String
            Return m_Gradient.ToString & ";" & m_LinearGradientMode.ToString
        End Function

        Public Event Refresh()

        <Description("Determina se utilizzare un gradiente per lo sfonto.")> _
        Public Property Gradient() As Boolean
            Get
                Return m_Gradient
            End Get
            Set(ByVal Value As Boolean)
                m_Gradient = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Gradient As Boolean = True

        <Description("Determina la tipologia del gradiente.")> _
        Public Property LinearGradientMode() As LinearGradientMode
            Get
                Return m_LinearGradientMode
            End Get
            Set(ByVal Value As LinearGradientMode)
                m_LinearGradientMode = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_LinearGradientMode As LinearGradientMode = LinearGradientMode.ForwardDiagonal

    End Class

#End Region

#Region "DrawStyle"

    ''' <summary>
    ''' Central drawing settings: owns the margin, pie, trend and histogram style objects and relays
    ''' their Refresh events, so one subscription to this class covers all of them.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class DrawStyle

        Public Overrides Function ToString() As String
            Return m_Effect_3D.ToString & ";" & m_Gallery.ToString & ";" & m_Legend.ToString
        End Function

        ''' <summary>
        ''' init is True only when Gallery changes; every other setter and every relayed child event
        ''' passes False, letting a listener tell a change of chart kind from a change of
        ''' appearance.
        ''' </summary>
        Public Event Refresh(ByVal init As Boolean)

        <Description("Determina il tipo di grafico.")> _
        Public Property Gallery() As GalleryType
            Get
                Return m_Gallery
            End Get
            Set(ByVal Value As GalleryType)
                m_Gallery = Value
                ' Applies per-kind defaults. For Istogram: alpha 100, all margins 0, then Right
                ' 10, so MarginStyle.All afterwards reads -1. For Pie: alpha 255 and all margins
                ' 10. For Trend only the margins are zeroed and alpha keeps its current value.
                Select Case Value
                    Case GalleryType.Istogram
                        ' Writes the field, not the Alpha property, so the clamp and the
                        ' switch-off of IstogramStyle.Gradient done in the Alpha setter are both
                        ' skipped here.
                        m_Alpha = 100
                        ' Going through All raises MarginStyle.Refresh, which
                        ' m_MarginStyle_Refresh relays as Refresh(False); a Gallery change
                        ' therefore fires several Refresh(False) events before the final
                        ' Refresh(True).
                        m_MarginStyle.All = 0
                        MarginStyle.Right = 10.0F
                    Case GalleryType.Trend
                        m_MarginStyle.All = 0
                    Case GalleryType.Pie
                        m_Alpha = 255
                        m_MarginStyle.All = 10.0F
                End Select
                ' Raised last, after the margin changes above have already produced their relayed
                ' Refresh(False) events.
                RaiseEvent Refresh(True)
            End Set
        End Property
        Private m_Gallery As GalleryType = GalleryType.Istogram

        <Description("Effetto 3D.")> _
        Public Property Effect_3D() As Boolean
            Get
                Return m_Effect_3D
            End Get
            Set(ByVal Value As Boolean)
                m_Effect_3D = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_Effect_3D As Boolean = False

        <Description("Determina se visualizzare la legenda")> _
        Public Property Legend() As Boolean
            Get
                Return m_Legend
            End Get
            Set(ByVal Value As Boolean)
                m_Legend = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_Legend As Boolean = True

        <Description("Determina se visualizzare una larghezza specifica per la legenda")> _
        Public Property LegendWidth() As Single
            Get
                Return m_LegendWidth
            End Get
            Set(ByVal Value As Single)
                m_LegendWidth = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_LegendWidth As Single = 0

        <Description("Determina i margini del grafico")> _
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
     Public Property MarginStyle() As MarginStyle
            Get
                Return m_MarginStyle
            End Get
            Set(ByVal Value As MarginStyle)
                ' Assigning a WithEvents field detaches the Handles method from the old
                ' MarginStyle and attaches it to the new one, so later changes on the new object
                ' are still relayed.
                m_MarginStyle = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Dim WithEvents m_MarginStyle As New MarginStyle

        ''' <summary>
        ''' Clamped to 0..255 in the setter; values outside that range are pulled to the nearest
        ''' bound, not rejected.
        ''' </summary>
        <Description("Determina il grado di trasparenza, valore compreso tra 0 e 255")> _
         <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
         Public Property Alpha() As Short
            Get
                Return m_Alpha
            End Get
            Set(ByVal Value As Short)
                ' Worked example: setting 300 stores 255, setting -5 stores 0, and 128 is kept as
                ' is.
                If Value < 0 Then Value = 0
                If Value > 255 Then Value = 255
                m_Alpha = Value
                ' Setting alpha switches the histogram gradient off; that raises
                ' IstogramStyle.Refresh, relayed as Refresh(False), so one Alpha assignment raises
                ' Refresh(False) twice.
                m_IstogramStyle.Gradient = False
                RaiseEvent Refresh(False)
            End Set
        End Property
        ''' <summary>
        ''' Default 100 is the same value the Istogram branch of Gallery sets, and Istogram is the
        ''' default gallery.
        ''' </summary>
        Private m_Alpha As Short = 100

        <Description("Determina lo stile della torta.")> _
         <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
         Public Property PieStyle() As PieStyle
            Get
                Return m_PieStyle
            End Get
            Set(ByVal Value As PieStyle)
                ' Replacing the PieStyle raises no Refresh here; the WithEvents field only moves
                ' the handler to the new instance, so listeners hear nothing until that instance
                ' changes.
                m_PieStyle = Value
            End Set
        End Property
        Dim WithEvents m_PieStyle As New PieStyle

        <Description("Determina lo stile del trend.")> _
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
     Public Property TrendStyle() As TrendStyle
            Get
                Return m_TrendStyle
            End Get
            Set(ByVal Value As TrendStyle)
                ' As with PieStyle, replacement is silent; only later changes on the new
                ' TrendStyle are relayed.
                m_TrendStyle = Value
            End Set
        End Property
        Dim WithEvents m_TrendStyle As New TrendStyle

        <Description("Determina lo stile dell'istogramma.")> _
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public Property IstogramStyle() As IstogramStyle
            Get
                Return m_IstogramStyle
            End Get
            Set(ByVal Value As IstogramStyle)
                ' Replacement raises no Refresh; the WithEvents field rebinds
                ' m_IstogramStyle_Refresh to the new object.
                m_IstogramStyle = Value
            End Set
        End Property
        Dim WithEvents m_IstogramStyle As New IstogramStyle

#Region "EVENTS"

        ''' <summary>
        ''' Each child handler below re-raises as Refresh(False), since none of these changes alter
        ''' the chart kind.
        ''' </summary>
        Private Sub m_MarginStyle_Refresh() Handles m_MarginStyle.Refresh
            RaiseEvent Refresh(False)
        End Sub

        Private Sub m_PieStyle_Refresh() Handles m_PieStyle.Refresh
            RaiseEvent Refresh(False)
        End Sub

        Private Sub m_TrendStyle_Refresh() Handles m_TrendStyle.Refresh
            RaiseEvent Refresh(False)
        End Sub

        Private Sub m_IstogramStyle_Refresh() Handles m_IstogramStyle.Refresh
            RaiseEvent Refresh(False)
        End Sub

#End Region

    End Class

#End Region

#Region "TitleStyle"

    ''' <summary>
    ''' Chart title settings: text, font and colour, each setter raising Refresh.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class TitleStyle

        Public Overrides Function ToString() As String
            Return m_text.ToString & ";" & m_color.ToString
        End Function

        Public Event Refresh()

        Public Property Text() As String
            Get
                Return m_text
            End Get
            Set(ByVal Value As String)
                m_text = Value
                RaiseEvent Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Default title text shown until a caller assigns its own.
        ''' </summary>
        Private m_text As String = "Esempio 1"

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
        ''' Each TitleStyle instance creates its own Font, so instances do not share one font
        ''' object.
        ''' </summary>
        Private m_font As New Font("verdana", 8, FontStyle.Bold)

        Public Property Color() As System.Drawing.Color
            Get
                Return m_color
            End Get
            Set(ByVal Value As System.Drawing.Color)
                m_color = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_color As System.Drawing.Color = System.Drawing.Color.Navy

    End Class

#End Region

#Region "LabelStyle"

    ''' <summary>
    ''' Value-label settings. Changing Format raises Refresh(True), the other setters raise
    ''' Refresh(False), matching the init convention of DrawStyle.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class LabelStyle

        ''' <summary>
        ''' Format choices for labels; the enum members are bracketed where they clash with type
        ''' names.
        ''' </summary>
        Enum LabelFormatType
            [String]
            [Date]
            Number
            Euro
        End Enum

        Public Overrides Function ToString() As String
            Return m_format.ToString & ";" & m_visible.ToString
        End Function

        Public Event Refresh(ByVal init As Boolean)

        Public Property Format() As LabelFormatType
            Get
                Return m_format
            End Get
            Set(ByVal Value As LabelFormatType)
                m_format = Value
                ' Format is the only LabelStyle property that passes True to init.
                RaiseEvent Refresh(True)
            End Set
        End Property
        Private m_format As LabelFormatType = LabelFormatType.String

        Public Property Visible() As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal Value As Boolean)
                m_visible = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_visible As Boolean = True

        Public Property Font() As Font
            Get
                Return m_font
            End Get
            Set(ByVal Value As Font)
                m_font = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_font As New Font("verdana", 8, FontStyle.Italic)

        Public Property Color() As System.Drawing.Color
            Get
                Return m_color
            End Get
            Set(ByVal Value As System.Drawing.Color)
                m_color = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_color As System.Drawing.Color = System.Drawing.Color.Yellow

        Public Property AutoColor() As Boolean
            Get
                Return m_autocolor
            End Get
            Set(ByVal Value As Boolean)
                m_autocolor = Value
                RaiseEvent Refresh(False)
            End Set
        End Property
        Private m_autocolor As Boolean = False

    End Class

#End Region

#Region "MarginStyle"

    ''' <summary>
    ''' Chart margins on four sides plus All, a combined view that reads or writes all four at once.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class MarginStyle

        Public Overrides Function ToString() As String
            Return m_Top.ToString & ";" & m_Bottom.ToString & ";" & m_Left.ToString & ";" & m_Right.ToString
        End Function

        Public Event Refresh()

        <Description("Margine tutti.")> _
        Public Property All() As Single
            Get
                ' Returns the shared value only when all four sides are equal. Example: four sides
                ' at 5 return 5; with Top, Bottom and Left at 0 and Right at 10 the result is -1,
                ' which is how a mixed state is signalled.
                If m_Top = m_Bottom And m_Left = m_Right And m_Top = m_Left Then
                    Return m_Top
                Else
                    Return -1
                End If
            End Get
            Set(ByVal Value As Single)
                ' Top is set through its property, so Refresh fires once here while Bottom, Left
                ' and Right still hold their old values, and again below after all four are set;
                ' one All assignment raises Refresh twice.
                Top = Value
                m_Bottom = Value
                m_Left = Value
                m_Right = Value
                RaiseEvent Refresh()
            End Set
        End Property


        <Description("Margine superiore.")> _
     Public Property Top() As Single
            Get
                Return m_Top
            End Get
            Set(ByVal Value As Single)
                m_Top = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Top As Single = 0.0F

        <Description("Margine inferiore.")> _
     Public Property Bottom() As Single
            Get
                Return m_Bottom
            End Get
            Set(ByVal Value As Single)
                m_Bottom = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Bottom As Single = 0.0F

        <Description("Margine sinistro.")> _
     Public Property Left() As Single
            Get
                Return m_Left
            End Get
            Set(ByVal Value As Single)
                m_Left = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Left As Single = 0.0F

        <Description("Margine destro.")> _
     Public Property Right() As Single
            Get
                Return m_Right
            End Get
            Set(ByVal Value As Single)
                m_Right = Value
                RaiseEvent Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Right defaults to 10 while the other sides default to 0, so a new MarginStyle reads All
        ''' as -1 and matches the Istogram layout set by DrawStyle.Gallery.
        ''' </summary>
        Private m_Right As Single = 10.0F

    End Class

#End Region

#Region "PieStyle"

    ''' <summary>
    ''' Pie chart options, Border and Depth; DrawStyle relays its Refresh as Refresh(False).
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class PieStyle

        Public Overrides Function ToString() As String
            Return m_Border.ToString & ";" & m_Depth.ToString
        End Function

        Public Event Refresh()

        <Description("Altezza della torta.")> _
        Public Property Border() As Boolean
            Get
                Return m_Border
            End Get
            Set(ByVal Value As Boolean)
                m_Border = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Border As Boolean = False

        <Description("Altezza della torta.")> _
        Public Property Depth() As Single
            Get
                Return m_Depth
            End Get
            Set(ByVal Value As Single)
                m_Depth = Value
                RaiseEvent Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Default depth of 16, a Single like the other size values in this module.
        ''' </summary>
        Private m_Depth As Single = 16

    End Class

#End Region

#Region "TrendStyle"

    ''' <summary>
    ''' Trend chart point settings: marker size and marker shape.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class TrendStyle

        Public Overrides Function ToString() As String
            Return m_PointSize.ToString & ";" & m_PointType.ToString
        End Function

        ''' <summary>
        ''' Shapes available for the points of a trend chart.
        ''' </summary>
        Public Enum TrendPointType
            Rectangle
            Circle
            Diamond
            Triangle
        End Enum

        Public Event Refresh()

        <Description("Determina la dimenzione dei punti")> _
         <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
     Public Property PointSize() As Size
            Get
                Return m_PointSize
            End Get
            Set(ByVal Value As Size)
                m_PointSize = Value
                RaiseEvent Refresh()
            End Set
        End Property
        ''' <summary>
        ''' Default marker is 10 by 10; Size is a structure, so the getter returns a copy and
        ''' changing its fields does not update this object or raise Refresh.
        ''' </summary>
        Dim m_PointSize As Size = New Size(10, 10)

        <Description("Determina il tipo dei punti")> _
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
     Public Property PointType() As TrendPointType
            Get
                Return m_PointType
            End Get
            Set(ByVal Value As TrendPointType)
                m_PointType = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Dim m_PointType As TrendPointType = TrendPointType.Rectangle

    End Class

#End Region

#Region "AxisStyle"

    ''' <summary>
    ''' Per-axis switches for captions and lines. No ToString override, so the property grid shows
    ''' the type name as its summary.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class AxisStyle

        Public Event Refresh()

        <Description("Determina se mostrare le etichette")> _
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
     Public Property Caption() As Boolean
            Get
                Return m_Caption
            End Get
            Set(ByVal Value As Boolean)
                m_Caption = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Dim m_Caption As Boolean = True

        <Description("Determina se mostrare le rette")> _
         <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
     Public Property Line() As Boolean
            Get
                Return m_Line
            End Get
            Set(ByVal Value As Boolean)
                m_Line = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Dim m_Line As Boolean = True

    End Class

#End Region

#Region "GridStyle"

    ''' <summary>
    ''' Grid colours plus one AxisStyle per axis; axis changes are re-raised as this object's
    ''' Refresh.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class GridStyle

        Public Overrides Function ToString() As String
            Return m_BottomColor.ToString & ";" & m_TopColor.ToString & ";" & m_LineColor.ToString
        End Function

        Public Event Refresh()

        <Description("Determina il colore di sfonto.")> _
     Public Property TopColor() As System.Drawing.Color
            Get
                Return m_TopColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                m_TopColor = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_TopColor As System.Drawing.Color = System.Drawing.Color.Azure

        <Description("Determina il colore della base.")> _
     Public Property BottomColor() As System.Drawing.Color
            Get
                Return m_BottomColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                m_BottomColor = Value
                RaiseEvent Refresh()
            End Set
        End Property
        ''' <summary>
        ''' FromArgb takes alpha first, so the default base colour is partly transparent with alpha
        ''' 100.
        ''' </summary>
        Private m_BottomColor As System.Drawing.Color = System.Drawing.Color.FromArgb(100, 0, 78, 152)

        <Description("Determina il colore delle linee.")> _
     Public Property LineColor() As System.Drawing.Color
            Get
                Return m_LineColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                m_LineColor = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_LineColor As System.Drawing.Color = System.Drawing.Color.DarkSlateBlue

        <Description("Determina lo stile dell'asse X.")> _
     Public Property AxisXStyle() As AxisStyle
            Get
                Return m_AxisXStyle
            End Get
            Set(ByVal Value As AxisStyle)
                ' Unlike the child setters in DrawStyle, replacing an axis style raises Refresh at
                ' once, and the WithEvents field rebinds the relay handler to the new object.
                m_AxisXStyle = Value
                RaiseEvent Refresh()
            End Set
        End Property
        WithEvents m_AxisXStyle As New AxisStyle

        <Description("Determina lo stile dell'asse Y.")> _
     Public Property AxisYStyle() As AxisStyle
            Get
                Return m_AxisYStyle
            End Get
            Set(ByVal Value As AxisStyle)
                m_AxisYStyle = Value
                RaiseEvent Refresh()
            End Set
        End Property
        WithEvents m_AxisYStyle As New AxisStyle

#Region "EVENTS"

        ''' <summary>
        ''' Relays axis changes upward; a GridStyle listener need not subscribe to each AxisStyle.
        ''' </summary>
        Private Sub m_AxisXStyle_Refresh() Handles m_AxisXStyle.Refresh
            RaiseEvent Refresh()
        End Sub

        Private Sub m_AxisYStyle_Refresh() Handles m_AxisYStyle.Refresh
            RaiseEvent Refresh()
        End Sub

#End Region

    End Class

#End Region

#Region "IstogramStyle"

    ''' <summary>
    ''' Histogram fill options; DrawStyle switches Gradient off when Alpha is set, and this class
    ''' switches it back on when a gradient mode is chosen.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
     Public Class IstogramStyle

        Public Overrides Function ToString() As String
            Return m_Gradient.ToString & ";" & m_LinearGradientMode.ToString
        End Function

        Public Event Refresh()

        <Description("Determina se utilizzare un gradiente.")> _
     Public Property Gradient() As Boolean
            Get
                Return m_Gradient
            End Get
            Set(ByVal Value As Boolean)
                m_Gradient = Value
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_Gradient As Boolean = True

        <Description("Determina la tipologia del gradiente.")> _
     Public Property LinearGradientMode() As LinearGradientMode
            Get
                Return m_LinearGradientMode
            End Get
            Set(ByVal Value As LinearGradientMode)
                m_LinearGradientMode = Value
                ' Choosing a mode turns the gradient on through the field, so only one Refresh is
                ' raised. After DrawStyle.Alpha has turned Gradient off, setting
                ' LinearGradientMode turns it back on.
                m_Gradient = True
                RaiseEvent Refresh()
            End Set
        End Property
        Private m_LinearGradientMode As LinearGradientMode = LinearGradientMode.ForwardDiagonal

    End Class

#End Region

End Module

End Namespace
