''' <summary>
''' One test for each job of the calculator, through the window as the program builds it.
''' </summary>
Public Class LavoriTest

    <Fact>
    Sub Avvio()
        ' Main runs My.Application, whose OnCreateMainForm names the main window.
        Dim tipo As Type = GetType(FrmCalcolatrice).Assembly.GetType("Calcolatrice.My.MyApplication")
        Dim applicazione As Object = Activator.CreateInstance(tipo, True)
        tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(applicazione, Nothing)
        Using f As Form = CType(tipo.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(applicazione), Form)
            Assert.IsType(Of FrmCalcolatrice)(f)
            f.Show()
            ' WinFormResizer1 fits the window, laid out for a 1920 x 1080 screen, to this one.
            Dim schermo As Drawing.Rectangle = Screen.PrimaryScreen.Bounds
            Assert.InRange(f.ClientSize.Width, 554 * schermo.Width \ 1920 - 1, 554 * schermo.Width \ 1920 + 1)
            Assert.InRange(f.ClientSize.Height, 503 * schermo.Height \ 1080 - 1, 503 * schermo.Height \ 1080 + 1)
            ' calculator_Load ran: the expression has the focus.
            Assert.Same(C(f, "txtEspressione"), f.ActiveControl)
        End Using
    End Sub

End Class
