' A property-grid editor for a folder path. It opens a modal folder browser that starts at the
' current value, or at the user's Documents folder when the value is Nothing. It returns the
' chosen path, or the unchanged value if the dialog is not confirmed with OK.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO.Directory
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Namespace ComponentModel.Editor
Public Class FolderEditor
    Inherits UITypeEditor

    Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim wfve As IWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

        ' Without the editor service, an empty string is returned instead of the original value.
        If Not wfve Is Nothing Then
            ' Display the form modally.
            Dim SelectedPath As String
            If value Is Nothing Then
                SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                SelectedPath = CType(value, String)
            End If
            Dim fbd As New FolderBrowserDialog()
            ' The property's display name becomes the dialog caption, which requires a non-null
            ' context.
            fbd.Description = context.PropertyDescriptor.DisplayName & ":"
            fbd.SelectedPath = SelectedPath
            If fbd.ShowDialog() = DialogResult.OK Then
                value = fbd.SelectedPath
            End If
            Return value
        End If
        Return String.Empty
    End Function
End Class
End Namespace
