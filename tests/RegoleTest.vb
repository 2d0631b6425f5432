''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
Public Class RegoleTest

    ''' <summary>
    ''' Subtraction groups left to right (10-3-2 = 5). Adjacent brackets multiply. "²" binds tighter
    ''' than unary minus (-3² = -9). Roots nest (√√16 = 2).
    ''' </summary>
    <Theory>
    <InlineData("10-3-2", "5")>
    <InlineData("(2)(3)(4)", "24")>
    <InlineData("2(3+4)", "14")>
    <InlineData("--3", "3")>
    <InlineData("-3²", "-9")>
    <InlineData("(2+3)²", "25")>
    <InlineData("√(9+7)", "4")>
    <InlineData("√√16", "2")>
    <InlineData("3,25*2", "6,5")>
    Sub Analizzatore(ByVal espressione As String, ByVal atteso As String)
        Using f As FrmCalcolatrice = Apri()
            Assert.Equal(atteso, Calcola(f, espressione))
        End Using
    End Sub

    <Theory>
    <InlineData("(2+3", "Parentesi non chiusa")>
    <InlineData("3)", "Errore")>
    <InlineData("1/0", "Errore")>
    <InlineData("*3", "Espressione non valida")>
    Sub Errori(ByVal espressione As String, ByVal atteso As String)
        ' Each error text appears in both the result label and the formatted label.
        Using f As FrmCalcolatrice = Apri()
            Assert.Equal(atteso, Calcola(f, espressione))
            Assert.Equal(atteso, C(f, "LabelRisultatoFormattato").Text)
        End Using
    End Sub

    <Fact>
    Sub MenoAccantoAlleCifre()
        Using f As FrmCalcolatrice = Apri()
            Assert.Equal("-1234,5", Calcola(f, "0-1234,5"))
            ' The minus stays next to the digits while the thousands are grouped.
            Assert.Equal("-1 234,5", C(f, "LabelRisultatoFormattato").Text)
        End Using
    End Sub

    <Fact>
    Sub DopoUnRisultato()
        Using f As FrmCalcolatrice = Apri()
            ' ")" is ignored, "²" goes on from the result, "√" starts anew.
            Digita(f, "3=")
            ' After "3=", ")" is dropped and "²" squares the 3, so "=" gives 9.
            Premi(f, "btnParentesiChiusa", "ButtonQuadrato")
            Digita(f, "=")
            Assert.Equal("9", C(f, "LabelRisultato").Text)
            Premi(f, "btnRadiceQuadrata")
            Assert.Equal("√", C(f, "txtEspressione").Text)

            ' A click in the expression reopens it.
            Digita(f, "4=")
            Evento(C(f, "txtEspressione"), "OnClick", EventArgs.Empty)
            Digita(f, "1=")
            ' After the click, "1" is appended to "√4", so the expression reads √41 instead of
            ' starting anew.
            Assert.Equal("√41=", C(f, "txtEspressione").Text)
        End Using
    End Sub

    <Fact>
    Sub DopoUnErrore()
        Using f As FrmCalcolatrice = Apri()
            Calcola(f, "3)")
            ' With no result to go on from, "X", "÷" and "²" are ignored, and "-" starts anew.
            Premi(f, "btnPer", "btnDiviso", "ButtonQuadrato")
            Assert.Equal("3)=", C(f, "txtEspressione").Text)
            Digita(f, "-2=")
            Assert.Equal("-2", C(f, "LabelRisultato").Text)
        End Using
    End Sub

    <Fact>
    Sub BackspaceInfinity()
        Using f As FrmCalcolatrice = Apri()
            Dim testo As TextBox = CType(C(f, "txtEspressione"), TextBox)
            ' "Infinity" goes as a whole with a single backspace: "2+Infinity" becomes "2+".
            testo.Text = "2+Infinity"
            testo.SelectionStart = testo.TextLength
            Digita(f, ControlChars.Back)
            Assert.Equal("2+", testo.Text)
            ' With the caret at the start nothing is removed.
            testo.SelectionStart = 0
            Premi(f, "btnBackspace")
            Assert.Equal("2+", testo.Text)
        End Using
    End Sub

    <Fact>
    Sub OperazioneInColonna()
        Using f As FrmCalcolatrice = Apri()
            Menu(f, "OperazioniInColonnaToolStripMenuItem")
            Calcola(f, "12,5+3")
            ' Operands and result are padded into columns, with the operator at the end of the
            ' first line.
            Assert.Equal({" 12,5  +", "  3   ", " 15,5 "}, Registro(f).Take(3))
            Dim declina As RichTextBox = CType(C(f, "TextBoxDeclina"), RichTextBox)
            declina.Select(declina.Find("3   "), 1)
            ' The last operand's line is underlined, and the result's line is not.
            Assert.True(declina.SelectionFont.Underline)
            declina.Select(declina.Find("15,5"), 1)
            Assert.False(declina.SelectionFont.Underline)
        End Using
    End Sub

    ''' <summary>
    ''' The angle follows the quadrant of the point, within -π to π, and 0+0i gives 0.
    ''' </summary>
    <Theory>
    <InlineData(1, 1, Math.PI / 4)>
    <InlineData(-1, 1, 3 * Math.PI / 4)>
    <InlineData(-1, -1, -3 * Math.PI / 4)>
    <InlineData(1, -1, -Math.PI / 4)>
    <InlineData(0, 0, 0)>
    Sub AmpiezzaNeiQuadranti(ByVal reale As Double, ByVal immaginaria As Double, ByVal attesa As Double)
        Dim n As New MioNumero(reale)
        n.ival = immaginaria
        n.findamp()
        Assert.Equal(attesa, n.amplitude, 12)
    End Sub

    ''' <summary>
    ''' A number read with no valid polar form is rebuilt from its rectangular one; on the axes the
    ''' modulus loses its sign and the angle is exact.
    ''' </summary>
    <Theory>
    <InlineData("0*-2*x*x", 2, -Math.PI / 2)>
    <InlineData("-3*0*x*x", 3, Math.PI)>
    Sub AdattaSugliAssi(ByVal testo As String, ByVal modulo As Double, ByVal ampiezza As Double)
        Dim letto As New MioNumero()
        letto.fr(testo)
        ' Multiplying by 1 rebuilds the polar form from 0-2i (modulus 2, angle -π/2) and from -3
        ' (modulus 3, angle π).
        Dim n As MioNumero = letto * New MioNumero(1)
        Assert.Equal(modulo, n.modulus)
        Assert.Equal(ampiezza, n.amplitude)
    End Sub

    <Fact>
    Sub ModuloDiNonReali()
        ' Mod with a non-real operand gives NaN as the real part.
        Dim n As MioNumero = (New MioNumero(1) + MioNumero.i()) Mod New MioNumero(2)
        Assert.True(Double.IsNaN(n.rval))
    End Sub

End Class
