'------------------------------------------------------------------------------------
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Scripting


Namespace Security

    Public Module Login

        ''' <summary>
        ''' This enum shadows the Windows Forms DialogResult inside this module; Cancel is 0.
        ''' </summary>
        Enum DialogResult
            Cancel
            CheckInfo
            ChangeServer
            Question
        End Enum

    End Module

End Namespace
