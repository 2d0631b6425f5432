' The windows of these tests share one display, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Steps the tests share: the main window made and shown as the program makes it, its controls
''' found by Name, buttons pressed with PerformClick and keys typed through the KeyPress path.
''' </summary>
Module Banco

    Function Apri() As FrmCalcolatrice
        ' The program is Italian: results are written with the decimal comma.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Dim f As New FrmCalcolatrice()
        f.Show()
        Return f
    End Function

    Function C(ByVal f As Form, ByVal nome As String) As Control
        Return f.Controls.Find(nome, True)(0)
    End Function

    Sub Premi(ByVal f As Form, ByVal ParamArray nomi() As String)
        For Each nome As String In nomi
            CType(C(f, nome), Button).PerformClick()
        Next
    End Sub

    Sub Menu(ByVal f As Form, ByVal nome As String)
        Dim impostazioni As ToolStripMenuItem = CType(CType(C(f, "MenuStrip1"), MenuStrip).Items(0), ToolStripMenuItem)
        impostazioni.DropDownItems(nome).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs a control's protected On... method, as Windows Forms does when the event arrives.
    ''' </summary>
    Sub Evento(ByVal oggetto As Control, ByVal metodo As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oggetto, {e})
    End Sub

    Sub Digita(ByVal f As Form, ByVal tasti As String)
        For Each tasto As Char In tasti
            Evento(C(f, "txtEspressione"), "OnKeyPress", New KeyPressEventArgs(tasto))
        Next
    End Sub

    ''' <summary>
    ''' Enter reaches the form as a dialog key, which presses its AcceptButton.
    ''' </summary>
    Sub Invio(ByVal f As Form)
        GetType(Control).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Keys.Enter})
    End Sub

    Function Calcola(ByVal f As Form, ByVal espressione As String) As String
        C(f, "txtEspressione").Text = espressione
        Premi(f, "btnUguale")
        Return C(f, "LabelRisultato").Text
    End Function

    Function Registro(ByVal f As Form) As String()
        Return CType(C(f, "TextBoxDeclina"), RichTextBox).Lines
    End Function

End Module
