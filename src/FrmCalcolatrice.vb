' A Windows Forms calculator that evaluates a typed expression by recursive descent, logs each
' binary step to TextBoxDeclina and can speak keys and numbers through a SpeechSynthesizer.
' btnUguale_Click normalizes the text into StringaDaAnalizzare and calls eval1, which descends
' through eval2 (* and /), eval3 (unary sign), eval4 and eval5 (numbers, brackets, implicit
' products) down to atom and power (squares and roots). All levels share the cursor
' PosizioneStringa and the error flag OperazioneValida. PosizioneStringa also acts as a mode flag
' for the button handlers: zero while the expression is being edited, nonzero once a result is
' shown.
Imports Microsoft.Speech.Synthesis

Public Class FrmCalcolatrice
    ''' <summary>
    ''' Index of the next unread character of StringaDaAnalizzare while parsing. btnUguale_Click
    ''' sets it to 0 before parsing, and it is normally left on the '=' terminator, which is
    ''' nonzero. The key handlers read a nonzero value as "a result is on screen" and zero as "still
    ''' editing".
    ''' </summary>
    Public PosizioneStringa As Integer = 0 ' posizione attuale nella stringa espressione

    ''' <summary>
    ''' Error flag shared by all parse levels: 0 while the expression is valid, 1 after the first
    ''' error. atom leaves the labels alone once it is set, so the first message survives, and
    ''' btnUguale_Click shows the result only while it is still 0.
    ''' </summary>
    Public OperazioneValida As Integer = 0 ' indica se espressione in stringa ha un errore di sintassi o ha un valore valido

    ''' <summary>
    ''' Parsed copy of the expression, ending in '=' during parsing. The parse routines index it
    ''' without checking the length and rely on that terminator to stop their digit and operator
    ''' loops; reading past the end throws, which btnUguale_Click catches and reports as "Errore".
    ''' </summary>
    Private StringaDaAnalizzare As String = "" ' espressione completa da analizzare !

    Public Enum Operazione As Integer
        Addizione       ' 0
        Moltiplicazione ' 1
        Divisione       ' 2
        brc             ' 3
    End Enum
    Private MiaOperazione As Operazione = Operazione.brc
    ''' <summary>
    ''' When False, every edit of the expression also clears the step log in TextBoxDeclina (see
    ''' txtEspressione_TextChanged).
    ''' </summary>
    Private MantieniTesto As Boolean = False ' Mantieni il testo delle operazioni.
    ''' <summary>
    ''' Chooses between the one-line step format "a x b = c" and the aligned layout written by
    ''' ScriviOperazioneInColonna.
    ''' </summary>
    Private OperazioniInColonna As Boolean = False ' Stampa le operazioni in colonna.
    ''' <summary>
    ''' When True, operands and every intermediate result go through NumeroArrotondato, so logged
    ''' steps and the final result carry at most three decimals.
    ''' </summary>
    Private LimitaA3Decimali As Boolean = True ' Limita a 3 decimali.
    ' Fonts
    Private MioFontSpazioFisso As Font = New Font("Courier New", 12)
    ''' <summary>
    ''' Monospaced fonts let the padding spaces of ScriviOperazioneInColonna line the digits up;
    ''' this underlined one draws the second operand as the rule above the result.
    ''' </summary>
    Private MioFontSpazioFissoSottolineato As Font = New Font("Courier New", 12, FontStyle.Underline)
    Private MioFontStandard As Font = New Font("Verdana", 11)
    Private MostraRisultatoFormattato As Boolean = True ' Indica se mostrare anche il risultato formattato.
    ''' <summary>
    ''' Created in calculator_Load, before any handler can speak. Speak is synchronous, so the form
    ''' waits while each word is spoken.
    ''' </summary>
    Private WithEvents MiaVoce As SpeechSynthesizer = Nothing ' Voce onde lettura da tastiera.

    ''' <summary>
    ''' Speak each key as it is pressed.
    ''' </summary>
    Private LeggiCifre As Boolean = False
    ''' <summary>
    ''' Speak the whole number just typed when an operator, a square or '=' follows it, through
    ''' LeggiNumero.
    ''' </summary>
    Private LeggiNumeri As Boolean = False

    ''' <summary>
    ''' Maps a digit character to its value. Any other character, '0' included, falls through to 0,
    ''' which is the right value for '0' because atom calls this only on digits.
    ''' </summary>
    Private Function toint(a As Object) As Integer
        Select Case a
            Case "1"c
                Return 1
            Case "2"c
                Return 2
            Case "3"c
                Return 3
            Case "4"c
                Return 4
            Case "5"c
                Return 5
            Case "6"c
                Return 6
            Case "7"c
                Return 7
            Case "8"c
                Return 8
            Case "9"c
                Return 9
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Reads an unsigned number at the cursor into x: integer digits first, then, after a '.', each
    ''' further digit divided by 10, 100, 1000 and so on. Example "2.35": the integer loop gives 2,
    ''' then 3/10 and 5/100 give 2.35. A 'Q' is accepted without consuming anything, leaving x = 0
    ''' and the cursor on the 'Q', so that power, which eval4 calls next, takes the root.
    ''' </summary>
    Private Sub atom(ByRef x As MioNumero)
        Dim CifreDecimali As Integer = 1
        x = 0 ' x é una variabile locale qui e viene passata per refence
        If ((StringaDaAnalizzare(PosizioneStringa) >= "0"c And StringaDaAnalizzare(PosizioneStringa) <= "9"c) Or StringaDaAnalizzare(PosizioneStringa) = "."c Or StringaDaAnalizzare(PosizioneStringa) = "Q"c) Then
            While (StringaDaAnalizzare(PosizioneStringa) >= "0"c And StringaDaAnalizzare(PosizioneStringa) <= "9"c)
                ' Digits are accumulated in base 10: "205" gives 2, then 20, then 205.
                x = x * 10 + toint(StringaDaAnalizzare(PosizioneStringa))
                PosizioneStringa = PosizioneStringa + 1
            End While
        Else
            ' Only the first error writes the labels, so a later failure cannot replace an earlier
            ' message such as "Parentesi non chiusa". The cursor is not moved.
            If OperazioneValida <> 0 Then
                Exit Sub
            End If
            LabelRisultato.Text = "Espressione non valida"
            LabelRisultatoFormattato.Text = LabelRisultato.Text
            OperazioneValida = 1
            Exit Sub
        End If

        ' This check also runs when the integer loop read no digit, so ".5" parses as 0.5.
        If StringaDaAnalizzare(PosizioneStringa) = "." Then
            PosizioneStringa = PosizioneStringa + 1
            While (StringaDaAnalizzare(PosizioneStringa) >= "0"c And StringaDaAnalizzare(PosizioneStringa) <= "9"c)
                ' Divisore is rebuilt as 10 to the power CifreDecimali for each digit: 10 for the
                ' first decimal, 100 for the second.
                Dim Cifre As Integer = CifreDecimali ' contatore decimali 
                Dim Divisore As MioNumero = 1 ' divisore per ridurre a decimali al secondo decimale sara 100
                While Cifre <> 0
                    Cifre = Cifre - 1
                    Divisore = Divisore * 10
                End While
                x = x + (CType(toint(StringaDaAnalizzare(PosizioneStringa)), MioNumero)) / Divisore
                PosizioneStringa = PosizioneStringa + 1
                CifreDecimali = CifreDecimali + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Applies the squares and roots at the cursor to x. '^' reaches the parser only from the '²'
    ''' replacement in btnUguale_Click, so the logged text always shows a square. Its exponent is
    ''' read with eval9, so "3^2" gives OldNumber 3, SecondoNumero 2 and x = 9. Each 'Q' replaces x
    ''' with the square root of the operand read by eval9. Each step is rounded when
    ''' LimitaA3Decimali is set and appended to TextBoxDeclina in MioFontStandard.
    ''' </summary>
    Private Sub power(ByRef x As MioNumero)
        Dim PivSegno As Char
        Dim Operazione As String
        Dim OldNumber As MioNumero
        Dim SecondoNumero As MioNumero
        ' Repeated squares chain left to right: "3^2^2" loops twice, giving 9 and then 81.
        While StringaDaAnalizzare(PosizioneStringa) = "^"
            ' The text is built from the base before the exponent overwrites x.
            Operazione = NumeroFormattato(x) & "² = " ' Compila stringa dell'operazione.
            OldNumber = x ' variabile locale viene passata per reference !
            PivSegno = StringaDaAnalizzare(PosizioneStringa)
            PosizioneStringa = PosizioneStringa + 1

            ' The exponent may carry its own sign, bracket group or root. It cannot carry another
            ' square, because eval11 reads brackets with p = True.
            eval9(x)

            SecondoNumero = x

            Select Case PivSegno
                Case "^"    ' Numero al quadrato.
                    x = OldNumber ^ SecondoNumero
            End Select
            If LimitaA3Decimali = True Then
                x = NumeroArrotondato(x)
            End If
            Operazione = Operazione & NumeroFormattato(x)
            With TextBoxDeclina
                .SelectionFont = MioFontStandard
                .AppendText(Operazione)
                .AppendText(ControlChars.CrLf & ControlChars.CrLf)
            End With
        End While

        ' Each 'Q' reads its radicand through eval9, so a sign, bracket group or nested root may
        ' follow it: "QQ16" gives 4 and then 2.
        While StringaDaAnalizzare(PosizioneStringa) = "Q"
            OldNumber = x
            PivSegno = StringaDaAnalizzare(PosizioneStringa)
            PosizioneStringa = PosizioneStringa + 1

            eval9(x)

            SecondoNumero = x
            Operazione = " √" & NumeroFormattato(x) & " = "
            ' Math.Sqrt works on Double. For a negative radicand it returns NaN instead of
            ' throwing, so no syntax error is reported for it.
            x = Math.sqrt(x)
            If LimitaA3Decimali = True Then
                x = NumeroArrotondato(x)
            End If
            Operazione = Operazione & NumeroFormattato(x)
            With TextBoxDeclina
                .SelectionFont = MioFontStandard
                .AppendText(Operazione)
                .AppendText(ControlChars.CrLf & ControlChars.CrLf)
            End With
        End While
    End Sub

    ''' <summary>
    ''' Returns False without consuming anything when no '(' is next. Otherwise it reads the bracket
    ''' group with p = True, leaving any '^' after the ')' to the caller.
    ''' </summary>
    Private Function eval11(ByRef x As MioNumero) As Boolean
        If eval5a() = 0 Then
            Return False
        End If
        eval5b(x, True)
        Return True
    End Function

    ''' <summary>
    ''' Operand of a square or root: a bracket group without its own squaring, a root, else a plain
    ''' number.
    ''' </summary>
    Private Sub eval10(ByRef x As MioNumero)
        If eval11(x) Then
            Return
        End If
        If StringaDaAnalizzare(PosizioneStringa) = "Q"c Then
            power(x)
            Return
        End If
        atom(x)
    End Sub

    ''' <summary>
    ''' Unary signs before a square's exponent or a root's radicand. Each '-' negates after the
    ''' operand is read, so "--2" gives 2 and "-+2" gives -2.
    ''' </summary>
    Private Sub eval9(ByRef x As MioNumero)
        Dim PivSegno As Char = StringaDaAnalizzare(PosizioneStringa)

        If PivSegno = "+"c Or PivSegno = "-"c Then
            PosizioneStringa = PosizioneStringa + 1
            eval9(x)
        Else
            eval10(x)
        End If

        If PivSegno = "-"c Then
            x = -x
        End If
    End Sub

    Private Sub eval5ba(ByRef x As MioNumero)
        Dim sum As MioNumero = x
        While eval5a() = 2
            sum = x
            eval5b(x, False)
            x = sum * x
        End While
    End Sub

    ''' <summary>
    ''' Reads one bracket group. On '(' it parses a full expression with eval1 up to the matching
    ''' ')', then, unless p is True, applies any following squares or roots through power. When no
    ''' '(' is next, or only the terminator remains, x and the cursor are left unchanged, so callers
    ''' check eval5a first.
    ''' </summary>
    Private Sub eval5b(ByRef x As MioNumero, p As Boolean)
        ' A length minus position of 1 or less means only the '=' terminator is left.
        If StringaDaAnalizzare.Length - PosizioneStringa <= 1 Then
            Return
        End If

        If StringaDaAnalizzare.Substring(PosizioneStringa, 1) = "(" Then
            PosizioneStringa = PosizioneStringa + 1
            eval1(x)
            ' On a missing ')' the cursor stays where it is. The flag and label set here are kept,
            ' because atom does not overwrite them once OperazioneValida is 1.
            If StringaDaAnalizzare(PosizioneStringa) <> ")"c Then
                OperazioneValida = 1
                LabelRisultato.Text = "Parentesi non chiusa"
                LabelRisultatoFormattato.Text = LabelRisultato.Text
                Return
            End If
            PosizioneStringa = PosizioneStringa + 1
            MiaOperazione = Operazione.brc
            If p Then
                Return
            End If
            power(x)
        End If
    End Sub

    ''' <summary>
    ''' Lookahead only: returns 1 when the next character is '(' with more input after it, else 0.
    ''' It never moves the cursor.
    ''' </summary>
    Private Function eval5a() As Integer
        If StringaDaAnalizzare.Length - PosizioneStringa <= 1 Then
            Return 0
        End If

        If StringaDaAnalizzare.Substring(PosizioneStringa, 1) = "(" Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Reads a bracket group and multiplies in each group written right after it, so "(2)(3)(4)"
    ''' gives 24. Returns False, consuming nothing, when no '(' is next.
    ''' </summary>
    Private Function eval5(ByRef x As MioNumero) As Boolean
        If eval5a() = 0 Then
            Return False
        End If
        eval5b(x, False)
        While eval5a() >= 1
            Dim product As MioNumero = x ' unico caso di una reference  
            ' eval5b overwrites x with the next group, so the running product is held in product
            ' and multiplied back in.
            eval5b(x, False)
            x *= product
        End While
        Return True
    End Function

    ''' <summary>
    ''' Reads a factor. It is either bracket groups (eval5), or a number with its squares and roots
    ''' followed optionally by bracket groups multiplied in. So "2(3+1)" gives 8, and "3²(2)" gives
    ''' 9 × 2 = 18.
    ''' </summary>
    Private Sub eval4(ByRef x As MioNumero)
        If eval5(x) Then
            Return
        End If
        ' atom reports a syntax error when the cursor is on neither a digit, '.', nor 'Q'.
        atom(x)
        power(x)
        Dim product As MioNumero = x
        If eval5(x) Then
            x *= product
        End If
    End Sub

    ''' <summary>
    ''' Unary signs at factor level, handled like eval9: the sign is consumed, the rest is read
    ''' recursively, and a '-' negates afterwards. So in "2*-3" the right operand becomes -3 and the
    ''' product is -6.
    ''' </summary>
    Public Sub eval3(ByRef x As MioNumero)
        Dim PivSegno As Char = StringaDaAnalizzare(PosizioneStringa)

        If PivSegno = "+"c Or PivSegno = "-"c Then
            PosizioneStringa = PosizioneStringa + 1
            eval3(x)
        Else
            eval4(x)
        End If

        If PivSegno = "-"c Then
            x = -x
        End If
    End Sub


    ''' <summary>
    ''' Turns a value into display text with space-separated thousands. Integers use the pattern
    ''' without decimals; other values keep up to fifteen decimal places. The spaces in the pattern
    ''' are literal characters, so the unused ones are trimmed: 1234567 becomes "1 234 567". The
    ''' decimal separator comes from the current culture, and ScriviOperazioneInColonna splits on
    ''' ','.
    ''' </summary>
    Private Function NumeroFormattato(ByVal NumTmp As MioNumero) As String
        ' NumeroFormattato: formatta il numero con separatore migliaia e decimali. 
        Dim dNumTmp As Double = NumTmp
        Dim sNumTmp As String = ""

        If Int(dNumTmp) = dNumTmp Then
            sNumTmp = Format(dNumTmp, "### ### ### ### ##0").Trim
        Else
            sNumTmp = Format(dNumTmp, "### ### ### ### ##0.### ### ### ### ###").Trim
        End If
        ' If leftover pattern spaces follow a leading '-', they are removed so the sign sits
        ' against the digits.
        If Mid(sNumTmp, 1, 1) = "-" Then
            sNumTmp = Mid(sNumTmp, 2).Trim
            sNumTmp = "-" & sNumTmp
        End If
        Return sNumTmp
    End Function

    ''' <summary>
    ''' Rounds to three decimals through Double with Math.Round, whose default midpoint rule rounds
    ''' to even; for example 2/3 gives 0.667.
    ''' </summary>
    Private Function NumeroArrotondato(ByVal NumTmp As MioNumero) As MioNumero
        ' NumeroArrotondato: arrotonda il numero ad un massimo di tre cifre decimali.
        Dim dNumTmp As Double = NumTmp
        Dim nNumTmp As MioNumero

        dNumTmp = System.Math.Round(dNumTmp, 3)

        nNumTmp = New MioNumero(dNumTmp)
        Return nNumTmp
    End Function

    ''' <summary>
    ''' Multiplication and division, left to right: "8/4/2" gives 2 and then 1. Each right operand
    ''' is read by eval3, so signs, brackets, squares and roots bind tighter. With LimitaA3Decimali,
    ''' both operands and each result are rounded before the step is logged, so 1/3*3 gives 0.333
    ''' and then 0.999 rather than 1.
    ''' </summary>
    Private Sub eval2(ByRef x As MioNumero)
        Dim PivSegno As Char
        Dim product As MioNumero = New MioNumero
        Dim PrimoNumeroDoubleSingleFormattato As Double
        Dim SecondoNumeroDoubleSingleFormattato As Double
        Dim RisultatoDoubleSingleFormattato As Double

        eval3(x)

        ' Only '*' and '/' are consumed here. The length test can let the loop start, but the
        ' check below returns at once for any other character.
        While StringaDaAnalizzare(PosizioneStringa) = "*"c Or StringaDaAnalizzare(PosizioneStringa) = "/"c Or txtEspressione.TextLength >= (PosizioneStringa + 3)
            If StringaDaAnalizzare(PosizioneStringa) <> "*"c And StringaDaAnalizzare(PosizioneStringa) <> "/"c Then
                Return
            End If
            PivSegno = StringaDaAnalizzare(PosizioneStringa)
            PosizioneStringa = PosizioneStringa + 1
            ' product is reused for every right operand, and eval3 overwrites it each time.
            eval3(product)

            ' Limitazione a 3 decimali.
            If LimitaA3Decimali = True Then
                product = NumeroArrotondato(product)
            End If

            If LimitaA3Decimali = True Then
                x = NumeroArrotondato(x)
            End If

            ' The operands are captured after rounding, so the logged line shows the values
            ' actually combined.
            PrimoNumeroDoubleSingleFormattato = x
            SecondoNumeroDoubleSingleFormattato = product

            If PivSegno = "*"c Then  '  moltiplicazione
                x *= product

                ' Limitazione a 3 decimali.
                If LimitaA3Decimali = True Then
                    x = NumeroArrotondato(x)
                End If

                RisultatoDoubleSingleFormattato = x
                MiaOperazione = Operazione.Moltiplicazione

                If Not OperazioniInColonna Then
                    With TextBoxDeclina
                        .SelectionFont = MioFontStandard
                        .AppendText(NumeroFormattato(PrimoNumeroDoubleSingleFormattato) & " x " & NumeroFormattato(SecondoNumeroDoubleSingleFormattato) & " = " & NumeroFormattato(RisultatoDoubleSingleFormattato))
                        .AppendText(ControlChars.CrLf & ControlChars.CrLf)
                    End With
                Else ' Operazione in colonna.
                    ScriviOperazioneInColonna(NumeroFormattato(PrimoNumeroDoubleSingleFormattato).Trim, NumeroFormattato(SecondoNumeroDoubleSingleFormattato).Trim, NumeroFormattato(RisultatoDoubleSingleFormattato).Trim, "x")
                End If

            End If
            If PivSegno = "/"c Then  '  divisione
                x /= product

                ' Limitazione a 3 decimali.
                If LimitaA3Decimali = True Then
                    x = NumeroArrotondato(x)
                End If

                RisultatoDoubleSingleFormattato = x
                MiaOperazione = Operazione.Divisione

                If Not OperazioniInColonna Then
                    With TextBoxDeclina
                        .SelectionFont = MioFontStandard
                        .AppendText(NumeroFormattato(PrimoNumeroDoubleSingleFormattato) & " : " & NumeroFormattato(SecondoNumeroDoubleSingleFormattato) & " = " & NumeroFormattato(RisultatoDoubleSingleFormattato))
                        .AppendText(ControlChars.CrLf & ControlChars.CrLf)
                    End With
                Else ' Operazione in colonna.
                    ScriviOperazioneInColonna(NumeroFormattato(PrimoNumeroDoubleSingleFormattato).Trim, NumeroFormattato(SecondoNumeroDoubleSingleFormattato).Trim, NumeroFormattato(RisultatoDoubleSingleFormattato).Trim, ":")
                End If

            End If

        End While
    End Sub

    ''' <summary>
    ''' Writes a step as a column sum: the first operand with the operator after it, the second
    ''' operand underlined, and the result below. Integer parts are right-aligned and decimal commas
    ''' lined up in the monospaced font. The inputs are NumeroFormattato strings split at ','.
    ''' Example: 1,5 + 2,25 = 3,75 gives the numbers " 1,5  ", " 2,25 " and " 3,75 ", each six
    ''' characters wide.
    ''' </summary>
    Private Sub ScriviOperazioneInColonna(ByVal Stringa1 As String, ByVal Stringa2 As String, ByVal Stringa3 As String, ByVal Operatore As String)
        ' ScriviOperazioneInColonna; scrive un'operazione in colonna. 

        Dim i As Integer
        ' A value without ',' gets its empty decimal part set by hand, so each array needs two
        ' slots up front; Arry2 and Arry3 are resized below for the same reason.
        Dim Arry1(1) As String
        Dim Arry2() As String
        Dim Arry3() As String
        Dim PosSeparator As Integer

        ' Separazione parte intera ed in decimale prima stringa.
        If InStr(Stringa1, ",") > 0 Then
            Arry1 = Stringa1.Split(","c)
        Else
            Arry1(0) = Stringa1
            Arry1(1) = ""
        End If

        ' Separazione parte intera ed in decimale seconda stringa.
        ReDim Arry2(1)
        If InStr(Stringa2, ",") > 0 Then
            Arry2 = Stringa2.Split(","c)
        Else
            Arry2(0) = Stringa2
            Arry2(1) = ""
        End If

        ' Separazione parte intera ed in decimale terza stringa.
        ReDim Arry3(1)
        If InStr(Stringa3, ",") > 0 Then
            Arry3 = Stringa3.Split(","c)
        Else
            Arry3(0) = Stringa3
            Arry3(1) = ""
        End If

        ' Padding. The result is padded too where an operand is wider, as in 100 - 99 = 1.
        Do While Arry3(0).Length < Arry1(0).Length Or Arry3(0).Length < Arry2(0).Length
            Arry3(0) = " " & Arry3(0)
        Loop
        ' The result's integer part is first padded to the widest one. Because the For bounds are
        ' fixed at entry, each operand then gets one more space than the width gap: "12" beside a
        ' two-digit result becomes " 12", matching the single space written before the result.
        For i = Arry1(0).Length To Arry3(0).Length
            Arry1(0) = " " & Arry1(0)
        Next

        For i = Arry2(0).Length To Arry3(0).Length
            Arry2(0) = " " & Arry2(0)
        Next

        ' Determino parte decimali piu' longa.
        PosSeparator = Arry1(1).Length
        If (Arry2(1).Length > PosSeparator) Then
            PosSeparator = Arry2(1).Length
        End If
        If (Arry3(1).Length > PosSeparator) Then
            PosSeparator = Arry3(1).Length
        End If

        ' Padding parte decimali.
        For i = Arry1(1).Length To PosSeparator
            Arry1(1) = Arry1(1) & " "
        Next
        ' As with the integer parts, each loop adds one space beyond the gap, so every decimal
        ' part, empty ones included, ends up PosSeparator + 1 characters long.
        For i = Arry2(1).Length To PosSeparator
            Arry2(1) = Arry2(1) & " "
        Next
        For i = Arry3(1).Length To PosSeparator
            Arry3(1) = Arry3(1) & " "
        Next

        ' With no decimals anywhere, only the integer parts are written. Otherwise a value without
        ' decimals gets a space where the comma would be, keeping all lines the same width.
        If PosSeparator = 0 Then
            Stringa1 = Arry1(0)
            Stringa2 = Arry2(0)
            Stringa3 = Arry3(0)
        Else
            If Arry1(1).Trim <> "" Then
                Stringa1 = Arry1(0) & "," & Arry1(1)
            Else
                Stringa1 = Arry1(0) & " " & Arry1(1)
            End If

            If Arry2(1).Trim <> "" Then
                Stringa2 = Arry2(0) & "," & Arry2(1)
            Else
                Stringa2 = Arry2(0) & " " & Arry2(1)
            End If

            If Arry3(1).Trim <> "" Then
                Stringa3 = Arry3(0) & "," & Arry3(1)
            Else
                Stringa3 = Arry3(0) & " " & Arry3(1)
            End If
        End If

        ' Visualizzazione operazione.
        With TextBoxDeclina
            .SelectionFont = MioFontSpazioFisso
            .AppendText(Stringa1 & " " & Operatore & ControlChars.CrLf)
            .SelectionFont = MioFontSpazioFissoSottolineato
            .AppendText(Stringa2 & ControlChars.CrLf)
            .SelectionFont = MioFontSpazioFisso
            .AppendText(" " & Stringa3)
            .AppendText(ControlChars.CrLf & ControlChars.CrLf)
        End With
    End Sub

    ''' <summary>
    ''' Addition and subtraction, left to right, over terms read by eval2: "10-4-3" gives 6 and then
    ''' 3. This is the top of the grammar, and eval5b also calls it for the inside of every bracket
    ''' group. Each step is rounded when LimitaA3Decimali is set and logged like eval2's steps.
    ''' </summary>
    Private Sub eval1(ByRef x As MioNumero)
        Dim PivSegno As Char
        Dim product As MioNumero = New MioNumero
        Dim PrimoNumeroDoubleSingle As Double
        Dim SecondoNumeroDoubleSingle As Double
        Dim RisultatoDoubleSingle As Double


        eval2(x)

        ' The loop stops at any other character, normally ')' inside a bracket or the '='
        ' terminator at top level; the caller decides whether that character is allowed there.
        While StringaDaAnalizzare(PosizioneStringa) = "+"c Or StringaDaAnalizzare(PosizioneStringa) = "-"c
            PivSegno = StringaDaAnalizzare(PosizioneStringa)
            PosizioneStringa += 1

            eval2(product)
            ' Limitazione a 3 decimali.
            If LimitaA3Decimali = True Then
                product = NumeroArrotondato(product)
            End If

            If PivSegno = "+"c Then  '  somma 
                ' Compila stringa operazione.
                PrimoNumeroDoubleSingle = x

                x += product
                ' Limitazione a 3 decimali.
                If LimitaA3Decimali = True Then
                    x = NumeroArrotondato(x)
                End If


                SecondoNumeroDoubleSingle = product
                RisultatoDoubleSingle = x

                If Not OperazioniInColonna Then
                    With TextBoxDeclina
                        .SelectionFont = MioFontStandard
                        .AppendText(NumeroFormattato(PrimoNumeroDoubleSingle) & " + " & NumeroFormattato(SecondoNumeroDoubleSingle) & " = " & NumeroFormattato(RisultatoDoubleSingle))
                        .AppendText(ControlChars.CrLf & ControlChars.CrLf)
                    End With
                Else ' Operazione in colonna.
                    ScriviOperazioneInColonna(NumeroFormattato(PrimoNumeroDoubleSingle).Trim, NumeroFormattato(SecondoNumeroDoubleSingle).Trim, NumeroFormattato(RisultatoDoubleSingle).Trim, "+")
                End If
            End If

            If PivSegno = "-"c Then  '  sottrazione
                ' Compila stringa operazione.
                PrimoNumeroDoubleSingle = x
                SecondoNumeroDoubleSingle = product

                x -= product
                ' Limitazione a 3 decimali.
                If LimitaA3Decimali = True Then
                    x = NumeroArrotondato(x)
                End If

                RisultatoDoubleSingle = x
                If Not OperazioniInColonna Then
                    With TextBoxDeclina
                        .SelectionFont = MioFontStandard
                        .AppendText(NumeroFormattato(PrimoNumeroDoubleSingle) & " - " & NumeroFormattato(SecondoNumeroDoubleSingle) & " = " & NumeroFormattato(RisultatoDoubleSingle))
                        .AppendText(ControlChars.CrLf & ControlChars.CrLf)
                    End With
                Else ' Operazione in colonna.
                    ScriviOperazioneInColonna(NumeroFormattato(PrimoNumeroDoubleSingle).Trim, NumeroFormattato(SecondoNumeroDoubleSingle).Trim, NumeroFormattato(RisultatoDoubleSingle).Trim, "-")
                End If
            End If

            MiaOperazione = Operazione.Addizione
        End While
    End Sub

    ''' <summary>
    ''' Runs a calculation. It resets the cursor and error flag, makes sure the expression ends with
    ''' '=', and maps ',' to '.', '√' to 'Q' and '²' to "^2" in the parsed copy only, then parses
    ''' with eval1. The result counts only if the parser stopped exactly on the '='; for example
    ''' "2)=" stops at ')' and shows "Errore".
    ''' </summary>
    Private Sub btnUguale_Click(sender As Object, e As System.EventArgs) Handles btnUguale.Click
        txtEspressione.Select()
        ' Nessuna espressione.
        If txtEspressione.Text.Length = 0 Then
            Exit Sub
        End If

        ' Risultato e calcolo.
        If LeggiCifre Then
            ' When LeggiNumeri is on, LeggiNumero("=") at the end says "uguale" together with the
            ' result, so the word is spoken here only otherwise.
            If Not LeggiNumeri Then
                MiaVoce.Speak("uguale")
            End If
        End If

        Dim Risultato As MioNumero
        PosizioneStringa = 0
        Risultato = New MioNumero
        OperazioneValida = 0
        If txtEspressione.Text.EndsWith("=") = False Then
            ' Changing the text box runs txtEspressione_TextChanged. It clears the result labels,
            ' and the step log unless MantieniTesto is set, before the new steps are written.
            txtEspressione.Text = txtEspressione.Text.Insert(txtEspressione.Text.Length, "=")
        End If
        StringaDaAnalizzare = txtEspressione.Text
        ' The text box keeps the typed symbols; only StringaDaAnalizzare gets the parser's forms,
        ' so each '²' becomes two characters there.
        StringaDaAnalizzare = StringaDaAnalizzare.Replace(",", ".")
        StringaDaAnalizzare = StringaDaAnalizzare.Replace("√", "Q")
        StringaDaAnalizzare = StringaDaAnalizzare.Replace("²", "^2")
        Try
            eval1(Risultato)
            ' Limitazione a 3 decimali.
            If LimitaA3Decimali = True Then
                Risultato = NumeroArrotondato(Risultato)
            End If

        Catch ex As Exception
            ' Reading past the end of StringaDaAnalizzare, or any other exception, lands here. A
            ' message already in the label is kept.
            If LabelRisultato.Text = "" Then
                LabelRisultato.Text = "Errore"
                LabelRisultatoFormattato.Text = LabelRisultato.Text
            End If
            OperazioneValida = 1
            Exit Sub
        End Try

        ' Leftover input before the '=' means the parser could not use it.
        If StringaDaAnalizzare(PosizioneStringa) <> "="c Then
            OperazioneValida = 1
            LabelRisultato.Text = "Errore"
            LabelRisultatoFormattato.Text = LabelRisultato.Text
            ' The increment guarantees that PosizioneStringa is nonzero, which the key handlers
            ' read as a finished calculation.
            PosizioneStringa += 1
        End If

        If OperazioneValida = 0 Then
            ' CStr gives the raw value, which PiuMeno_Click, PerDiviso_Click and
            ' ButtonQuadrato_Click later copy back into the expression; the formatted label is for
            ' display only.
            LabelRisultato.Text = CStr(Risultato)
            LabelRisultatoFormattato.Text = NumeroFormattato(Risultato)
        End If

        ' Read result.
        If LeggiNumeri = True Then
            LeggiNumero("=")
        End If
    End Sub

    ''' <summary>
    ''' Digits, three zeros, '(' and ',' insert the button's Tag at the caret. After a result they
    ''' clear the text box and start a new expression instead of extending the old one. sel_click
    ''' also handles these clicks to restore the caret.
    ''' </summary>
    Private Sub Pulsanti_Click(sender As Object, e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnTreZeri.Click, btnParentesiAperta.Click, btnVirgola.Click
        ' Pulsanti numeri°
        Dim PulsanteNumero As String

        If PosizioneStringa <> 0 Then
            PosizioneStringa = 0
            txtEspressione.Clear()
            txtEspressione.Select()
        End If
        txtEspressione.Paste(sender.tag)

        If LeggiCifre = True Then
            PulsanteNumero = sender.tag
            ' Only these three tags are turned into words; any other tag goes to the synthesizer
            ' as it is.
            If PulsanteNumero = "(" Then PulsanteNumero = "apri parentesi"
            If PulsanteNumero = "1" Then PulsanteNumero = "uno"
            If PulsanteNumero = "," Then PulsanteNumero = "virgola"
            MiaVoce.Speak(PulsanteNumero)
        End If
    End Sub

    ''' <summary>
    ''' After a result, + and - continue from it: the raw result is copied into the text box, the
    ''' caret is put at its end and the operator is appended. After an error the box is cleared
    ''' instead, leaving the sign to start a new expression, which eval3 accepts as a unary sign.
    ''' </summary>
    Private Sub PiuMeno_Click(sender As Object, e As System.EventArgs) Handles btnPiu.Click, btnMeno.Click
        Dim Operazione As String
        If PosizioneStringa <> 0 Then
            txtEspressione.Text = LabelRisultato.Text
            txtEspressione.Select(txtEspressione.TextLength, 0)
            txtEspressione.Select()
            PosizioneStringa = 0
            If OperazioneValida = 1 Then
                txtEspressione.Clear()
                txtEspressione.Select()
            End If
            LabelRisultato.Text = ""
            LabelRisultatoFormattato.Text = LabelRisultato.Text
        End If
        txtEspressione.Paste(sender.tag)

        ' Read result.
        If LeggiNumeri = True Then
            ' The operator is now the last character, so LeggiNumero speaks the number typed just
            ' before it.
            LeggiNumero(sender.tag)
        End If

        If LeggiCifre = True Then
            Operazione = sender.tag
            If Operazione = "+" Then Operazione = "più"
            If Operazione = "-" Then Operazione = "meno"
            MiaVoce.Speak(Operazione)
        End If
    End Sub

    ''' <summary>
    ''' Speaks the number that precedes Segno when Segno is the last character of the expression. It
    ''' drops the sign, scans backwards for the first character that is not a digit or ',', and
    ''' speaks only what follows it: "12+3,5*" speaks "3,5". With no such character the whole text
    ''' is spoken. It then adds "al quadrato" for '²', and "uguale" plus the result for '='.
    ''' </summary>
    Private Sub LeggiNumero(ByVal Segno As String)
        Dim NumeroDaLeggere As String
        Dim PosizioneSegno As Integer
        Dim iCifre As Integer
        Dim AggiuntaPosizione As Integer
        Dim Stringa2 As String
        Dim FoundSomething As Boolean

        NumeroDaLeggere = txtEspressione.Text
        PosizioneSegno = InStrRev(NumeroDaLeggere, Segno)
        ' If Segno is found elsewhere, or not at all (InStrRev returns 0), it was not just typed
        ' and nothing is spoken.
        If PosizioneSegno <> NumeroDaLeggere.Length Then
            Exit Sub
        End If

        ' A sign at position 1 has nothing before it.
        If PosizioneSegno < 2 Then
            Exit Sub
        End If

        NumeroDaLeggere = Mid(NumeroDaLeggere, 1, PosizioneSegno - 1) ' taglia segno finale.


        iCifre = 0
        FoundSomething = False

        For AggiuntaPosizione = NumeroDaLeggere.Length To 1 Step -1
            Stringa2 = Mid(NumeroDaLeggere, AggiuntaPosizione, 1)
            ' Read string so far.
            Dim Patterns As String = "0123456789,"
            Dim xPattern As Boolean = False
            Dim k As Integer = 1
            For k = 1 To Patterns.Length
                If (Stringa2 = Mid(Patterns, k, 1)) Then
                    xPattern = True
                End If
            Next k
            If (xPattern = False) Then ' Unfind character, read it.
                iCifre = AggiuntaPosizione
                ' iCifre is the 1-based position of the separator, so Mid from iCifre + 1 is the
                ' trailing number.
                MiaVoce.Speak(Mid(NumeroDaLeggere, iCifre + 1))
                FoundSomething = True
                Exit For
            End If
        Next



        If (FoundSomething = False) Then
            MiaVoce.Speak(NumeroDaLeggere)
        End If

        If Segno = "²" Then
            MiaVoce.Speak("al quadrato")
        End If
        If Segno = "=" Then
            MiaVoce.Speak("uguale " & LabelRisultato.Text)
        End If
    End Sub

    ''' <summary>
    ''' Works like PiuMeno_Click, except that after an error the click is ignored. A leading '*' or
    ''' '/' would be rejected by atom in any case.
    ''' </summary>
    Private Sub PerDiviso_Click(sender As Object, e As System.EventArgs) Handles btnPer.Click, btnDiviso.Click
        Dim Operazione As String
        If PosizioneStringa <> 0 Then
            If OperazioneValida = 1 Then
                Exit Sub
            End If
            txtEspressione.Text = LabelRisultato.Text
            txtEspressione.Select(txtEspressione.TextLength, 0)
            txtEspressione.Select()
            PosizioneStringa = 0
            LabelRisultato.Text = ""
            LabelRisultatoFormattato.Text = LabelRisultato.Text
        End If
        txtEspressione.Paste(sender.tag)

        ' Read result.
        If LeggiNumeri = True Then
            LeggiNumero(sender.tag)
        End If

        If LeggiCifre = True Then
            Operazione = sender.tag
            If Operazione = "*" Then
                Operazione = "per"
            End If
            If Operazione = "/" Then
                Operazione = "diviso"
            End If
            MiaVoce.Speak(Operazione)
        End If
    End Sub

    ''' <summary>
    ''' Ignored while a result is shown. The pasted text is the button's Text, while LeggiNumero is
    ''' given its Tag.
    ''' </summary>
    Private Sub btnParentesiChiusa_Click(sender As Object, e As System.EventArgs) Handles btnParentesiChiusa.Click
        If PosizioneStringa <> 0 Then
            Exit Sub
        End If

        txtEspressione.Paste(sender.text)

        ' Read result.
        If LeggiNumeri = True Then
            LeggiNumero(sender.tag)
        End If

        If LeggiCifre = True Then
            MiaVoce.Speak("chiudi parentesi")
        End If
    End Sub

    ''' <summary>
    ''' Empties the expression and returns to editing mode with the error flag cleared; the text
    ''' change also clears the result labels.
    ''' </summary>
    Private Sub btnCancella_Click(sender As System.Object, e As System.EventArgs) Handles btnCancella.Click
        txtEspressione.Clear()
        txtEspressione.Focus()
        PosizioneStringa = 0
        OperazioneValida = 0
    End Sub

    ''' <summary>
    ''' Deletes the character before the caret: it selects everything up to the caret and replaces
    ''' that selection with itself minus its last character. A trailing "Infinity" is removed as a
    ''' whole word.
    ''' </summary>
    Private Sub btnBackspace_Click(sender As System.Object, e As System.EventArgs) Handles btnBackspace.Click
        Dim CurrentText As String

        ' Leaves first character if only one left.
        If (txtEspressione.Text.Length = 0) Or (txtEspressione.SelectionStart = 0) Then
            ' With nothing before the caret there is nothing to delete, so only focus and caret
            ' are restored.
            sel_click(sender, e)
            Exit Sub
        End If

        txtEspressione.Select(0, txtEspressione.SelectionStart)
        CurrentText = txtEspressione.SelectedText
        If (CurrentText.EndsWith("Infinity")) Then
            txtEspressione.SelectedText = CurrentText.Substring(0, CurrentText.Length - 8)
        Else
            txtEspressione.SelectedText = CurrentText.Substring(0, CurrentText.Length - 1)
            ' A manual edit ends result mode and clears the error flag.
            PosizioneStringa = 0
            OperazioneValida = 0
        End If
        sel_click(sender, e)
    End Sub

    ''' <summary>
    ''' Clicking the expression after a result removes the trailing '=' and puts the caret at the
    ''' end, so the same expression can be extended. Setting PosizioneStringa back to 0 restores
    ''' editing mode for the other handlers.
    ''' </summary>
    Private Sub expression_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEspressione.Click
        ' La prossima operazione utilizza risultato precedente.
        If PosizioneStringa <> 0 Then
            txtEspressione.Text = txtEspressione.Text.TrimEnd("="c)
            txtEspressione.SelectionStart = txtEspressione.TextLength
            PosizioneStringa = 0
        End If
    End Sub

    ''' <summary>
    ''' Creates the synthesizer before any handler can speak, picks the Italian voice by its
    ''' installed name and sends speech to the default audio device.
    ''' </summary>
    Private Sub calculator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nessuna selezione iniziale.
        txtEspressione.Select()
        ' Crea voce.
        MiaVoce = New SpeechSynthesizer()
        ' Voce italiana.
        MiaVoce.SelectVoice("Microsoft Server Speech Text to Speech Voice (it-IT, Lucia)")
        MiaVoce.SetOutputToDefaultAudioDevice()
    End Sub

    ''' <summary>
    ''' Typed keys are routed through the matching button's PerformClick, so they follow the same
    ''' mode checks, insertion and speech as clicks. Setting Handled stops the text box from
    ''' inserting the character itself. Every other key, brackets and symbols included, is
    ''' discarded.
    ''' </summary>
    Private Sub txtEspressione_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEspressione.KeyPress
        ' Gestione tastiera.
        ' = 
        If e.KeyChar = "="c Then
            btnUguale.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 0
        If e.KeyChar = "0"c Then
            btn0.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 1
        If e.KeyChar = "1"c Then
            btn1.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If

        ' 2
        If e.KeyChar = "2"c Then
            btn2.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If

        ' 3
        If e.KeyChar = "3"c Then
            btn3.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 4
        If e.KeyChar = "4"c Then
            btn4.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 5
        If e.KeyChar = "5"c Then
            btn5.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If

        ' 6
        If e.KeyChar = "6"c Then
            btn6.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 7
        If e.KeyChar = "7"c Then
            btn7.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 8
        If e.KeyChar = "8"c Then
            btn8.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' 9
        If e.KeyChar = "9"c Then
            btn9.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' +
        If e.KeyChar = "+"c Then
            btnPiu.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' -
        If e.KeyChar = "-"c Then
            btnMeno.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' *
        If e.KeyChar = "*"c Then
            btnPer.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' /
        If e.KeyChar = "/"c Then
            btnDiviso.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' ,
        If e.KeyChar = ","c Then
            btnVirgola.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' BackspaceKey
        If e.KeyChar = ControlChars.Back Then
            btnBackspace.PerformClick()
            e.Handled = (True)
            Exit Sub
        End If
        ' Ignora altri
        e.Handled = (True)
    End Sub

    ''' <summary>
    ''' Handles the form and most buttons. While editing, it returns focus to the expression and
    ''' collapses any selection, so the next Paste inserts at the caret instead of replacing
    ''' selected text.
    ''' </summary>
    Private Sub sel_click(sender As Object, e As System.EventArgs) Handles MyBase.Click, btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnTreZeri.Click, btnPiu.Click, btnMeno.Click, btnPer.Click, btnDiviso.Click, btnParentesiAperta.Click, btnParentesiChiusa.Click, btnVirgola.Click, ButtonQuadrato.Click
        ' Ripristina selezione espressione
        If PosizioneStringa = 0 Then
            txtEspressione.Select()
            txtEspressione.DeselectAll()
        End If
    End Sub

    ''' <summary>
    ''' Appends the square sign. After a valid result it first copies the raw result into the
    ''' expression so the square applies to it; after an error it does nothing.
    ''' </summary>
    Private Sub ButtonQuadrato_Click(sender As System.Object, e As System.EventArgs) Handles ButtonQuadrato.Click
        If PosizioneStringa <> 0 Then
            If OperazioneValida = 1 Then
                Exit Sub
            End If
            'TextoBox di testo e risultato precedente.
            txtEspressione.Text = LabelRisultato.Text
            txtEspressione.Select(txtEspressione.TextLength, 0)
            txtEspressione.Select()
            PosizioneStringa = 0
        End If
        txtEspressione.Paste(sender.tag)

        ' Read result.

        If LeggiNumeri = True Then
            LeggiNumero(sender.tag)
        End If

        If LeggiCifre = True Then
            MiaVoce.Speak("al quadrato")
        End If
    End Sub

    ''' <summary>
    ''' Like the digit buttons, a root entered after a result clears the expression and starts a new
    ''' one.
    ''' </summary>
    Private Sub btnRadiceQuadrata_Click(sender As System.Object, e As System.EventArgs) Handles btnRadiceQuadrata.Click
        If PosizioneStringa <> 0 Then
            PosizioneStringa = 0
            txtEspressione.Clear()
            txtEspressione.Select()
        End If
        txtEspressione.Paste(sender.tag)
        If LeggiCifre = True Then
            MiaVoce.Speak("radice quadrata")
        End If
    End Sub

    ''' <summary>
    ''' Any change to the expression invalidates the shown result. The step log is cleared too
    ''' unless MantieniTesto is set.
    ''' </summary>
    Private Sub txtEspressione_TextChanged(sender As Object, e As System.EventArgs) Handles txtEspressione.TextChanged
        LabelRisultato.Text = ""
        LabelRisultatoFormattato.Text = LabelRisultato.Text
        If Not MantieniTesto Then
            TextBoxDeclina.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Copies the raw, unformatted result to the clipboard; nothing is copied while the label is
    ''' empty.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If LabelRisultato.Text <> "" Then
            My.Computer.Clipboard.SetText(LabelRisultato.Text)
        End If
    End Sub

    ''' <summary>
    ''' Scroll bars are shown only while the log keeps text across calculations and can grow.
    ''' </summary>
    Private Sub MantieniTestoOperazioniToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MantieniTestoOperazioniToolStripMenuItem.Click
        MantieniTesto = Not MantieniTesto
        MantieniTestoOperazioniToolStripMenuItem.Checked = MantieniTesto
        If MantieniTesto = True Then
            TextBoxDeclina.ScrollBars = RichTextBoxScrollBars.Vertical
        Else
            TextBoxDeclina.ScrollBars = RichTextBoxScrollBars.None
        End If
    End Sub

    ''' <summary>
    ''' The log is cleared so that one-line and column layouts do not mix.
    ''' </summary>
    Private Sub OperazioniInColonnaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OperazioniInColonnaToolStripMenuItem.Click
        OperazioniInColonna = Not OperazioniInColonna
        OperazioniInColonnaToolStripMenuItem.Checked = OperazioniInColonna
        TextBoxDeclina.Text = ""
    End Sub

    ''' <summary>
    ''' Removes only the selected part of the log, or all of it when nothing is selected.
    ''' </summary>
    Private Sub ButtonEliminaTesto_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEliminaTesto.Click
        If TextBoxDeclina.SelectedText.Length > 0 Then
            TextBoxDeclina.Text = TextBoxDeclina.Text.Remove(TextBoxDeclina.SelectionStart, TextBoxDeclina.SelectionLength)
        Else
            TextBoxDeclina.Text = ""
        End If
    End Sub

    Private Sub MostraRisultatoFormattatoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MostraRisultatoFormattatoToolStripMenuItem.Click
        MostraRisultatoFormattato = Not MostraRisultatoFormattato
        MostraRisultatoFormattatoToolStripMenuItem.Checked = MostraRisultatoFormattato
        LabelRisultatoFormattato.Visible = MostraRisultatoFormattato
    End Sub

    ''' <summary>
    ''' Takes effect at the next '=' only; results already shown are not recalculated.
    ''' </summary>
    Private Sub LimitaA3DecimaliToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LimitaA3DecimaliToolStripMenuItem.Click
        LimitaA3Decimali = Not LimitaA3Decimali
        LimitaA3DecimaliToolStripMenuItem.Checked = LimitaA3Decimali
    End Sub

    Private Sub LeggiCifreToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LeggiCifreToolStripMenuItem.Click
        LeggiCifre = Not LeggiCifre
        LeggiCifreToolStripMenuItem.Checked = LeggiCifre
    End Sub

    Private Sub LeggiNumeriToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LeggiNumeriToolStripMenuItem.Click
        LeggiNumeri = Not LeggiNumeri
        LeggiNumeriToolStripMenuItem.Checked = LeggiNumeri
    End Sub

    ''' <summary>
    ''' Copies as RTF so the fonts and underlining of the column layout are kept: the selection if
    ''' there is one, otherwise the whole log.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim ClipMe As String
        ' Copia testo operazioni in clipboard.
        If TextBoxDeclina.SelectionLength > 0 Then
            ClipMe = TextBoxDeclina.SelectedRtf
            Clipboard.SetText(ClipMe, TextDataFormat.Rtf)
        Else
            ClipMe = TextBoxDeclina.Rtf
            Clipboard.SetText(ClipMe, TextDataFormat.Rtf)
        End If
    End Sub
End Class
