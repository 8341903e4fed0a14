'------------------------------------------------------------------------------------
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Scripting

Namespace Security
#Region "License"
    ''=====================================================================================================================================
    ''' <title>
    ''' zenroRioLicense
    ''' </title>
    '''=====================================================================================================================================

    Public Module License


        ''' <summary>
        ''' Any exception from reading the drive gives False instead of being passed to the caller.
        ''' </summary>
        Public Function Check(ByVal license As String, ByVal code As Integer) As Boolean

            Try
                Return license = SerialNumber(code)
            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' The serial number of the drive that holds the application folder is doubled and then
        ''' reduced by code, so a serial of 1000 with code 7 gives "1993".
        ''' </summary>
        Public Function SerialNumber(ByVal code As Integer) As String

            Dim fso As FileSystemObject, myDrive As Drive

            fso = New FileSystemObject

            myDrive = fso.GetDrive(fso.GetDriveName(fso.GetAbsolutePathName(My.Application.Info.DirectoryPath)))

            Dim nseriale As Double = myDrive.SerialNumber

            nseriale *= 2
            nseriale -= code

            Return nseriale.ToString

        End Function

        ''' <summary>
        ''' This module has no Option Strict On, so the late-bound object calls here compile. The
        ''' serial number's decimal text is cut into three chunks of nl digits each. Element 3 holds
        ''' the leftover nr digits, filled with random digits in front. Element 4 ends in "0" when
        ''' there is no leftover, and otherwise ends in nr followed by "1".
        ''' </summary>
        Function GetHddNumber() As String()
            Dim objFSO, objDrv
            Dim nl, nr As Integer
            Dim i As Integer
            Dim NSerieDouble As Double
            Dim NumPass(4) As String

            objFSO = CreateObject("Scripting.FileSystemObject")
            objDrv = objFSO.GetDrive(objFSO.GetDriveName(objFSO.GetAbsolutePathName(My.Application.Info.DirectoryPath)))
            NSerieDouble = objDrv.SerialNumber
            ' For a 10-digit serial, nl is Int(3.33), which is 3, and nr is 1.
            nl = Int(Len(CStr(NSerieDouble)) / 3)
            nr = Len(CStr(NSerieDouble)) - (3 * nl)
            NumPass(0) = Left(CStr(NSerieDouble), nl)
            NumPass(1) = Mid(CStr(NSerieDouble), nl + 1, nl)
            NumPass(2) = Mid(CStr(NSerieDouble), (nl * 2) + 1, nl)
            If nr = 0 Then
                NumPass(4) = "0"
                For i = 1 To nl - 1
                    NumPass(4) = CStr(Int(10 * Rnd())) & NumPass(4)
                Next
                For i = 1 To nl
                    NumPass(3) = NumPass(3) & CStr(Int(10 * Rnd()))
                Next
            Else
                ' In the 10-digit case this gives "11", then one random digit in front, which
                ' keeps it at nl characters.
                NumPass(4) = CStr(nr) & "1"
                For i = 1 To nl - 2
                    NumPass(4) = CStr(Int(10 * Rnd())) & NumPass(4)
                Next
                ' For 10 digits this takes only the tenth digit, and the loop then adds two random
                ' digits in front of it.
                NumPass(3) = Mid(CStr(NSerieDouble), (nl * 3) + 1, nr)
                For i = 1 To nl - nr
                    NumPass(3) = CStr(Int(10 * Rnd())) & NumPass(3)
                Next
            End If

            Return NumPass

        End Function

    End Module
#End Region ' License
End Namespace
