Option Explicit On
Namespace Common.Controls.FiscalCodeBox
Public Module Utility

    ''' <summary>
    ''' Controlla se il Codice Fiscale è conforme allo standard.
    ''' </summary>
    ''' <param name="CF">Codice fiscale</param>
    Friend Function ControllaStringaCF(ByVal CF As String) As Boolean
        Dim C As String
        Dim N As Integer

        Dim bControllo As Boolean
        bControllo = True

        ' In VB, Nothing compares equal to "", so a null code is rejected here too.
        If CF = "" Then
            bControllo = False
            GoTo Uscita
        End If


        ' Mid returns "" past the end of the string, and "" fails both the digit test and the
        ' letter test. Strings shorter than 15 characters are therefore rejected.
        For N = 1 To 16

            C = Microsoft.VisualBasic.Mid(CF, N, 1)

            Select Case N
                Case 7, 8, 10, 11, 13, 14, 15
                    If C >= "0" And C <= "9" Then
                        'va bene
                    Else
                        bControllo = False
                        GoTo Uscita
                    End If

                ' Position 16 may be missing, so a 15-character string passes. If present, any
                ' character that is not a digit is accepted.
                Case 16
                    If C = "" Then
                        'va bene
                    Else
                        If C >= "0" And C <= "9" Then
                            bControllo = False
                            GoTo Uscita
                        End If
                    End If
                Case Else
                    If C >= "A" And C <= "Z" Or C >= "a" And C <= "z" Then
                        'va bene
                    Else
                        bControllo = False
                        GoTo Uscita
                    End If
            End Select
        Next


Uscita:
        ControllaStringaCF = bControllo
    End Function

    ''' <summary>
    ''' Verifica che il codice fiscale sia formalmente corretto
    ''' verificando anche il carattere di controllo
    ''' </summary>
    ''' <param name="CF">Codice fiscale</param>
    Public Function Check(ByVal CF As String) As Boolean
        Dim ControlChar, CurrentControlChar As String

        'Chiama la funzione ControllaStringaCF  che esegue questo controllo
        If ControllaStringaCF(CF) = False Then
            Return False
        End If

        ControlChar = String.Empty
        ' For a 15-character input ControlChar stays empty while GetControlChar returns a letter,
        ' so the result is False. The final letter is uppercased, as GetControlChar's letter is.
        If Len(CF) = 16 Then
            ControlChar = UCase(Right(CF, 1))
        End If

        CurrentControlChar = GetControlChar(CF)
        If ControlChar = CurrentControlChar Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Estrae le consonanti da una stringa
    ''' </summary>
    ''' <param name="stringa">Stringa da cui estrarre le consonanti</param>
    ''' <returns>Una stringa con le consonanti estratte</returns>
    Friend Function EstraiConsonanti(ByVal stringa As String) As String
        Dim N As Integer = 0
        Dim L As String = ""
        Dim S As String = ""

        If stringa = "" Then
            S = ""
        Else
            stringa = UCase(stringa)
            For N = 1 To Len(stringa)
                L = Mid(stringa, N, 1)
                ' Only unaccented consonants are kept. Any other character, including accented
                ' letters, digits and spaces, is dropped.
                If InStr(1, "BCDFGHJKLMNPQRSTVWXYZ", L) Then
                    S = S & L
                End If
            Next N
        End If

        Return S
    End Function

    ''' <summary>
    ''' Estrae le vocali da una stringa
    ''' </summary>
    ''' <param name="stringa">Stringa da cui estrarre le vocali</param>
    ''' <returns>Una stringa con le vocali estratte</returns>
    Public Function EstraiVocali(ByVal stringa As String) As String
        Dim N As Integer = 0
        Dim L As String = ""
        Dim S As String = ""

        If stringa = "" Then
            S = ""
        Else
            ' FormD splits an accented vowel into the vowel and its accent, so È counts as E.
            stringa = UCase(stringa).Normalize(System.Text.NormalizationForm.FormD)
            For N = 1 To Len(stringa)
                L = Mid(stringa, N, 1)
                If InStr(1, "AEIOU", L) Then
                    S = S & L
                End If
            Next N
        End If

        Return S
    End Function

    ''' <summary>
    ''' Legge il cognome e ritorna le prime tre consonanti
    ''' oppure le prime due consonanti e prima vocale ecc.
    ''' </summary>
    ''' <param name="Cognome">Il cognome</param>
    ''' <returns>La stringa contenente le prime tre lettere del cognome o il cognome integrato con lettere X</returns>
    Friend Function GetLastname(ByVal Cognome As String) As String
        Dim A As String = ""
        Dim I As Short
        Dim L As Short = Len(Cognome)
        Dim Cont As Short = 0

        ' Consonants come first and vowels are appended after all of them, then the result is
        ' padded with X. Example: ALA gives L + AA = LAA, FO gives FOX, and an empty surname gives
        ' XXX. The result is always 3 characters.
        A = Left(EstraiConsonanti(Cognome), 3) 'ritorna le prime 3 lettere della stringa
        Cont = Len(A)

        If Cont = 3 Then
            I = L
        Else
            If Cont < 3 Then
                A = Left(A & EstraiVocali(Cognome), 3)
                Cont = Len(A)
                If Cont = 3 Then
                    I = L
                End If
            End If
        End If

        If Cont < 3 Then
            A = Left(A & "XXX", 3)
        End If

        Return A
    End Function

    ''' <summary>
    ''' Legge nome e ritorna le prime tre consonanti oppure le prime due consonanti e prima vocale ecc
    ''' ATTENZIONE: se il nome è composto da quattro o più consonanti allora salta quella in seconda posizione. Ex: GIANFRANCO, la stringa estratta
    ''' sarà GFR e non GNF
    ''' </summary>
    ''' <param name="Nome">Il nome</param>
    ''' <returns>La stringa contenente le prime tre lettere del nome o il nome integrato con lettere "X"</returns>
    Friend Function GetName(ByVal Nome As String) As String
        Dim C As String
        Dim I, M, L As Short
        Dim N As String = ""

        ' FormD splits an accented vowel into the vowel and its accent, so Ò counts as O.
        Nome = UCase(Nome).Normalize(System.Text.NormalizationForm.FormD)

        M = Len(Nome)
        L = 0

        'Estrae le consonanti. Il controllo della presenza di uno spazio all'interno della stringa serve ad evitare che possano essere anche caratteri diversi dalle 20 lettere dell'alfabeto.
        'Ex: M' Se il nome è scomposto in NOME1 e NOME2 allora ritorna NOME1+NOME2 Ex: GIOVANNI PAOLO
        For I = 1 To M
            C = Mid(Nome, I, 1)
            ' Only vowels, these separators and the grave and acute accents are skipped. Any other
            ' character, digits included, is counted as a consonant.
            If InStr(1, "AEIOU'-,;:.\/_ " & ChrW(&H300) & ChrW(&H301), C) Then
            Else
                N = N & C
                L = L + 1
            End If
            ' At the fourth consonant only the 1st, 3rd and 4th are kept, and setting I = M ends
            ' the loop. Example: GIANFRANCO gives consonants G, N, F, R, which become GFR. L stays
            ' 4, so the vowel step below is skipped.
            If L = 4 Then
                N = Mid(N, 1, 1) & Mid(N, 3, 2)
                I = M
            End If
        Next I

        ' With fewer than three consonants, vowels are appended in order until there are three
        ' letters. Example: UGO gives G + U + O = GUO.
        If L < 3 Then
            For I = 1 To M
                C = Mid(Nome, I, 1)
                If InStr(1, "AEIOU", C) Then
                    N = N & C
                    L = L + 1
                Else
                End If
                If L = 3 Then I = M
            Next I
        End If

        If L < 3 Then N = Left(N & "XXX", 3)

        'La maiuscola qui sotto non serve...
        GetName = UCase(N)
    End Function

    ''' <summary>
    ''' Associa il mese ad una letter come Gennaio a "A", Febbraio a "B" ecc.
    ''' </summary>
    ''' <param name="Mese">Il numero del mese</param>
    ''' <returns>La lettera corrspondente al Mese</returns>
    Friend Function GetLetterOfMonth(ByVal Mese As Short) As String
        Dim L As String = ""
        Dim M() As String = {
            "A",
            "B",
            "C",
            "D",
            "E",
            "H",
            "L",
            "M",
            "P",
            "R",
            "S",
            "T"
        }

        ' Month 1 maps to "A" and month 12 to "T"; the table skips F, G, I, N, O and Q. A month
        ' outside 1–12 returns an empty string.
        If Mese >= 1 And Mese <= 12 Then
            L = M(Mese - 1)
        End If

        Return L
    End Function

    ''' <summary>
    ''' Ritorna l'anno, il mese e il giorno di Nascita
    ''' </summary>
    ''' <param name="Giorno">Il giorno di nascita</param>
    ''' <param name="Mese">Il mese di nascita</param>
    ''' <param name="Anno">L'anno di nascita</param>
    ''' <returns>La data di nascita compatibile col Codice Fiscale</returns>
    Friend Function GetBornDate(ByVal Giorno As Integer, ByVal Mese As Integer, ByVal Anno As Integer, ByVal sesso As String) As String
        Dim s As String = String.Empty
        Dim G, A, M As String


        ' Only the last two digits of the zero-padded year are used, so 1985 becomes "85" and year
        ' 5 becomes "05".
        A = Microsoft.VisualBasic.Right(Format(Anno, "0000"), 2)
        M = GetLetterOfMonth(Mese)

        ' Any value other than "F" or "f", including an empty string, is encoded as male. For
        ' females the day is raised by 40. Example: 1985, March, day 7, F gives "85C47".
        If UCase(sesso) = "F" Then
            G = Format(Giorno + 40, "00")
        Else
            G = Format(Giorno, "00")
        End If

        s = A & M & G

        Return s
    End Function

    ''' <summary>
    ''' Ritorna il valore numerico corrispondente al comune indicato
    ''' </summary>
    ''' <param name="carattere">>Il carattere del Comune o il carattere giorno, es A</param>
    ''' <returns>Il valore ottenuto in base relativa al carattere giorno o alla prima lettera del Comune</returns>
    Friend Function Lettera2Dispari(ByVal carattere As String) As Integer
        Dim N As Integer

        ' Values are defined only for digits and uppercase A–Z. Any other character leaves N at 0,
        ' so callers must uppercase first. Digits 0–9 score the same as A–J.
        Select Case carattere
            Case "0"
                N = 1
            Case "1"
                N = 0
            Case "2"
                N = 5
            Case "3"
                N = 7
            Case "4"
                N = 9
            Case "5"
                N = 13
            Case "6"
                N = 15
            Case "7"
                N = 17
            Case "8"
                N = 19
            Case "9"
                N = 21
            Case "A"
                N = 1
            Case "B"
                N = 0
            Case "C"
                N = 5
            Case "D"
                N = 7
            Case "E"
                N = 9
            Case "F"
                N = 13
            Case "G"
                N = 15
            Case "H"
                N = 17
            Case "I"
                N = 19
            Case "J"
                N = 21
            Case "K"
                N = 2
            Case "L"
                N = 4
            Case "M"
                N = 18
            Case "N"
                N = 20
            Case "O"
                N = 11
            Case "P"
                N = 3
            Case "Q"
                N = 6
            Case "R"
                N = 8
            Case "S"
                N = 12
            Case "T"
                N = 14
            Case "U"
                N = 16
            Case "V"
                N = 10
            Case "W"
                N = 22
            Case "X"
                N = 25
            Case "Y"
                N = 24
            Case "Z"
                N = 23
        End Select

        Lettera2Dispari = N
    End Function

    ''' <summary>
    ''' Ritorna il valore numerico corrispondente al comune indicato
    ''' </summary>
    ''' <param name="carattere">Il carattere del Comune o il carattere giorno, es A</param>
    ''' <returns>Il valore ottenuto in base relativa al carattere giorno o alla prima lettera del Comune</returns>
    Friend Function Lettera2Pari(ByVal carattere As String) As Integer
        Dim N As Integer

        ' Digits 0–9 score 0–9 and A–Z score 0–25. As in Lettera2Dispari, any other character
        ' scores 0.
        Select Case carattere
            Case "0"
                N = 0
            Case "1"
                N = 1
            Case "2"
                N = 2
            Case "3"
                N = 3
            Case "4"
                N = 4
            Case "5"
                N = 5
            Case "6"
                N = 6
            Case "7"
                N = 7
            Case "8"
                N = 8
            Case "9"
                N = 9

            Case "A"
                N = 0
            Case "B"
                N = 1
            Case "C"
                N = 2
            Case "D"
                N = 3
            Case "E"
                N = 4
            Case "F"
                N = 5
            Case "G"
                N = 6
            Case "H"
                N = 7
            Case "I"
                N = 8
            Case "J"
                N = 9
            Case "K"
                N = 10
            Case "L"
                N = 11
            Case "M"
                N = 12
            Case "N"
                N = 13
            Case "O"
                N = 14
            Case "P"
                N = 15
            Case "Q"
                N = 16
            Case "R"
                N = 17
            Case "S"
                N = 18
            Case "T"
                N = 19
            Case "U"
                N = 20
            Case "V"
                N = 21
            Case "W"
                N = 22
            Case "X"
                N = 23
            Case "Y"
                N = 24
            Case "Z"
                N = 25
        End Select

        Lettera2Pari = N
    End Function

    ''' <summary>
    ''' Converte il numero del carattere di controllo in una lettera
    ''' </summary>
    ''' <param name="numero">Il numero del carattere di controllo, es 18</param>
    ''' <returns>Ritorna il carattere alfabetico di controllo corrispondente al valore numerico, es 18=S</returns>
    Friend Function CodCtrl2Lettera(ByVal numero As Integer) As String
        Dim A As String = ""
        Dim Lettere() As String = {
        "A",
        "B",
        "C",
        "D",
        "E",
        "F",
        "G",
        "H",
        "I",
        "J",
        "K",
        "L",
        "M",
        "N",
        "O",
        "P",
        "Q",
        "R",
        "S",
        "T",
        "U",
        "V",
        "W",
        "X",
        "Y",
        "Z"
    }

        ' Values outside 0–25 show a message box and return an empty string.
        If numero >= 0 And numero <= 25 Then
            A = Lettere(numero)
        Else
            MsgBox("Errore in funzione 'CodCtrl2Lettera': " & vbCrLf & "Numero <" & numero & "> non ammesso")
        End If

        Return A
    End Function

    ''' <summary>
    ''' Estrae il carattere di controllo dal Codice Fiscale
    ''' </summary>
    ''' <param name="CF">Codice fiscale</param>
    Public Function GetControlChar(ByVal CF As String) As String
        Dim Numero, N As Integer

        Dim cComp As String
        Dim cC As String

        If CF = "" Then
            Return String.Empty
        End If

        'Controllo della lunghezza della stringa
        If Len(CF) < 15 Or Len(CF) > 16 Then
            Return String.Empty
        End If

        cComp = Left(UCase(CF), 15)
        Numero = 0
        N = 1

        ' Odd positions 1, 3, …, 15 are scored with Lettera2Dispari and even positions 2, …, 14
        ' with Lettera2Pari. Position 15 has no even partner, so the inner check stops N = 16 from
        ' being read. Only the first 15 characters count, so an existing control letter is
        ' ignored.
        Do While N <= 15
            cC = Mid(cComp, N, 1)
            Numero = Numero + Lettera2Dispari(cC)
            N = N + 1
            If N < 16 Then
                cC = Mid(cComp, N, 1)
                Numero = Numero + Lettera2Pari(cC)
            End If
            N = N + 1
        Loop

        'Con un modulo il risultato sarà sempre compreso tra 0 e 25
        Return CodCtrl2Lettera(Numero Mod 26)

    End Function

    ''' <summary>
    ''' Calcola il carattere di controllo e ritorna il Codice Fiscale
    ''' </summary>
    ''' <param name="lastname">Il cognome</param>
    ''' <param name="name">Il nome</param>
    ''' <param name="borndate">La data di nascita</param>
    ''' <param name="sex">Il sesso. F o M</param>
    ''' <param name="citycode">Il codice catastale del comune di nascita</param>
    Public Function GetCF(ByVal lastname As String, ByVal name As String, ByVal borndate As Date, ByVal sex As String, ByVal citycode As String) As String

        Dim SS As String = String.Empty
        Dim cCognome As String = String.Empty
        Dim cNome As String = String.Empty
        Dim cAnno As String = String.Empty

        citycode = UCase(citycode)

        'Verifica che il comune di nascita e almeno il nome o il cognome siano stati valorizzati
        If (lastname <> "" Or name <> "") And citycode <> "" Then
            'Tutte e due le parti sono state valorizzate
            'Estrae i dati passati alla funzione e costruisce il CF senza il carattere di controllo

            'l'uscita dalla funzione deve essere di 3 caratteri.
            cCognome = GetLastname(lastname)

            'l'uscita dalla funzione deve essere di 3 caratteri
            cNome = GetName(name)

            ' The "dd" string is converted implicitly to Integer for the day argument.
            cAnno = GetBornDate(Microsoft.VisualBasic.Format(borndate, "dd"), Microsoft.VisualBasic.DateAndTime.Month(borndate), Microsoft.VisualBasic.DateAndTime.Year(borndate), sex)

        End If

        ' The parts before citycode always total 11 characters (3 + 3 + 5). A 4-character citycode
        ' gives the 15 characters that GetControlChar needs for a 16-character code.
        SS = cCognome & cNome & cAnno & citycode
        Return SS & GetControlChar(SS)

    End Function


End Module
End Namespace
