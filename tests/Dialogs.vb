Imports System.ComponentModel
Imports System.Windows.Forms.Design

''' <summary>
''' What a user and a PropertyGrid do around the library's modal forms.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' Once the next modal form is open and running, hands it to answer, as a user at it would.
    ''' </summary>
    Public Sub OnNextDialog(ByVal answer As Action(Of Form))
        Dim timer As New Timer
        timer.Interval = 100
        AddHandler timer.Tick,
            Sub()
                Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If modal Is Nothing Then Return
                timer.Stop()
                timer.Dispose()
                answer(modal)
            End Sub
        timer.Start()
    End Sub

    Public Sub Click(ByVal frm As Form, ByVal text As String)
        Find(Of Button)(frm, Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso match(CType(child, T)) Then Return CType(child, T)
            Dim found As T = Find(child, match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Module

''' <summary>
''' The PropertyGrid's side of a UITypeEditor: the property being edited and the service that
''' shows the editor's form.
''' </summary>
Friend Class GridContext
    Implements ITypeDescriptorContext, IWindowsFormsEditorService

    Private ReadOnly m_Property As PropertyDescriptor

    Public Sub New(ByVal component As Object, ByVal propertyName As String)
        m_Property = TypeDescriptor.GetProperties(component)(propertyName)
    End Sub

    Public ReadOnly Property PropertyDescriptor As PropertyDescriptor Implements ITypeDescriptorContext.PropertyDescriptor
        Get
            Return m_Property
        End Get
    End Property

    Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        Return If(serviceType Is GetType(IWindowsFormsEditorService), Me, Nothing)
    End Function

    Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
        Return dialog.ShowDialog()
    End Function

    Public ReadOnly Property Container As IContainer Implements ITypeDescriptorContext.Container
    Public ReadOnly Property Instance As Object Implements ITypeDescriptorContext.Instance

    Public Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
    End Sub

    Public Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
        Return True
    End Function

    Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
    End Sub

    Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
    End Sub

End Class
