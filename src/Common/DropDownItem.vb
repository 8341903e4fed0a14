' Pairs display text with a value of any type; ToString returns the text, so list controls show
' the text while callers read Value.
Namespace Common
Public Class DropDownItem
    Public Value As Object
    Public Text As String

    Public Sub New(ByVal text As String, ByVal value As Object)
        Me.Text = text
        Me.Value = value
    End Sub

    Public Overrides Function ToString() As String
        Return Me.Text
    End Function
End Class
End Namespace
