' A property-grid editor that edits a string in a modal form. It copies the current value into the
' form's text box and shows the form through the host's editor service. It returns the edited text
' on OK, or the original value otherwise.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports fenlaVio.ComponentModel.Editor.Forms

Namespace ComponentModel.Editor
Public Class StringEditor
    Inherits UITypeEditor

    Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
    ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim wfve As IWindowsFormsEditorService = CType(provider.GetService( _
        GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

        If Not wfve Is Nothing Then
            ' Display the form modally.
            Dim str As String
            Dim frm As New frmStringEditor
            ' Nothing is shown as an empty text box instead of failing the cast.
            If value Is Nothing Then
                str = String.Empty
            Else
                str = CType(value, String)
            End If
            frm.Text = context.PropertyDescriptor.DisplayName & ":"
            frm.txtText.Text = str
            frm.txtText.Focus()
            ' Unlike FolderEditor, this dialog is shown through the editor service and not
            ' directly.
            If wfve.ShowDialog(frm) = DialogResult.OK Then
                value = frm.txtText.Text
            End If
            ' The form is disposed on both OK and cancel, after its text has been read.
            frm.Dispose()

            ' Return the new value.
            Return value
        End If
        ' Without the editor service, an empty string is returned.
        Return String.Empty
    End Function
End Class
End Namespace
