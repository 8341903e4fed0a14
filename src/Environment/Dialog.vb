Namespace Environment
''' <summary>
''' Classe contenitore che racchiude i metodi di apertura dei pannelli di sistema.
''' </summary>
''' <remarks></remarks>
Public Class Dialog
    ''' <summary>
    ''' Apre le Opzioni Internet.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub IEProperty()
        ' Process.Start hands the .cpl name to the shell, which opens it through its file
        ' association. It returns without waiting for the applet and throws if the name cannot be
        ' resolved.
        Process.Start("inetcpl.cpl")
    End Sub

    ''' <summary>
    ''' Apre le Opzioni risparmio energia.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PowerCfg()
        Process.Start("powercfg.cpl")
    End Sub

    ''' <summary>
    ''' Apre il Pannello di controllo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ControlPanel()
        ' CONTROL.EXE opens the Control Panel window itself rather than a single applet.
        Process.Start("CONTROL.EXE")
    End Sub

    ''' <summary>
    ''' Apre Installazione applicazioni.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddRemoveApplication()
        Process.Start("APPWIZ.CPL")
    End Sub

    ''' <summary>
    ''' Apre le Proprietà audio.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AudioCfg()
        Process.Start("mmsys.cpl")
    End Sub

    ''' <summary>
    ''' Apre le Proprietà del mouse.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MouseCfg()
        Process.Start("main.cpl")
    End Sub

    ''' <summary>
    ''' Apre le Opzioni internazionali.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InternationalOptions()
        Process.Start("intl.cpl")
    End Sub

    ''' <summary>
    ''' Apre le Proprietà dello schermo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DesktopCfg()
        Process.Start("desk.cpl")
    End Sub

    ''' <summary>
    ''' Apre le Proprietà del sistema.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SystemProperties()
        Process.Start("sysdm.cpl")
    End Sub

    ''' <summary>
    ''' Apre le Proprietà data e ora.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TimeDateCfg()
        Process.Start("timedate.cpl")
    End Sub
End Class
End Namespace
