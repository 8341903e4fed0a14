Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.Mail
Imports System.Drawing.Color
Namespace Common.Controls.IvaBox

    Public Module Utility

        Public Function CheckPIVA(ByVal PIVA As String) As Boolean

            Dim checkSum, x, y As Integer
            ' codice di verifica
            ' verifica lunghezza PIVA, di sole cifre
            If Len(PIVA) = 11 AndAlso PIVA Like "###########" Then
                ' inizializza codice verifica
                checkSum = 0
                ' somma le cifre degli indici dispari
                For x = 1 To 10 Step 2
                    checkSum += Asc(Mid(PIVA, x, 1)) - Asc("0")
                Next x
                ' moltiplica le cifre degli indici pari per 2
                ' quindi ne calcola la somma separata
                For x = 2 To 10 Step 2
                    y = 2 * (Asc(Mid(PIVA, x, 1)) - Asc("0"))
                    ' Subtracting 9 gives the digit sum of the doubled value, e.g. 7 doubles to
                    ' 14, counted as 5.
                    If y > 9 Then y -= 9
                    checkSum += y
                Next x
                ' The last digit must bring the sum to a multiple of 10, e.g. a sum of 37 needs 3
                ' and a sum of 30 needs 0.
                If ((10 - (checkSum Mod 10)) Mod 10) <> (Asc(Mid(PIVA, 11, 1)) - Asc("0")) Then
                    CheckPIVA = False
                Else
                    CheckPIVA = True
                End If
            Else
                ' lunghezza stringa insufficiente/eccessiva o caratteri non numerici
                CheckPIVA = False
            End If

        End Function

    End Module

End Namespace
