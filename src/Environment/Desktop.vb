Namespace Environment
''' <summary>
''' Classe contenitore che racchiude i metodi di controllo del Desktop.
''' </summary>
''' <remarks></remarks>
Public Module Desktop
    ''' <summary>
    ''' Minimizzare o Mostrare la finestra.
    ''' </summary>
    ''' <param name="frm">Il form interessato dal ToggleDesktop.</param>
    ''' <remarks></remarks>
    Public Sub ToggleDesktop(Optional ByVal frm As System.Windows.Forms.Form = Nothing)
        ' ToggleDesktop goes through Shell32 COM interop and minimizes or restores all windows,
        ' this application's forms included.
        Dim _shell As Shell32.ShellClass

        ' Creo l'oggetto ShellClass
        _shell = New Shell32.ShellClass

        ' Eseguo l'azione
        _shell.ToggleDesktop()

        ' Ristabilisco le dimensioni della finestra
        If Not IsNothing(frm) Then
            ' Runs after the toggle so the given form comes back in normal state with focus.
            ' Without frm, only the shell toggle happens.
            frm.WindowState = Windows.Forms.FormWindowState.Normal
            frm.Activate()
        End If
    End Sub
End Module
End Namespace
