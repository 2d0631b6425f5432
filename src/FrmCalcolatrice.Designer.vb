<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCalcolatrice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCalcolatrice))
        Me.btnUguale = New System.Windows.Forms.Button()
        Me.txtEspressione = New System.Windows.Forms.TextBox()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnPiu = New System.Windows.Forms.Button()
        Me.btnMeno = New System.Windows.Forms.Button()
        Me.btnPer = New System.Windows.Forms.Button()
        Me.btnDiviso = New System.Windows.Forms.Button()
        Me.btnParentesiAperta = New System.Windows.Forms.Button()
        Me.btnParentesiChiusa = New System.Windows.Forms.Button()
        Me.btnVirgola = New System.Windows.Forms.Button()
        Me.btnCancella = New System.Windows.Forms.Button()
        Me.btnBackspace = New System.Windows.Forms.Button()
        Me.btnTreZeri = New System.Windows.Forms.Button()
        Me.LabelRisultato = New System.Windows.Forms.Label()
        Me.btnRadiceQuadrata = New System.Windows.Forms.Button()
        Me.ButtonQuadrato = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MantieniTestoOperazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperazioniInColonnaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostraRisultatoFormattatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimitaA3DecimaliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.LeggiCifreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeggiNumeriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonEliminaTesto = New System.Windows.Forms.Button()
        Me.LabelRisultatoFormattato = New System.Windows.Forms.Label()
        Me.TextBoxDeclina = New System.Windows.Forms.RichTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.WinFormResizer1 = New FengariSystem.Windows.Forms.WinFormResizer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnUguale
        '
        Me.btnUguale.BackColor = System.Drawing.Color.Wheat
        Me.btnUguale.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btnUguale.ForeColor = System.Drawing.Color.Black
        Me.btnUguale.Location = New System.Drawing.Point(489, 337)
        Me.btnUguale.Name = "btnUguale"
        Me.btnUguale.Size = New System.Drawing.Size(53, 48)
        Me.btnUguale.TabIndex = 0
        Me.btnUguale.TabStop = False
        Me.btnUguale.Tag = ""
        Me.btnUguale.Text = "="
        Me.btnUguale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUguale.UseVisualStyleBackColor = False
        '
        'txtEspressione
        '
        Me.txtEspressione.BackColor = System.Drawing.Color.White
        Me.txtEspressione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEspressione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEspressione.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEspressione.Location = New System.Drawing.Point(6, 36)
        Me.txtEspressione.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.txtEspressione.Multiline = True
        Me.txtEspressione.Name = "txtEspressione"
        Me.txtEspressione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEspressione.Size = New System.Drawing.Size(548, 38)
        Me.txtEspressione.TabIndex = 0
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn1.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn1.ForeColor = System.Drawing.Color.Black
        Me.btn1.Location = New System.Drawing.Point(312, 285)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(53, 48)
        Me.btn1.TabIndex = 0
        Me.btn1.TabStop = False
        Me.btn1.Tag = "1"
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn2.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn2.ForeColor = System.Drawing.Color.Black
        Me.btn2.Location = New System.Drawing.Point(371, 285)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(53, 48)
        Me.btn2.TabIndex = 0
        Me.btn2.TabStop = False
        Me.btn2.Tag = "2"
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn3.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn3.ForeColor = System.Drawing.Color.Black
        Me.btn3.Location = New System.Drawing.Point(430, 285)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(53, 48)
        Me.btn3.TabIndex = 0
        Me.btn3.TabStop = False
        Me.btn3.Tag = "3"
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn4.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn4.ForeColor = System.Drawing.Color.Black
        Me.btn4.Location = New System.Drawing.Point(312, 233)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(53, 48)
        Me.btn4.TabIndex = 0
        Me.btn4.TabStop = False
        Me.btn4.Tag = "4"
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn5.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn5.ForeColor = System.Drawing.Color.Black
        Me.btn5.Location = New System.Drawing.Point(371, 233)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(53, 48)
        Me.btn5.TabIndex = 0
        Me.btn5.TabStop = False
        Me.btn5.Tag = "5"
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn6.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn6.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn6.ForeColor = System.Drawing.Color.Black
        Me.btn6.Location = New System.Drawing.Point(430, 233)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(53, 48)
        Me.btn6.TabIndex = 0
        Me.btn6.TabStop = False
        Me.btn6.Tag = "6"
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn7.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn7.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn7.ForeColor = System.Drawing.Color.Black
        Me.btn7.Location = New System.Drawing.Point(312, 181)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(53, 48)
        Me.btn7.TabIndex = 0
        Me.btn7.TabStop = False
        Me.btn7.Tag = "7"
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn8.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn8.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn8.ForeColor = System.Drawing.Color.Black
        Me.btn8.Location = New System.Drawing.Point(371, 181)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(53, 48)
        Me.btn8.TabIndex = 0
        Me.btn8.TabStop = False
        Me.btn8.Tag = "8"
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn9.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn9.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn9.ForeColor = System.Drawing.Color.Black
        Me.btn9.Location = New System.Drawing.Point(430, 181)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(53, 48)
        Me.btn9.TabIndex = 0
        Me.btn9.TabStop = False
        Me.btn9.Tag = "9"
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn0.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btn0.ForeColor = System.Drawing.Color.Black
        Me.btn0.Location = New System.Drawing.Point(371, 337)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(53, 48)
        Me.btn0.TabIndex = 0
        Me.btn0.TabStop = False
        Me.btn0.Tag = "0"
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btnPiu
        '
        Me.btnPiu.BackColor = System.Drawing.Color.Wheat
        Me.btnPiu.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btnPiu.ForeColor = System.Drawing.Color.Black
        Me.btnPiu.Location = New System.Drawing.Point(489, 129)
        Me.btnPiu.Name = "btnPiu"
        Me.btnPiu.Size = New System.Drawing.Size(53, 48)
        Me.btnPiu.TabIndex = 0
        Me.btnPiu.TabStop = False
        Me.btnPiu.Tag = "+"
        Me.btnPiu.Text = "+"
        Me.btnPiu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPiu.UseVisualStyleBackColor = False
        '
        'btnMeno
        '
        Me.btnMeno.BackColor = System.Drawing.Color.Wheat
        Me.btnMeno.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.btnMeno.ForeColor = System.Drawing.Color.Black
        Me.btnMeno.Location = New System.Drawing.Point(489, 181)
        Me.btnMeno.Name = "btnMeno"
        Me.btnMeno.Size = New System.Drawing.Size(53, 48)
        Me.btnMeno.TabIndex = 0
        Me.btnMeno.TabStop = False
        Me.btnMeno.Tag = "-"
        Me.btnMeno.Text = "__"
        Me.btnMeno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMeno.UseVisualStyleBackColor = False
        '
        'btnPer
        '
        Me.btnPer.BackColor = System.Drawing.Color.Wheat
        Me.btnPer.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPer.ForeColor = System.Drawing.Color.Black
        Me.btnPer.Location = New System.Drawing.Point(489, 233)
        Me.btnPer.Name = "btnPer"
        Me.btnPer.Size = New System.Drawing.Size(53, 48)
        Me.btnPer.TabIndex = 0
        Me.btnPer.TabStop = False
        Me.btnPer.Tag = "*"
        Me.btnPer.Text = "X"
        Me.btnPer.UseVisualStyleBackColor = False
        '
        'btnDiviso
        '
        Me.btnDiviso.BackColor = System.Drawing.Color.Wheat
        Me.btnDiviso.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btnDiviso.ForeColor = System.Drawing.Color.Black
        Me.btnDiviso.Location = New System.Drawing.Point(489, 285)
        Me.btnDiviso.Name = "btnDiviso"
        Me.btnDiviso.Size = New System.Drawing.Size(53, 48)
        Me.btnDiviso.TabIndex = 0
        Me.btnDiviso.TabStop = False
        Me.btnDiviso.Tag = "/"
        Me.btnDiviso.Text = "÷"
        Me.btnDiviso.UseVisualStyleBackColor = False
        '
        'btnParentesiAperta
        '
        Me.btnParentesiAperta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnParentesiAperta.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParentesiAperta.ForeColor = System.Drawing.Color.Black
        Me.btnParentesiAperta.Location = New System.Drawing.Point(312, 389)
        Me.btnParentesiAperta.Name = "btnParentesiAperta"
        Me.btnParentesiAperta.Size = New System.Drawing.Size(53, 48)
        Me.btnParentesiAperta.TabIndex = 0
        Me.btnParentesiAperta.TabStop = False
        Me.btnParentesiAperta.Tag = "("
        Me.btnParentesiAperta.Text = "("
        Me.btnParentesiAperta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnParentesiAperta.UseVisualStyleBackColor = False
        '
        'btnParentesiChiusa
        '
        Me.btnParentesiChiusa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnParentesiChiusa.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParentesiChiusa.ForeColor = System.Drawing.Color.Black
        Me.btnParentesiChiusa.Location = New System.Drawing.Point(371, 389)
        Me.btnParentesiChiusa.Name = "btnParentesiChiusa"
        Me.btnParentesiChiusa.Size = New System.Drawing.Size(53, 48)
        Me.btnParentesiChiusa.TabIndex = 0
        Me.btnParentesiChiusa.TabStop = False
        Me.btnParentesiChiusa.Tag = ")"
        Me.btnParentesiChiusa.Text = ")"
        Me.btnParentesiChiusa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnParentesiChiusa.UseVisualStyleBackColor = False
        '
        'btnVirgola
        '
        Me.btnVirgola.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnVirgola.Font = New System.Drawing.Font("Verdana", 24.0!)
        Me.btnVirgola.ForeColor = System.Drawing.Color.Black
        Me.btnVirgola.Location = New System.Drawing.Point(430, 337)
        Me.btnVirgola.Name = "btnVirgola"
        Me.btnVirgola.Size = New System.Drawing.Size(53, 48)
        Me.btnVirgola.TabIndex = 0
        Me.btnVirgola.TabStop = False
        Me.btnVirgola.Tag = ","
        Me.btnVirgola.Text = ","
        Me.btnVirgola.UseVisualStyleBackColor = False
        '
        'btnCancella
        '
        Me.btnCancella.BackColor = System.Drawing.Color.Orange
        Me.btnCancella.Font = New System.Drawing.Font("Wingdings", 27.75!, System.Drawing.FontStyle.Bold)
        Me.btnCancella.ForeColor = System.Drawing.Color.Black
        Me.btnCancella.Location = New System.Drawing.Point(312, 130)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(53, 48)
        Me.btnCancella.TabIndex = 0
        Me.btnCancella.TabStop = False
        Me.btnCancella.Text = ChrW(&HF0FD)
        Me.btnCancella.UseVisualStyleBackColor = False
        '
        'btnBackspace
        '
        Me.btnBackspace.BackColor = System.Drawing.Color.Orange
        Me.btnBackspace.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBackspace.Font = New System.Drawing.Font("Wingdings", 24.0!)
        Me.btnBackspace.ForeColor = System.Drawing.Color.Black
        Me.btnBackspace.Location = New System.Drawing.Point(371, 130)
        Me.btnBackspace.Name = "btnBackspace"
        Me.btnBackspace.Size = New System.Drawing.Size(53, 48)
        Me.btnBackspace.TabIndex = 0
        Me.btnBackspace.TabStop = False
        Me.btnBackspace.Text = ChrW(&HF0DB)
        Me.btnBackspace.UseVisualStyleBackColor = False
        '
        'btnTreZeri
        '
        Me.btnTreZeri.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnTreZeri.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTreZeri.ForeColor = System.Drawing.Color.Black
        Me.btnTreZeri.Location = New System.Drawing.Point(312, 337)
        Me.btnTreZeri.Name = "btnTreZeri"
        Me.btnTreZeri.Size = New System.Drawing.Size(53, 48)
        Me.btnTreZeri.TabIndex = 26
        Me.btnTreZeri.TabStop = False
        Me.btnTreZeri.Tag = "000"
        Me.btnTreZeri.Text = "000"
        Me.btnTreZeri.UseVisualStyleBackColor = False
        '
        'LabelRisultato
        '
        Me.LabelRisultato.BackColor = System.Drawing.Color.White
        Me.LabelRisultato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRisultato.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.LabelRisultato.Location = New System.Drawing.Point(6, 77)
        Me.LabelRisultato.Name = "LabelRisultato"
        Me.LabelRisultato.Size = New System.Drawing.Size(475, 38)
        Me.LabelRisultato.TabIndex = 32
        Me.LabelRisultato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRadiceQuadrata
        '
        Me.btnRadiceQuadrata.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRadiceQuadrata.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnRadiceQuadrata.Font = New System.Drawing.Font("Verdana", 26.25!, System.Drawing.FontStyle.Bold)
        Me.btnRadiceQuadrata.ForeColor = System.Drawing.Color.Black
        Me.btnRadiceQuadrata.Location = New System.Drawing.Point(489, 389)
        Me.btnRadiceQuadrata.Name = "btnRadiceQuadrata"
        Me.btnRadiceQuadrata.Size = New System.Drawing.Size(53, 48)
        Me.btnRadiceQuadrata.TabIndex = 33
        Me.btnRadiceQuadrata.TabStop = False
        Me.btnRadiceQuadrata.Tag = "√"
        Me.btnRadiceQuadrata.Text = "√"
        Me.btnRadiceQuadrata.UseVisualStyleBackColor = False
        '
        'ButtonQuadrato
        '
        Me.ButtonQuadrato.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonQuadrato.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQuadrato.Location = New System.Drawing.Point(430, 389)
        Me.ButtonQuadrato.Name = "ButtonQuadrato"
        Me.ButtonQuadrato.Size = New System.Drawing.Size(53, 48)
        Me.ButtonQuadrato.TabIndex = 34
        Me.ButtonQuadrato.TabStop = False
        Me.ButtonQuadrato.Tag = "²"
        Me.ButtonQuadrato.Text = "n²"
        Me.ButtonQuadrato.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Wingdings 2", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(502, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 38)
        Me.Button1.TabIndex = 37
        Me.Button1.TabStop = False
        Me.Button1.Tag = ""
        Me.Button1.Text = ChrW(&HF031)
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpostazioniToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(554, 24)
        Me.MenuStrip1.TabIndex = 38
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MantieniTestoOperazioniToolStripMenuItem, Me.OperazioniInColonnaToolStripMenuItem, Me.MostraRisultatoFormattatoToolStripMenuItem, Me.LimitaA3DecimaliToolStripMenuItem, Me.ToolStripSeparator1, Me.LeggiCifreToolStripMenuItem, Me.LeggiNumeriToolStripMenuItem})
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.ImpostazioniToolStripMenuItem.Text = "Impostazioni"
        '
        'MantieniTestoOperazioniToolStripMenuItem
        '
        Me.MantieniTestoOperazioniToolStripMenuItem.Name = "MantieniTestoOperazioniToolStripMenuItem"
        Me.MantieniTestoOperazioniToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.MantieniTestoOperazioniToolStripMenuItem.Text = "Mantieni testo operazioni"
        '
        'OperazioniInColonnaToolStripMenuItem
        '
        Me.OperazioniInColonnaToolStripMenuItem.Name = "OperazioniInColonnaToolStripMenuItem"
        Me.OperazioniInColonnaToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.OperazioniInColonnaToolStripMenuItem.Text = "Operazioni in colonna"
        '
        'MostraRisultatoFormattatoToolStripMenuItem
        '
        Me.MostraRisultatoFormattatoToolStripMenuItem.Checked = True
        Me.MostraRisultatoFormattatoToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MostraRisultatoFormattatoToolStripMenuItem.Name = "MostraRisultatoFormattatoToolStripMenuItem"
        Me.MostraRisultatoFormattatoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.MostraRisultatoFormattatoToolStripMenuItem.Text = "Mostra risultato formattato"
        '
        'LimitaA3DecimaliToolStripMenuItem
        '
        Me.LimitaA3DecimaliToolStripMenuItem.Checked = True
        Me.LimitaA3DecimaliToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LimitaA3DecimaliToolStripMenuItem.Name = "LimitaA3DecimaliToolStripMenuItem"
        Me.LimitaA3DecimaliToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.LimitaA3DecimaliToolStripMenuItem.Text = "Limita a 3 decimali"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(214, 6)
        '
        'LeggiCifreToolStripMenuItem
        '
        Me.LeggiCifreToolStripMenuItem.Name = "LeggiCifreToolStripMenuItem"
        Me.LeggiCifreToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.LeggiCifreToolStripMenuItem.Text = "Leggi cifre"
        '
        'LeggiNumeriToolStripMenuItem
        '
        Me.LeggiNumeriToolStripMenuItem.Name = "LeggiNumeriToolStripMenuItem"
        Me.LeggiNumeriToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.LeggiNumeriToolStripMenuItem.Text = "Leggi numeri"
        '
        'ButtonEliminaTesto
        '
        Me.ButtonEliminaTesto.BackColor = System.Drawing.Color.Moccasin
        Me.ButtonEliminaTesto.Font = New System.Drawing.Font("Wingdings 2", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButtonEliminaTesto.ForeColor = System.Drawing.Color.Black
        Me.ButtonEliminaTesto.Location = New System.Drawing.Point(12, 446)
        Me.ButtonEliminaTesto.Name = "ButtonEliminaTesto"
        Me.ButtonEliminaTesto.Size = New System.Drawing.Size(53, 48)
        Me.ButtonEliminaTesto.TabIndex = 39
        Me.ButtonEliminaTesto.TabStop = False
        Me.ButtonEliminaTesto.Text = ChrW(&HF033)
        Me.ButtonEliminaTesto.UseVisualStyleBackColor = False
        '
        'LabelRisultatoFormattato
        '
        Me.LabelRisultatoFormattato.BackColor = System.Drawing.Color.White
        Me.LabelRisultatoFormattato.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRisultatoFormattato.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.LabelRisultatoFormattato.Location = New System.Drawing.Point(6, 77)
        Me.LabelRisultatoFormattato.Name = "LabelRisultatoFormattato"
        Me.LabelRisultatoFormattato.Size = New System.Drawing.Size(490, 38)
        Me.LabelRisultatoFormattato.TabIndex = 40
        Me.LabelRisultatoFormattato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxDeclina
        '
        Me.TextBoxDeclina.BackColor = System.Drawing.Color.White
        Me.TextBoxDeclina.Location = New System.Drawing.Point(6, 119)
        Me.TextBoxDeclina.Name = "TextBoxDeclina"
        Me.TextBoxDeclina.ReadOnly = True
        Me.TextBoxDeclina.Size = New System.Drawing.Size(300, 321)
        Me.TextBoxDeclina.TabIndex = 41
        Me.TextBoxDeclina.Text = ""
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Moccasin
        Me.Button2.Font = New System.Drawing.Font("Wingdings 2", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(71, 446)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(53, 48)
        Me.Button2.TabIndex = 42
        Me.Button2.TabStop = False
        Me.Button2.Text = ChrW(&HF031)
        Me.Button2.UseVisualStyleBackColor = False
        '
        'WinFormResizer1
        '
        Me.WinFormResizer1.Name = "WinFormResizer1"
        Me.WinFormResizer1.ReferenceDpi = 96
        Me.WinFormResizer1.ReferenceHeight = 1080
        Me.WinFormResizer1.ReferenceWidth = 1920
        Me.WinFormResizer1.Target = Me
        '
        'FrmCalcolatrice
        '
        Me.AcceptButton = Me.btnUguale
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(554, 503)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBoxDeclina)
        Me.Controls.Add(Me.LabelRisultatoFormattato)
        Me.Controls.Add(Me.ButtonEliminaTesto)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ButtonQuadrato)
        Me.Controls.Add(Me.btnRadiceQuadrata)
        Me.Controls.Add(Me.LabelRisultato)
        Me.Controls.Add(Me.btnTreZeri)
        Me.Controls.Add(Me.btnBackspace)
        Me.Controls.Add(Me.btnCancella)
        Me.Controls.Add(Me.btnVirgola)
        Me.Controls.Add(Me.btnParentesiChiusa)
        Me.Controls.Add(Me.btnParentesiAperta)
        Me.Controls.Add(Me.btnDiviso)
        Me.Controls.Add(Me.btnPer)
        Me.Controls.Add(Me.btnMeno)
        Me.Controls.Add(Me.btnPiu)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.txtEspressione)
        Me.Controls.Add(Me.btnUguale)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmCalcolatrice"
        Me.Text = "Calcolatrice - www.esempio.example"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnUguale As System.Windows.Forms.Button
    Friend WithEvents txtEspressione As System.Windows.Forms.TextBox
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnPiu As System.Windows.Forms.Button
    Friend WithEvents btnMeno As System.Windows.Forms.Button
    Friend WithEvents btnPer As System.Windows.Forms.Button
    Friend WithEvents btnDiviso As System.Windows.Forms.Button
    Friend WithEvents btnParentesiAperta As System.Windows.Forms.Button
    Friend WithEvents btnParentesiChiusa As System.Windows.Forms.Button
    Friend WithEvents btnVirgola As System.Windows.Forms.Button
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents btnBackspace As System.Windows.Forms.Button
    Friend WithEvents btnTreZeri As System.Windows.Forms.Button
    Friend WithEvents LabelRisultato As System.Windows.Forms.Label
    Friend WithEvents btnRadiceQuadrata As System.Windows.Forms.Button
    Friend WithEvents ButtonQuadrato As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ImpostazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MantieniTestoOperazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonEliminaTesto As System.Windows.Forms.Button
    Friend WithEvents OperazioniInColonnaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LimitaA3DecimaliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MostraRisultatoFormattatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelRisultatoFormattato As System.Windows.Forms.Label
    Friend WithEvents TextBoxDeclina As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LeggiCifreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeggiNumeriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents WinFormResizer1 As FengariSystem.Windows.Forms.WinFormResizer
End Class
