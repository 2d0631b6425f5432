''' <summary>
''' One test for each job of the calculator, through the window as the program builds it.
''' </summary>
Public Class LavoriTest

    ''' <summary>
    ''' Builds the main window the way the application framework does, by reflection on its
    ''' non-public OnCreateMainForm and MainForm, so no message loop is started.
    ''' </summary>
    <Fact>
    Sub Avvio()
        ' Main runs My.Application, whose OnCreateMainForm names the main window.
        Dim tipo As Type = GetType(FrmCalcolatrice).Assembly.GetType("Calcolatrice.My.MyApplication")
        ' The True argument lets Activator call a non-public constructor.
        Dim applicazione As Object = Activator.CreateInstance(tipo, True)
        tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(applicazione, Nothing)
        Using f As Form = CType(tipo.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(applicazione), Form)
            Assert.IsType(Of FrmCalcolatrice)(f)
            f.Show()
            ' WinFormResizer1 fits the window, laid out for a 1920 x 1080 screen, to this one.
            Dim schermo As Drawing.Rectangle = Screen.PrimaryScreen.Bounds
            ' On a 1920-wide screen the factor is 1 and the width stays 554. On a 1280-wide one it
            ' is 554*1280\1920 = 369. The ±1 covers the rounding in the form's Scale.
            Assert.InRange(f.ClientSize.Width, 554 * schermo.Width \ 1920 - 1, 554 * schermo.Width \ 1920 + 1)
            ' Same check for the height: on a 720-high screen 503*720\1080 = 335.
            Assert.InRange(f.ClientSize.Height, 503 * schermo.Height \ 1080 - 1, 503 * schermo.Height \ 1080 + 1)
            ' calculator_Load ran: the expression has the focus.
            Assert.Same(C(f, "txtEspressione"), f.ActiveControl)
        End Using
    End Sub

    <Fact>
    Sub InserisciEspressione()
        Using f As FrmCalcolatrice = Apri()
            ' btnTreZeri appends "000", turning 1 into 1000, and btnVirgola adds the comma.
            ' ButtonQuadrato writes "²", btnRadiceQuadrata "√", btnPer "*" and btnDiviso "/", as
            ' the expected text shows.
            Premi(f, "btn1", "btnTreZeri", "btnVirgola", "btn5", "btnPiu", "btnParentesiAperta", "btn2", "btnParentesiChiusa",
                  "ButtonQuadrato", "btnMeno", "btnRadiceQuadrata", "btn9", "btnPer", "btn4", "btnDiviso", "btn3")
            ' Typed keys go on after the button text, so the final 3 and the typed 0 join into 30.
            Digita(f, "0+1-2*3/4,5")
            Assert.Equal("1000,5+(2)²-√9*4/30+1-2*3/4,5", C(f, "txtEspressione").Text)

            ' A letter is refused: the handler sets Handled, so the TextBox would not insert it
            ' and the text stays as it was.
            Dim lettera As New KeyPressEventArgs("a"c)
            Evento(C(f, "txtEspressione"), "OnKeyPress", lettera)
            Assert.True(lettera.Handled)
            Assert.Equal("1000,5+(2)²-√9*4/30+1-2*3/4,5", C(f, "txtEspressione").Text)
        End Using
    End Sub

    <Fact>
    Sub Valuta()
        Using f As FrmCalcolatrice = Apri()
            ' 1234000+189*3 = 1234000+567 = 1234567. The formatted label groups the thousands with
            ' spaces.
            Digita(f, "1234000+189*3")
            Invio(f)
            Assert.Equal("1234567", C(f, "LabelRisultato").Text)
            Assert.Equal("1 234 567", C(f, "LabelRisultatoFormattato").Text)
        End Using
    End Sub

    <Fact>
    Sub ContinuaDalRisultato()
        Using f As FrmCalcolatrice = Apri()
            Digita(f, "7*6")
            Invio(f)
            Assert.Equal("42", C(f, "LabelRisultato").Text)
            ' After evaluating, the focus returns to the expression, so typing can go straight on.
            Assert.Same(C(f, "txtEspressione"), f.ActiveControl)
            ' An operator after a result goes on from it, and the typed "=" evaluates without
            ' Enter: 42+8 = 50.
            Digita(f, "+8=")
            Assert.Equal("42+8=", C(f, "txtEspressione").Text)
            Assert.Equal("50", C(f, "LabelRisultato").Text)
            ' A digit after a result starts a new expression instead of being appended to "42+8=".
            Digita(f, "5")
            Assert.Equal("5", C(f, "txtEspressione").Text)
        End Using
    End Sub

    <Fact>
    Sub Modifica()
        Using f As FrmCalcolatrice = Apri()
            Digita(f, "123")
            ' The caret sits between 2 and 3, so backspace removes the 2: 123 becomes 13.
            CType(C(f, "txtEspressione"), TextBox).SelectionStart = 2
            Premi(f, "btnBackspace")
            Assert.Equal("13", C(f, "txtEspressione").Text)
            Premi(f, "btnCancella")
            Assert.Equal("", C(f, "txtEspressione").Text)
        End Using
    End Sub

    <Fact>
    Sub RegistroOperazioni()
        Using f As FrmCalcolatrice = Apri()
            ' 12+3*4 follows precedence: the log shows 3 x 4 = 12 first, then a blank line, then
            ' 12 + 12 = 24.
            Calcola(f, "12+3*4")
            Assert.Equal({"3 x 4 = 12", "", "12 + 12 = 24"}, Registro(f).Take(3))

            ' Kept, the log survives a new expression and shows its scroll bar.
            Menu(f, "MantieniTestoOperazioniToolStripMenuItem")
            Calcola(f, "5-1")
            Assert.Equal("5 - 1 = 4", Registro(f)(4))
            Assert.Equal(RichTextBoxScrollBars.Vertical, CType(C(f, "TextBoxDeclina"), RichTextBox).ScrollBars)

            ' ButtonEliminaTesto deletes the selection, and with none the whole log.
            CType(C(f, "TextBoxDeclina"), RichTextBox).Select(0, 4)
            ' Characters 0 to 3, "3 x ", are selected, so deleting them leaves "4 = 12" on the
            ' first line.
            Premi(f, "ButtonEliminaTesto")
            Assert.Equal("4 = 12", Registro(f)(0))
            Premi(f, "ButtonEliminaTesto")
            Assert.Equal("", C(f, "TextBoxDeclina").Text)
        End Using
    End Sub

    <Fact>
    Sub Copia()
        Using f As FrmCalcolatrice = Apri()
            Calcola(f, "12,5+3")
            ' Button1 copies the result as plain text. Button2 copies the log as RTF.
            Premi(f, "Button1")
            Assert.Equal("15,5", Clipboard.GetText())
            Premi(f, "Button2")
            Dim rtf As String = Clipboard.GetText(TextDataFormat.Rtf)
            Assert.StartsWith("{\rtf", rtf)
            Assert.Contains("12,5 + 3 = 15,5", rtf)
        End Using
    End Sub

    <Fact>
    Sub Impostazioni()
        Using f As FrmCalcolatrice = Apri()
            Assert.Equal("0,667", Calcola(f, "2/3"))
            ' By default 2/3 shows as 0,667, rounded to three decimals. This menu item turns the
            ' limit off.
            Menu(f, "LimitaA3DecimaliToolStripMenuItem")
            Assert.StartsWith("0,666666666", Calcola(f, "2/3"))

            Assert.True(C(f, "LabelRisultatoFormattato").Visible)
            Menu(f, "MostraRisultatoFormattatoToolStripMenuItem")
            Assert.False(C(f, "LabelRisultatoFormattato").Visible)
        End Using
    End Sub

    <Fact>
    Sub Voce()
        Dim uscita As New StringWriter()
        Dim standard As TextWriter = Console.Out
        ' Speak writes each spoken text as a line on standard output, so capturing Console.Out
        ' records what would be spoken.
        Console.SetOut(uscita)
        Try
            Using f As FrmCalcolatrice = Apri()
                Menu(f, "LeggiCifreToolStripMenuItem")
                Menu(f, "LeggiNumeriToolStripMenuItem")
                Digita(f, "1+2=")
            End Using
        Finally
            ' Restored in Finally, so that a failure here still leaves later tests writing to the
            ' real output.
            Console.SetOut(standard)
        End Try
        ' Each key is spoken, the number before an operator, and the result at "=".
        Assert.Equal({"uno", "1", "più", "2", "2", "uguale 3"}, uscita.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    <Fact>
    Sub NumeriComplessi()
        ' Invariant culture makes ToString use the dot, as the expected strings do, in place of
        ' the it-IT that Apri sets.
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Dim i As MioNumero = MioNumero.i()
        Dim a As MioNumero = New MioNumero(1) + New MioNumero(2) * i
        Dim b As MioNumero = New MioNumero(1) + i
        ' (1+2i)/(1+i) = (1+2i)(1-i)/2 = (3+i)/2 = 1.5+0.5i.
        Assert.Equal("1.5+0.5i", (a / b).ToString())
        Assert.Equal("1-2i", (New MioNumero(1) - New MioNumero(2) * i).ToString())
        Assert.Equal("-1-2i", (-a).ToString())
        ' (1+i)² = 2i. The parts are compared to 12 decimal places to allow for rounding in the
        ' power.
        Dim quadrato As MioNumero = b ^ New MioNumero(2)
        Assert.Equal(0.0, quadrato.rval, 12)
        Assert.Equal(2.0, quadrato.ival, 12)
        Assert.Equal("1", (New MioNumero(7) Mod New MioNumero(3)).ToString())
        ' a has imaginary part 2, so it is not real.
        Assert.False(a.real())

        Dim letto As New MioNumero()
        ' The number is written with fw and read back with fr, and both its text and its amplitude
        ' must survive the round trip.
        letto.fr(a.fw())
        Assert.Equal(a.ToString(), letto.ToString())
        Assert.Equal(a.amplitude, letto.amplitude)

        Dim riuscito As Boolean
        Dim numeratore, denominatore As Long
        MioNumero.findfract(0.75, riuscito, numeratore, denominatore)
        Assert.Equal({3L, 4L}, {numeratore, denominatore})

        ' 2(cos π + i sin π) = -2. The residue of sin π, about 1.2e-16, does not show in the text.
        Assert.Equal("-2", New MioNumero(2).polarise(New MioNumero(Math.PI)).ToString())
    End Sub

End Class
