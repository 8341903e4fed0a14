' Declares the form class that the string property editor shows modally.
Namespace ComponentModel.Editor.Forms
Friend Class frmStringEditor
End Class
End Namespace
