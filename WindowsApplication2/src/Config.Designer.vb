Partial Class Config
    Inherits System.Windows.Forms.Form

    'OBSERVAçãO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NomeEmpresa = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ImagemPersonalizada = New System.Windows.Forms.TextBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Endereco = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CrossFade = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.BlocoFundoOp3 = New System.Windows.Forms.RadioButton()
        Me.BlocoFundoEnd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BlocoFundoOp2 = New System.Windows.Forms.RadioButton()
        Me.BlocoFundoOp = New System.Windows.Forms.RadioButton()
        Me.BlocoFundoAtivar = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BlocoEspecialOp4 = New System.Windows.Forms.RadioButton()
        Me.AjusteVolume = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.BlocoEspecialOp3 = New System.Windows.Forms.RadioButton()
        Me.BlocoEspecialNVideoSaida = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.BlocoEspecialNVideoEntrada = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BlocoEspecialIntervalo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BlocoEspecialNVideo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BlocoEspecialEnd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BlocoEspecialOp2 = New System.Windows.Forms.RadioButton()
        Me.BlocoEspecialOp = New System.Windows.Forms.RadioButton()
        Me.BlocoEspecialAtivar = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.OpFundo3 = New System.Windows.Forms.RadioButton()
        Me.OpFundo2 = New System.Windows.Forms.RadioButton()
        Me.OpFundo = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.RitmoFim = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.RitmoIni = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.RitmoAjuste = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RitmoInt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Balance = New System.Windows.Forms.TextBox()
        Me.BBalance = New System.Windows.Forms.TrackBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.CheckDesabilitarAvancarV = New System.Windows.Forms.CheckBox()
        Me.CheckDesabilitarAvancar = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.AvançarSeg = New System.Windows.Forms.TextBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.CheckLogs = New System.Windows.Forms.CheckBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.CheckMouse = New System.Windows.Forms.CheckBox()
        Me.CheckDesempenho = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CheckSemMenu = New System.Windows.Forms.CheckBox()
        Me.CheckSemBorda = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.VideoH = New System.Windows.Forms.TextBox()
        Me.VideoW = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckFullScreen = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.VideoY = New System.Windows.Forms.TextBox()
        Me.VideoX = New System.Windows.Forms.TextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.AjusteVolumeVinheta = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CheckVinhetaAvulsa = New System.Windows.Forms.CheckBox()
        Me.VinhetaOp2 = New System.Windows.Forms.RadioButton()
        Me.VinhetaOp = New System.Windows.Forms.RadioButton()
        Me.textEndVinheta = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.IntervaloVinheta = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NRitmo24 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo23 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo22 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo21 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo20 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo19 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo18 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo17 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo16 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo15 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo14 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo13 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo12 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo11 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo10 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo9 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo8 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo7 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo6 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo5 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo4 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo3 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo2 = New System.Windows.Forms.NumericUpDown()
        Me.NRitmo = New System.Windows.Forms.NumericUpDown()
        Me.ComboRitmo = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.TextSerial = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LabelAutenticacao = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.TempoDwl = New System.Windows.Forms.TextBox()
        Me.CheckJukeBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.CheckMono = New System.Windows.Forms.CheckBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.ComboEngine = New System.Windows.Forms.ComboBox()
        Me.GroupRadioAI = New System.Windows.Forms.GroupBox()
        Me.IGrupoC = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.IGrupoB = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.IGrupoA = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.ComboRadioAI = New System.Windows.Forms.ComboBox()
        Me.CheckModoQualidade = New System.Windows.Forms.CheckBox()
        Me.CheckShopping = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.textCanal = New System.Windows.Forms.TextBox()
        Me.CheckModoRadio = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.textXML = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TextTempoAntecipado = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.textHoraFim7 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.textHoraFim6 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.textHoraFim5 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.textHoraFim4 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.textHoraFim3 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.textHoraFim2 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.textHoraFim1 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.textHoraIni7 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.textHoraIni6 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.textHoraIni5 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.textHoraIni4 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.textHoraIni3 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.textHoraIni2 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.textHoraIni1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.textHoraFim = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.textHoraIni = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CheckDesabilitarBotao = New System.Windows.Forms.CheckBox()
        Me.Skin = New MyPanel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.BBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.NRitmo24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRitmo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupRadioAI.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NomeEmpresa)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(501, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nome da Empresa"
        '
        'NomeEmpresa
        '
        Me.NomeEmpresa.Location = New System.Drawing.Point(21, 26)
        Me.NomeEmpresa.Margin = New System.Windows.Forms.Padding(4)
        Me.NomeEmpresa.Name = "NomeEmpresa"
        Me.NomeEmpresa.Size = New System.Drawing.Size(455, 22)
        Me.NomeEmpresa.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.ImagemPersonalizada)
        Me.GroupBox2.Controls.Add(Me.List1)
        Me.GroupBox2.Controls.Add(Me.Skin)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 89)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(496, 177)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Skin do Player"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(440, 129)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(32, 25)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ImagemPersonalizada
        '
        Me.ImagemPersonalizada.Location = New System.Drawing.Point(195, 130)
        Me.ImagemPersonalizada.Margin = New System.Windows.Forms.Padding(4)
        Me.ImagemPersonalizada.Name = "ImagemPersonalizada"
        Me.ImagemPersonalizada.Size = New System.Drawing.Size(239, 22)
        Me.ImagemPersonalizada.TabIndex = 2
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.ItemHeight = 16
        Me.List1.Location = New System.Drawing.Point(195, 25)
        Me.List1.Margin = New System.Windows.Forms.Padding(4)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(276, 84)
        Me.List1.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Endereco)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 270)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(493, 70)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Endereço do Radio Nordevo AI"
        '
        'Endereco
        '
        Me.Endereco.Location = New System.Drawing.Point(23, 30)
        Me.Endereco.Margin = New System.Windows.Forms.Padding(4)
        Me.Endereco.Name = "Endereco"
        Me.Endereco.Size = New System.Drawing.Size(448, 22)
        Me.Endereco.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 610)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(196, 34)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Salvar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(683, 610)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(196, 34)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox9)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.CrossFade)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 347)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(225, 74)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cross Fade"
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(243, 4)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(227, 55)
        Me.GroupBox9.TabIndex = 10
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "GroupBox9"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(120, 22)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 17)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "milisecundos"
        '
        'CrossFade
        '
        Me.CrossFade.Location = New System.Drawing.Point(21, 21)
        Me.CrossFade.Margin = New System.Windows.Forms.Padding(4)
        Me.CrossFade.Name = "CrossFade"
        Me.CrossFade.Size = New System.Drawing.Size(84, 22)
        Me.CrossFade.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BlocoFundoOp3)
        Me.GroupBox5.Controls.Add(Me.BlocoFundoEnd)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.BlocoFundoOp2)
        Me.GroupBox5.Controls.Add(Me.BlocoFundoOp)
        Me.GroupBox5.Controls.Add(Me.BlocoFundoAtivar)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 214)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(364, 335)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Bloco Fundo"
        '
        'BlocoFundoOp3
        '
        Me.BlocoFundoOp3.AutoSize = True
        Me.BlocoFundoOp3.Location = New System.Drawing.Point(16, 110)
        Me.BlocoFundoOp3.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoFundoOp3.Name = "BlocoFundoOp3"
        Me.BlocoFundoOp3.Size = New System.Drawing.Size(82, 21)
        Me.BlocoFundoOp3.TabIndex = 5
        Me.BlocoFundoOp3.Text = "Especial"
        Me.BlocoFundoOp3.UseVisualStyleBackColor = True
        '
        'BlocoFundoEnd
        '
        Me.BlocoFundoEnd.Location = New System.Drawing.Point(15, 207)
        Me.BlocoFundoEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoFundoEnd.Name = "BlocoFundoEnd"
        Me.BlocoFundoEnd.Size = New System.Drawing.Size(328, 22)
        Me.BlocoFundoEnd.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 187)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Endereço :"
        '
        'BlocoFundoOp2
        '
        Me.BlocoFundoOp2.AutoSize = True
        Me.BlocoFundoOp2.Location = New System.Drawing.Point(16, 85)
        Me.BlocoFundoOp2.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoFundoOp2.Name = "BlocoFundoOp2"
        Me.BlocoFundoOp2.Size = New System.Drawing.Size(100, 21)
        Me.BlocoFundoOp2.TabIndex = 2
        Me.BlocoFundoOp2.Text = "Randomico"
        Me.BlocoFundoOp2.UseVisualStyleBackColor = True
        '
        'BlocoFundoOp
        '
        Me.BlocoFundoOp.AutoSize = True
        Me.BlocoFundoOp.Checked = True
        Me.BlocoFundoOp.Location = New System.Drawing.Point(16, 59)
        Me.BlocoFundoOp.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoFundoOp.Name = "BlocoFundoOp"
        Me.BlocoFundoOp.Size = New System.Drawing.Size(99, 21)
        Me.BlocoFundoOp.TabIndex = 1
        Me.BlocoFundoOp.TabStop = True
        Me.BlocoFundoOp.Text = "Sequencial"
        Me.BlocoFundoOp.UseVisualStyleBackColor = True
        '
        'BlocoFundoAtivar
        '
        Me.BlocoFundoAtivar.AutoSize = True
        Me.BlocoFundoAtivar.Location = New System.Drawing.Point(15, 25)
        Me.BlocoFundoAtivar.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoFundoAtivar.Name = "BlocoFundoAtivar"
        Me.BlocoFundoAtivar.Size = New System.Drawing.Size(66, 21)
        Me.BlocoFundoAtivar.TabIndex = 0
        Me.BlocoFundoAtivar.Text = "Ativar"
        Me.BlocoFundoAtivar.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialOp4)
        Me.GroupBox6.Controls.Add(Me.AjusteVolume)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialOp3)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialNVideoSaida)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialNVideoEntrada)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialIntervalo)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialNVideo)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialEnd)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialOp2)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialOp)
        Me.GroupBox6.Controls.Add(Me.BlocoEspecialAtivar)
        Me.GroupBox6.Location = New System.Drawing.Point(380, 214)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(468, 335)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Bloco Especial"
        '
        'BlocoEspecialOp4
        '
        Me.BlocoEspecialOp4.AutoSize = True
        Me.BlocoEspecialOp4.Location = New System.Drawing.Point(16, 135)
        Me.BlocoEspecialOp4.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialOp4.Name = "BlocoEspecialOp4"
        Me.BlocoEspecialOp4.Size = New System.Drawing.Size(117, 21)
        Me.BlocoEspecialOp4.TabIndex = 22
        Me.BlocoEspecialOp4.TabStop = True
        Me.BlocoEspecialOp4.Text = "Especial COM"
        Me.BlocoEspecialOp4.UseVisualStyleBackColor = True
        '
        'AjusteVolume
        '
        Me.AjusteVolume.Location = New System.Drawing.Point(169, 260)
        Me.AjusteVolume.Margin = New System.Windows.Forms.Padding(4)
        Me.AjusteVolume.Name = "AjusteVolume"
        Me.AjusteVolume.Size = New System.Drawing.Size(172, 22)
        Me.AjusteVolume.TabIndex = 21
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(165, 239)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(106, 17)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Ajuste Volume :"
        '
        'BlocoEspecialOp3
        '
        Me.BlocoEspecialOp3.AutoSize = True
        Me.BlocoEspecialOp3.Location = New System.Drawing.Point(16, 110)
        Me.BlocoEspecialOp3.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialOp3.Name = "BlocoEspecialOp3"
        Me.BlocoEspecialOp3.Size = New System.Drawing.Size(109, 21)
        Me.BlocoEspecialOp3.TabIndex = 19
        Me.BlocoEspecialOp3.Text = "Especial RIR"
        Me.BlocoEspecialOp3.UseVisualStyleBackColor = True
        '
        'BlocoEspecialNVideoSaida
        '
        Me.BlocoEspecialNVideoSaida.Location = New System.Drawing.Point(169, 210)
        Me.BlocoEspecialNVideoSaida.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialNVideoSaida.Name = "BlocoEspecialNVideoSaida"
        Me.BlocoEspecialNVideoSaida.Size = New System.Drawing.Size(173, 22)
        Me.BlocoEspecialNVideoSaida.TabIndex = 18
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(165, 190)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(99, 17)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "Videos Saída :"
        '
        'BlocoEspecialNVideoEntrada
        '
        Me.BlocoEspecialNVideoEntrada.Location = New System.Drawing.Point(169, 158)
        Me.BlocoEspecialNVideoEntrada.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialNVideoEntrada.Name = "BlocoEspecialNVideoEntrada"
        Me.BlocoEspecialNVideoEntrada.Size = New System.Drawing.Size(173, 22)
        Me.BlocoEspecialNVideoEntrada.TabIndex = 16
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(165, 137)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 17)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "Videos Entrada :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(281, 57)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "minutos"
        '
        'BlocoEspecialIntervalo
        '
        Me.BlocoEspecialIntervalo.Location = New System.Drawing.Point(168, 55)
        Me.BlocoEspecialIntervalo.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialIntervalo.Name = "BlocoEspecialIntervalo"
        Me.BlocoEspecialIntervalo.Size = New System.Drawing.Size(104, 22)
        Me.BlocoEspecialIntervalo.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(164, 31)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Intervalo :"
        '
        'BlocoEspecialNVideo
        '
        Me.BlocoEspecialNVideo.Location = New System.Drawing.Point(168, 106)
        Me.BlocoEspecialNVideo.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialNVideo.Name = "BlocoEspecialNVideo"
        Me.BlocoEspecialNVideo.Size = New System.Drawing.Size(173, 22)
        Me.BlocoEspecialNVideo.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(164, 85)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Videos por Bloco :"
        '
        'BlocoEspecialEnd
        '
        Me.BlocoEspecialEnd.Location = New System.Drawing.Point(15, 303)
        Me.BlocoEspecialEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialEnd.Name = "BlocoEspecialEnd"
        Me.BlocoEspecialEnd.Size = New System.Drawing.Size(328, 22)
        Me.BlocoEspecialEnd.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 283)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Endereço :"
        '
        'BlocoEspecialOp2
        '
        Me.BlocoEspecialOp2.AutoSize = True
        Me.BlocoEspecialOp2.Location = New System.Drawing.Point(16, 85)
        Me.BlocoEspecialOp2.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialOp2.Name = "BlocoEspecialOp2"
        Me.BlocoEspecialOp2.Size = New System.Drawing.Size(100, 21)
        Me.BlocoEspecialOp2.TabIndex = 7
        Me.BlocoEspecialOp2.Text = "Randomico"
        Me.BlocoEspecialOp2.UseVisualStyleBackColor = True
        '
        'BlocoEspecialOp
        '
        Me.BlocoEspecialOp.AutoSize = True
        Me.BlocoEspecialOp.Checked = True
        Me.BlocoEspecialOp.Location = New System.Drawing.Point(16, 59)
        Me.BlocoEspecialOp.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialOp.Name = "BlocoEspecialOp"
        Me.BlocoEspecialOp.Size = New System.Drawing.Size(99, 21)
        Me.BlocoEspecialOp.TabIndex = 6
        Me.BlocoEspecialOp.TabStop = True
        Me.BlocoEspecialOp.Text = "Sequencial"
        Me.BlocoEspecialOp.UseVisualStyleBackColor = True
        '
        'BlocoEspecialAtivar
        '
        Me.BlocoEspecialAtivar.AutoSize = True
        Me.BlocoEspecialAtivar.Location = New System.Drawing.Point(15, 31)
        Me.BlocoEspecialAtivar.Margin = New System.Windows.Forms.Padding(4)
        Me.BlocoEspecialAtivar.Name = "BlocoEspecialAtivar"
        Me.BlocoEspecialAtivar.Size = New System.Drawing.Size(66, 21)
        Me.BlocoEspecialAtivar.TabIndex = 5
        Me.BlocoEspecialAtivar.Text = "Ativar"
        Me.BlocoEspecialAtivar.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.OpFundo3)
        Me.GroupBox7.Controls.Add(Me.OpFundo2)
        Me.GroupBox7.Controls.Add(Me.OpFundo)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(364, 199)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Video Complementar"
        '
        'OpFundo3
        '
        Me.OpFundo3.AutoSize = True
        Me.OpFundo3.Location = New System.Drawing.Point(223, 31)
        Me.OpFundo3.Margin = New System.Windows.Forms.Padding(4)
        Me.OpFundo3.Name = "OpFundo3"
        Me.OpFundo3.Size = New System.Drawing.Size(120, 21)
        Me.OpFundo3.TabIndex = 2
        Me.OpFundo3.TabStop = True
        Me.OpFundo3.Text = "Fundo Musical"
        Me.OpFundo3.UseVisualStyleBackColor = True
        '
        'OpFundo2
        '
        Me.OpFundo2.AutoSize = True
        Me.OpFundo2.Location = New System.Drawing.Point(131, 31)
        Me.OpFundo2.Margin = New System.Windows.Forms.Padding(4)
        Me.OpFundo2.Name = "OpFundo2"
        Me.OpFundo2.Size = New System.Drawing.Size(71, 21)
        Me.OpFundo2.TabIndex = 1
        Me.OpFundo2.TabStop = True
        Me.OpFundo2.Text = "Blocos"
        Me.OpFundo2.UseVisualStyleBackColor = True
        '
        'OpFundo
        '
        Me.OpFundo.AutoSize = True
        Me.OpFundo.Checked = True
        Me.OpFundo.Location = New System.Drawing.Point(12, 31)
        Me.OpFundo.Margin = New System.Windows.Forms.Padding(4)
        Me.OpFundo.Name = "OpFundo"
        Me.OpFundo.Size = New System.Drawing.Size(100, 21)
        Me.OpFundo.TabIndex = 0
        Me.OpFundo.TabStop = True
        Me.OpFundo.Text = "Desativado"
        Me.OpFundo.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RitmoFim)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.RitmoIni)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.RitmoAjuste)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.RitmoInt)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(840, 54)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Barra Ritmo"
        '
        'RitmoFim
        '
        Me.RitmoFim.Location = New System.Drawing.Point(737, 20)
        Me.RitmoFim.Margin = New System.Windows.Forms.Padding(4)
        Me.RitmoFim.Name = "RitmoFim"
        Me.RitmoFim.Size = New System.Drawing.Size(81, 22)
        Me.RitmoFim.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(647, 18)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(83, 17)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Valor Final :"
        '
        'RitmoIni
        '
        Me.RitmoIni.Location = New System.Drawing.Point(536, 20)
        Me.RitmoIni.Margin = New System.Windows.Forms.Padding(4)
        Me.RitmoIni.Name = "RitmoIni"
        Me.RitmoIni.Size = New System.Drawing.Size(83, 22)
        Me.RitmoIni.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(433, 18)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(88, 17)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Valor Inicial :"
        '
        'RitmoAjuste
        '
        Me.RitmoAjuste.Location = New System.Drawing.Point(329, 18)
        Me.RitmoAjuste.Margin = New System.Windows.Forms.Padding(4)
        Me.RitmoAjuste.Name = "RitmoAjuste"
        Me.RitmoAjuste.Size = New System.Drawing.Size(79, 22)
        Me.RitmoAjuste.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(229, 18)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Valor Ajuste :"
        '
        'RitmoInt
        '
        Me.RitmoInt.Location = New System.Drawing.Point(135, 18)
        Me.RitmoInt.Margin = New System.Windows.Forms.Padding(4)
        Me.RitmoInt.Name = "RitmoInt"
        Me.RitmoInt.Size = New System.Drawing.Size(73, 22)
        Me.RitmoInt.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 18)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Intervalo Ajuste :"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Balance)
        Me.GroupBox10.Controls.Add(Me.BBalance)
        Me.GroupBox10.Location = New System.Drawing.Point(237, 347)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox10.Size = New System.Drawing.Size(259, 74)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Balance"
        '
        'Balance
        '
        Me.Balance.Location = New System.Drawing.Point(187, 25)
        Me.Balance.Margin = New System.Windows.Forms.Padding(4)
        Me.Balance.Name = "Balance"
        Me.Balance.Size = New System.Drawing.Size(51, 22)
        Me.Balance.TabIndex = 1
        '
        'BBalance
        '
        Me.BBalance.Location = New System.Drawing.Point(13, 18)
        Me.BBalance.Margin = New System.Windows.Forms.Padding(4)
        Me.BBalance.Maximum = 100
        Me.BBalance.Minimum = -100
        Me.BBalance.Name = "BBalance"
        Me.BBalance.Size = New System.Drawing.Size(163, 56)
        Me.BBalance.TabIndex = 0
        Me.BBalance.TickFrequency = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(12, 15)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(867, 588)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox25)
        Me.TabPage1.Controls.Add(Me.GroupBox22)
        Me.TabPage1.Controls.Add(Me.GroupBox19)
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(859, 559)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Player"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.CheckDesabilitarBotao)
        Me.GroupBox25.Controls.Add(Me.CheckDesabilitarAvancarV)
        Me.GroupBox25.Controls.Add(Me.CheckDesabilitarAvancar)
        Me.GroupBox25.Location = New System.Drawing.Point(523, 9)
        Me.GroupBox25.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox25.Size = New System.Drawing.Size(319, 540)
        Me.GroupBox25.TabIndex = 14
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Funções do Player"
        '
        'CheckDesabilitarAvancarV
        '
        Me.CheckDesabilitarAvancarV.AutoSize = True
        Me.CheckDesabilitarAvancarV.Location = New System.Drawing.Point(21, 69)
        Me.CheckDesabilitarAvancarV.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckDesabilitarAvancarV.Name = "CheckDesabilitarAvancarV"
        Me.CheckDesabilitarAvancarV.Size = New System.Drawing.Size(226, 21)
        Me.CheckDesabilitarAvancarV.TabIndex = 1
        Me.CheckDesabilitarAvancarV.Text = "Desabilitar Avançar em vinheta"
        Me.CheckDesabilitarAvancarV.UseVisualStyleBackColor = True
        '
        'CheckDesabilitarAvancar
        '
        Me.CheckDesabilitarAvancar.AutoSize = True
        Me.CheckDesabilitarAvancar.Location = New System.Drawing.Point(21, 28)
        Me.CheckDesabilitarAvancar.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckDesabilitarAvancar.Name = "CheckDesabilitarAvancar"
        Me.CheckDesabilitarAvancar.Size = New System.Drawing.Size(153, 21)
        Me.CheckDesabilitarAvancar.TabIndex = 0
        Me.CheckDesabilitarAvancar.Text = "Desabilitar Avançar"
        Me.CheckDesabilitarAvancar.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.AvançarSeg)
        Me.GroupBox22.Location = New System.Drawing.Point(237, 503)
        Me.GroupBox22.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox22.Size = New System.Drawing.Size(257, 49)
        Me.GroupBox22.TabIndex = 13
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Avançar (segundos)"
        '
        'AvançarSeg
        '
        Me.AvançarSeg.Location = New System.Drawing.Point(187, 17)
        Me.AvançarSeg.Margin = New System.Windows.Forms.Padding(4)
        Me.AvançarSeg.Name = "AvançarSeg"
        Me.AvançarSeg.Size = New System.Drawing.Size(51, 22)
        Me.AvançarSeg.TabIndex = 0
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.CheckLogs)
        Me.GroupBox19.Location = New System.Drawing.Point(11, 503)
        Me.GroupBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox19.Size = New System.Drawing.Size(223, 53)
        Me.GroupBox19.TabIndex = 12
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Envio Logs"
        '
        'CheckLogs
        '
        Me.CheckLogs.AutoSize = True
        Me.CheckLogs.Location = New System.Drawing.Point(23, 25)
        Me.CheckLogs.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckLogs.Name = "CheckLogs"
        Me.CheckLogs.Size = New System.Drawing.Size(167, 21)
        Me.CheckLogs.TabIndex = 0
        Me.CheckLogs.Text = "Desabilitar EnvioLogs"
        Me.CheckLogs.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.CheckMouse)
        Me.GroupBox18.Controls.Add(Me.CheckDesempenho)
        Me.GroupBox18.Location = New System.Drawing.Point(11, 428)
        Me.GroupBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox18.Size = New System.Drawing.Size(484, 65)
        Me.GroupBox18.TabIndex = 11
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Desempenho"
        '
        'CheckMouse
        '
        Me.CheckMouse.AutoSize = True
        Me.CheckMouse.Location = New System.Drawing.Point(280, 23)
        Me.CheckMouse.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckMouse.Name = "CheckMouse"
        Me.CheckMouse.Size = New System.Drawing.Size(181, 21)
        Me.CheckMouse.TabIndex = 1
        Me.CheckMouse.Text = "Sem Ponteiro do Mouse"
        Me.CheckMouse.UseVisualStyleBackColor = True
        '
        'CheckDesempenho
        '
        Me.CheckDesempenho.AutoSize = True
        Me.CheckDesempenho.Location = New System.Drawing.Point(23, 23)
        Me.CheckDesempenho.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckDesempenho.Name = "CheckDesempenho"
        Me.CheckDesempenho.Size = New System.Drawing.Size(240, 21)
        Me.CheckDesempenho.TabIndex = 0
        Me.CheckDesempenho.Text = "Ajustar para melhor desempenho"
        Me.CheckDesempenho.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(859, 559)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Videos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CheckSemMenu)
        Me.GroupBox12.Controls.Add(Me.CheckSemBorda)
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Controls.Add(Me.Label38)
        Me.GroupBox12.Controls.Add(Me.VideoH)
        Me.GroupBox12.Controls.Add(Me.VideoW)
        Me.GroupBox12.Controls.Add(Me.Button4)
        Me.GroupBox12.Controls.Add(Me.CheckFullScreen)
        Me.GroupBox12.Controls.Add(Me.Label36)
        Me.GroupBox12.Controls.Add(Me.Label35)
        Me.GroupBox12.Controls.Add(Me.VideoY)
        Me.GroupBox12.Controls.Add(Me.VideoX)
        Me.GroupBox12.Location = New System.Drawing.Point(377, 7)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Size = New System.Drawing.Size(471, 199)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Posição Inicial do Video"
        '
        'CheckSemMenu
        '
        Me.CheckSemMenu.AutoSize = True
        Me.CheckSemMenu.Location = New System.Drawing.Point(251, 102)
        Me.CheckSemMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSemMenu.Name = "CheckSemMenu"
        Me.CheckSemMenu.Size = New System.Drawing.Size(97, 21)
        Me.CheckSemMenu.TabIndex = 11
        Me.CheckSemMenu.Text = "Sem Menu"
        Me.CheckSemMenu.UseVisualStyleBackColor = True
        '
        'CheckSemBorda
        '
        Me.CheckSemBorda.AutoSize = True
        Me.CheckSemBorda.Location = New System.Drawing.Point(251, 63)
        Me.CheckSemBorda.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSemBorda.Name = "CheckSemBorda"
        Me.CheckSemBorda.Size = New System.Drawing.Size(100, 21)
        Me.CheckSemBorda.TabIndex = 10
        Me.CheckSemBorda.Text = "Sem Borda"
        Me.CheckSemBorda.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(124, 66)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 17)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "TamY :"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 66)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 17)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "TamX :"
        '
        'VideoH
        '
        Me.VideoH.Location = New System.Drawing.Point(187, 63)
        Me.VideoH.Margin = New System.Windows.Forms.Padding(4)
        Me.VideoH.Name = "VideoH"
        Me.VideoH.Size = New System.Drawing.Size(44, 22)
        Me.VideoH.TabIndex = 7
        '
        'VideoW
        '
        Me.VideoW.Location = New System.Drawing.Point(71, 66)
        Me.VideoW.Margin = New System.Windows.Forms.Padding(4)
        Me.VideoW.Name = "VideoW"
        Me.VideoW.Size = New System.Drawing.Size(44, 22)
        Me.VideoW.TabIndex = 6
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(360, 25)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 26)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Auxiliar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckFullScreen
        '
        Me.CheckFullScreen.AutoSize = True
        Me.CheckFullScreen.Location = New System.Drawing.Point(251, 30)
        Me.CheckFullScreen.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckFullScreen.Name = "CheckFullScreen"
        Me.CheckFullScreen.Size = New System.Drawing.Size(97, 21)
        Me.CheckFullScreen.TabIndex = 4
        Me.CheckFullScreen.Text = "FullScreen"
        Me.CheckFullScreen.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(124, 31)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(25, 17)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "Y :"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 31)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(25, 17)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "X :"
        '
        'VideoY
        '
        Me.VideoY.Location = New System.Drawing.Point(187, 27)
        Me.VideoY.Margin = New System.Windows.Forms.Padding(4)
        Me.VideoY.Name = "VideoY"
        Me.VideoY.Size = New System.Drawing.Size(44, 22)
        Me.VideoY.TabIndex = 1
        '
        'VideoX
        '
        Me.VideoX.Location = New System.Drawing.Point(71, 30)
        Me.VideoX.Margin = New System.Windows.Forms.Padding(4)
        Me.VideoX.Name = "VideoX"
        Me.VideoX.Size = New System.Drawing.Size(44, 22)
        Me.VideoX.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox21)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Size = New System.Drawing.Size(859, 559)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Vinhetas"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.AjusteVolumeVinheta)
        Me.GroupBox21.Controls.Add(Me.Label49)
        Me.GroupBox21.Controls.Add(Me.CheckVinhetaAvulsa)
        Me.GroupBox21.Controls.Add(Me.VinhetaOp2)
        Me.GroupBox21.Controls.Add(Me.VinhetaOp)
        Me.GroupBox21.Controls.Add(Me.textEndVinheta)
        Me.GroupBox21.Controls.Add(Me.Label43)
        Me.GroupBox21.Controls.Add(Me.IntervaloVinheta)
        Me.GroupBox21.Controls.Add(Me.Label42)
        Me.GroupBox21.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox21.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox21.Size = New System.Drawing.Size(825, 225)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Vinhetas"
        '
        'AjusteVolumeVinheta
        '
        Me.AjusteVolumeVinheta.Location = New System.Drawing.Point(411, 175)
        Me.AjusteVolumeVinheta.Margin = New System.Windows.Forms.Padding(4)
        Me.AjusteVolumeVinheta.Name = "AjusteVolumeVinheta"
        Me.AjusteVolumeVinheta.Size = New System.Drawing.Size(128, 22)
        Me.AjusteVolumeVinheta.TabIndex = 8
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(28, 185)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(126, 17)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Ajuste de Volume :"
        '
        'CheckVinhetaAvulsa
        '
        Me.CheckVinhetaAvulsa.AutoSize = True
        Me.CheckVinhetaAvulsa.Location = New System.Drawing.Point(27, 129)
        Me.CheckVinhetaAvulsa.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckVinhetaAvulsa.Name = "CheckVinhetaAvulsa"
        Me.CheckVinhetaAvulsa.Size = New System.Drawing.Size(194, 21)
        Me.CheckVinhetaAvulsa.TabIndex = 6
        Me.CheckVinhetaAvulsa.Text = "Habilitar Vinhetas Avulsas"
        Me.CheckVinhetaAvulsa.UseVisualStyleBackColor = True
        '
        'VinhetaOp2
        '
        Me.VinhetaOp2.AutoSize = True
        Me.VinhetaOp2.Location = New System.Drawing.Point(609, 82)
        Me.VinhetaOp2.Margin = New System.Windows.Forms.Padding(4)
        Me.VinhetaOp2.Name = "VinhetaOp2"
        Me.VinhetaOp2.Size = New System.Drawing.Size(100, 21)
        Me.VinhetaOp2.TabIndex = 5
        Me.VinhetaOp2.Text = "Randomico"
        Me.VinhetaOp2.UseVisualStyleBackColor = True
        '
        'VinhetaOp
        '
        Me.VinhetaOp.AutoSize = True
        Me.VinhetaOp.Checked = True
        Me.VinhetaOp.Location = New System.Drawing.Point(609, 30)
        Me.VinhetaOp.Margin = New System.Windows.Forms.Padding(4)
        Me.VinhetaOp.Name = "VinhetaOp"
        Me.VinhetaOp.Size = New System.Drawing.Size(99, 21)
        Me.VinhetaOp.TabIndex = 4
        Me.VinhetaOp.TabStop = True
        Me.VinhetaOp.Text = "Sequencial"
        Me.VinhetaOp.UseVisualStyleBackColor = True
        '
        'textEndVinheta
        '
        Me.textEndVinheta.Location = New System.Drawing.Point(25, 82)
        Me.textEndVinheta.Margin = New System.Windows.Forms.Padding(4)
        Me.textEndVinheta.Name = "textEndVinheta"
        Me.textEndVinheta.Size = New System.Drawing.Size(513, 22)
        Me.textEndVinheta.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(23, 57)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(136, 17)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Endereço Vinhetas :"
        '
        'IntervaloVinheta
        '
        Me.IntervaloVinheta.Location = New System.Drawing.Point(411, 26)
        Me.IntervaloVinheta.Margin = New System.Windows.Forms.Padding(4)
        Me.IntervaloVinheta.Name = "IntervaloVinheta"
        Me.IntervaloVinheta.Size = New System.Drawing.Size(129, 22)
        Me.IntervaloVinheta.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(23, 26)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(368, 17)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Intervalo de músicas para vinheta ( 0 desabilita vinheta) :"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(859, 559)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ritmo"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.Label21)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.Label18)
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.Label12)
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Controls.Add(Me.Label9)
        Me.GroupBox11.Controls.Add(Me.NRitmo24)
        Me.GroupBox11.Controls.Add(Me.NRitmo23)
        Me.GroupBox11.Controls.Add(Me.NRitmo22)
        Me.GroupBox11.Controls.Add(Me.NRitmo21)
        Me.GroupBox11.Controls.Add(Me.NRitmo20)
        Me.GroupBox11.Controls.Add(Me.NRitmo19)
        Me.GroupBox11.Controls.Add(Me.NRitmo18)
        Me.GroupBox11.Controls.Add(Me.NRitmo17)
        Me.GroupBox11.Controls.Add(Me.NRitmo16)
        Me.GroupBox11.Controls.Add(Me.NRitmo15)
        Me.GroupBox11.Controls.Add(Me.NRitmo14)
        Me.GroupBox11.Controls.Add(Me.NRitmo13)
        Me.GroupBox11.Controls.Add(Me.NRitmo12)
        Me.GroupBox11.Controls.Add(Me.NRitmo11)
        Me.GroupBox11.Controls.Add(Me.NRitmo10)
        Me.GroupBox11.Controls.Add(Me.NRitmo9)
        Me.GroupBox11.Controls.Add(Me.NRitmo8)
        Me.GroupBox11.Controls.Add(Me.NRitmo7)
        Me.GroupBox11.Controls.Add(Me.NRitmo6)
        Me.GroupBox11.Controls.Add(Me.NRitmo5)
        Me.GroupBox11.Controls.Add(Me.NRitmo4)
        Me.GroupBox11.Controls.Add(Me.NRitmo3)
        Me.GroupBox11.Controls.Add(Me.NRitmo2)
        Me.GroupBox11.Controls.Add(Me.NRitmo)
        Me.GroupBox11.Controls.Add(Me.ComboRitmo)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 70)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Size = New System.Drawing.Size(839, 479)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Evolução do Ritmo"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(545, 412)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 17)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "23:00"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(545, 380)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 17)
        Me.Label26.TabIndex = 47
        Me.Label26.Text = "22:00"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(545, 347)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(44, 17)
        Me.Label27.TabIndex = 46
        Me.Label27.Text = "21:00"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(545, 315)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 17)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "20:00"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(545, 283)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 17)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "19:00"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(545, 251)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(44, 17)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "18:00"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(545, 219)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 17)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "17:00"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(545, 187)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 17)
        Me.Label32.TabIndex = 41
        Me.Label32.Text = "16:00"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(545, 155)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 17)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "15:00"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(545, 123)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 17)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "14:00"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(545, 91)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 17)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "13:00"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(545, 59)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 17)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "12:00"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(35, 412)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 17)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "11:00"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(35, 380)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 17)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "10:00"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(35, 347)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 17)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "09:00"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(35, 315)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 17)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "08:00"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(35, 283)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 17)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "07:00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(35, 251)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 17)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "06:00"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(35, 219)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 17)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "05:00"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(35, 187)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 17)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "04:00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(35, 155)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 17)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "03:00"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(35, 123)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 17)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "02:00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(35, 91)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 17)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "01:00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(35, 62)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 17)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "00:00"
        '
        'NRitmo24
        '
        Me.NRitmo24.Location = New System.Drawing.Point(621, 412)
        Me.NRitmo24.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo24.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo24.Name = "NRitmo24"
        Me.NRitmo24.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo24.TabIndex = 24
        Me.NRitmo24.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo23
        '
        Me.NRitmo23.Location = New System.Drawing.Point(621, 380)
        Me.NRitmo23.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo23.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo23.Name = "NRitmo23"
        Me.NRitmo23.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo23.TabIndex = 23
        Me.NRitmo23.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo22
        '
        Me.NRitmo22.Location = New System.Drawing.Point(621, 347)
        Me.NRitmo22.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo22.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo22.Name = "NRitmo22"
        Me.NRitmo22.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo22.TabIndex = 22
        Me.NRitmo22.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo21
        '
        Me.NRitmo21.Location = New System.Drawing.Point(621, 315)
        Me.NRitmo21.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo21.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo21.Name = "NRitmo21"
        Me.NRitmo21.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo21.TabIndex = 21
        Me.NRitmo21.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo20
        '
        Me.NRitmo20.Location = New System.Drawing.Point(621, 283)
        Me.NRitmo20.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo20.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo20.Name = "NRitmo20"
        Me.NRitmo20.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo20.TabIndex = 20
        Me.NRitmo20.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo19
        '
        Me.NRitmo19.Location = New System.Drawing.Point(621, 251)
        Me.NRitmo19.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo19.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo19.Name = "NRitmo19"
        Me.NRitmo19.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo19.TabIndex = 19
        Me.NRitmo19.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo18
        '
        Me.NRitmo18.Location = New System.Drawing.Point(621, 219)
        Me.NRitmo18.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo18.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo18.Name = "NRitmo18"
        Me.NRitmo18.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo18.TabIndex = 18
        Me.NRitmo18.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo17
        '
        Me.NRitmo17.Location = New System.Drawing.Point(621, 187)
        Me.NRitmo17.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo17.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo17.Name = "NRitmo17"
        Me.NRitmo17.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo17.TabIndex = 17
        Me.NRitmo17.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo16
        '
        Me.NRitmo16.Location = New System.Drawing.Point(621, 155)
        Me.NRitmo16.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo16.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo16.Name = "NRitmo16"
        Me.NRitmo16.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo16.TabIndex = 16
        Me.NRitmo16.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo15
        '
        Me.NRitmo15.Location = New System.Drawing.Point(621, 123)
        Me.NRitmo15.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo15.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo15.Name = "NRitmo15"
        Me.NRitmo15.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo15.TabIndex = 15
        Me.NRitmo15.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo14
        '
        Me.NRitmo14.Location = New System.Drawing.Point(621, 91)
        Me.NRitmo14.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo14.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo14.Name = "NRitmo14"
        Me.NRitmo14.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo14.TabIndex = 14
        Me.NRitmo14.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo13
        '
        Me.NRitmo13.Location = New System.Drawing.Point(621, 59)
        Me.NRitmo13.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo13.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo13.Name = "NRitmo13"
        Me.NRitmo13.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo13.TabIndex = 13
        Me.NRitmo13.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo12
        '
        Me.NRitmo12.Location = New System.Drawing.Point(100, 412)
        Me.NRitmo12.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo12.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo12.Name = "NRitmo12"
        Me.NRitmo12.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo12.TabIndex = 12
        Me.NRitmo12.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo11
        '
        Me.NRitmo11.Location = New System.Drawing.Point(100, 380)
        Me.NRitmo11.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo11.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo11.Name = "NRitmo11"
        Me.NRitmo11.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo11.TabIndex = 11
        Me.NRitmo11.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo10
        '
        Me.NRitmo10.Location = New System.Drawing.Point(100, 347)
        Me.NRitmo10.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo10.Name = "NRitmo10"
        Me.NRitmo10.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo10.TabIndex = 10
        Me.NRitmo10.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo9
        '
        Me.NRitmo9.Location = New System.Drawing.Point(100, 315)
        Me.NRitmo9.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo9.Name = "NRitmo9"
        Me.NRitmo9.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo9.TabIndex = 9
        Me.NRitmo9.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo8
        '
        Me.NRitmo8.Location = New System.Drawing.Point(100, 283)
        Me.NRitmo8.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo8.Name = "NRitmo8"
        Me.NRitmo8.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo8.TabIndex = 8
        Me.NRitmo8.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo7
        '
        Me.NRitmo7.Location = New System.Drawing.Point(100, 251)
        Me.NRitmo7.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo7.Name = "NRitmo7"
        Me.NRitmo7.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo7.TabIndex = 7
        Me.NRitmo7.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo6
        '
        Me.NRitmo6.Location = New System.Drawing.Point(100, 219)
        Me.NRitmo6.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo6.Name = "NRitmo6"
        Me.NRitmo6.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo6.TabIndex = 6
        Me.NRitmo6.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo5
        '
        Me.NRitmo5.Location = New System.Drawing.Point(100, 187)
        Me.NRitmo5.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo5.Name = "NRitmo5"
        Me.NRitmo5.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo5.TabIndex = 5
        Me.NRitmo5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo4
        '
        Me.NRitmo4.Location = New System.Drawing.Point(100, 155)
        Me.NRitmo4.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo4.Name = "NRitmo4"
        Me.NRitmo4.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo4.TabIndex = 4
        Me.NRitmo4.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo3
        '
        Me.NRitmo3.Location = New System.Drawing.Point(100, 123)
        Me.NRitmo3.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo3.Name = "NRitmo3"
        Me.NRitmo3.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo3.TabIndex = 3
        Me.NRitmo3.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo2
        '
        Me.NRitmo2.Location = New System.Drawing.Point(100, 91)
        Me.NRitmo2.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo2.Name = "NRitmo2"
        Me.NRitmo2.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo2.TabIndex = 2
        Me.NRitmo2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NRitmo
        '
        Me.NRitmo.Location = New System.Drawing.Point(100, 59)
        Me.NRitmo.Margin = New System.Windows.Forms.Padding(4)
        Me.NRitmo.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NRitmo.Name = "NRitmo"
        Me.NRitmo.Size = New System.Drawing.Size(199, 22)
        Me.NRitmo.TabIndex = 1
        Me.NRitmo.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ComboRitmo
        '
        Me.ComboRitmo.FormattingEnabled = True
        Me.ComboRitmo.Location = New System.Drawing.Point(39, 26)
        Me.ComboRitmo.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboRitmo.Name = "ComboRitmo"
        Me.ComboRitmo.Size = New System.Drawing.Size(780, 24)
        Me.ComboRitmo.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox14)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(859, 559)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Autenticação"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TextSerial)
        Me.GroupBox14.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox14.Size = New System.Drawing.Size(837, 59)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Serial"
        '
        'TextSerial
        '
        Me.TextSerial.Enabled = False
        Me.TextSerial.Location = New System.Drawing.Point(19, 27)
        Me.TextSerial.Margin = New System.Windows.Forms.Padding(4)
        Me.TextSerial.Name = "TextSerial"
        Me.TextSerial.Size = New System.Drawing.Size(799, 22)
        Me.TextSerial.TabIndex = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button3)
        Me.GroupBox13.Controls.Add(Me.LabelAutenticacao)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 70)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox13.Size = New System.Drawing.Size(840, 479)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Autenticação"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(567, 142)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(265, 33)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Renovar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LabelAutenticacao
        '
        Me.LabelAutenticacao.Location = New System.Drawing.Point(21, 30)
        Me.LabelAutenticacao.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAutenticacao.Name = "LabelAutenticacao"
        Me.LabelAutenticacao.Size = New System.Drawing.Size(800, 91)
        Me.LabelAutenticacao.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox27)
        Me.TabPage5.Controls.Add(Me.CheckJukeBox)
        Me.TabPage5.Controls.Add(Me.GroupBox26)
        Me.TabPage5.Controls.Add(Me.GroupBox24)
        Me.TabPage5.Controls.Add(Me.GroupRadioAI)
        Me.TabPage5.Controls.Add(Me.GroupBox23)
        Me.TabPage5.Controls.Add(Me.CheckModoQualidade)
        Me.TabPage5.Controls.Add(Me.CheckShopping)
        Me.TabPage5.Controls.Add(Me.CheckBox1)
        Me.TabPage5.Controls.Add(Me.GroupBox17)
        Me.TabPage5.Controls.Add(Me.CheckModoRadio)
        Me.TabPage5.Controls.Add(Me.GroupBox16)
        Me.TabPage5.Controls.Add(Me.GroupBox15)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Size = New System.Drawing.Size(859, 559)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Avançado"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.TempoDwl)
        Me.GroupBox27.Location = New System.Drawing.Point(643, 121)
        Me.GroupBox27.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox27.Size = New System.Drawing.Size(203, 89)
        Me.GroupBox27.TabIndex = 15
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Tempo Dwl Musica ( segs )"
        '
        'TempoDwl
        '
        Me.TempoDwl.Location = New System.Drawing.Point(27, 53)
        Me.TempoDwl.Margin = New System.Windows.Forms.Padding(4)
        Me.TempoDwl.Name = "TempoDwl"
        Me.TempoDwl.Size = New System.Drawing.Size(151, 22)
        Me.TempoDwl.TabIndex = 0
        '
        'CheckJukeBox
        '
        Me.CheckJukeBox.AutoSize = True
        Me.CheckJukeBox.Location = New System.Drawing.Point(696, 18)
        Me.CheckJukeBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckJukeBox.Name = "CheckJukeBox"
        Me.CheckJukeBox.Size = New System.Drawing.Size(83, 21)
        Me.CheckJukeBox.TabIndex = 14
        Me.CheckJukeBox.Text = "JukeBox"
        Me.CheckJukeBox.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.CheckMono)
        Me.GroupBox26.Location = New System.Drawing.Point(9, 476)
        Me.GroupBox26.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox26.Size = New System.Drawing.Size(839, 68)
        Me.GroupBox26.TabIndex = 13
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Configurações Avançadas"
        '
        'CheckMono
        '
        Me.CheckMono.AutoSize = True
        Me.CheckMono.Location = New System.Drawing.Point(19, 26)
        Me.CheckMono.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckMono.Name = "CheckMono"
        Me.CheckMono.Size = New System.Drawing.Size(65, 21)
        Me.CheckMono.TabIndex = 0
        Me.CheckMono.Text = "Mono"
        Me.CheckMono.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.ComboEngine)
        Me.GroupBox24.Location = New System.Drawing.Point(9, 399)
        Me.GroupBox24.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox24.Size = New System.Drawing.Size(839, 70)
        Me.GroupBox24.TabIndex = 12
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Engine"
        '
        'ComboEngine
        '
        Me.ComboEngine.FormattingEnabled = True
        Me.ComboEngine.Location = New System.Drawing.Point(21, 25)
        Me.ComboEngine.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboEngine.Name = "ComboEngine"
        Me.ComboEngine.Size = New System.Drawing.Size(789, 24)
        Me.ComboEngine.TabIndex = 0
        '
        'GroupRadioAI
        '
        Me.GroupRadioAI.Controls.Add(Me.IGrupoC)
        Me.GroupRadioAI.Controls.Add(Me.Label48)
        Me.GroupRadioAI.Controls.Add(Me.IGrupoB)
        Me.GroupRadioAI.Controls.Add(Me.Label47)
        Me.GroupRadioAI.Controls.Add(Me.IGrupoA)
        Me.GroupRadioAI.Controls.Add(Me.Label46)
        Me.GroupRadioAI.Location = New System.Drawing.Point(9, 295)
        Me.GroupRadioAI.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupRadioAI.Name = "GroupRadioAI"
        Me.GroupRadioAI.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupRadioAI.Size = New System.Drawing.Size(837, 96)
        Me.GroupRadioAI.TabIndex = 11
        Me.GroupRadioAI.TabStop = False
        Me.GroupRadioAI.Text = "Configuração de Incidência"
        '
        'IGrupoC
        '
        Me.IGrupoC.Location = New System.Drawing.Point(745, 46)
        Me.IGrupoC.Margin = New System.Windows.Forms.Padding(4)
        Me.IGrupoC.Name = "IGrupoC"
        Me.IGrupoC.Size = New System.Drawing.Size(67, 22)
        Me.IGrupoC.TabIndex = 5
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(751, 26)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 17)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Grupo C:"
        '
        'IGrupoB
        '
        Me.IGrupoB.Location = New System.Drawing.Point(364, 49)
        Me.IGrupoB.Margin = New System.Windows.Forms.Padding(4)
        Me.IGrupoB.Name = "IGrupoB"
        Me.IGrupoB.Size = New System.Drawing.Size(67, 22)
        Me.IGrupoB.TabIndex = 3
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(368, 26)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 17)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Grupo B:"
        '
        'IGrupoA
        '
        Me.IGrupoA.Location = New System.Drawing.Point(25, 49)
        Me.IGrupoA.Margin = New System.Windows.Forms.Padding(4)
        Me.IGrupoA.Name = "IGrupoA"
        Me.IGrupoA.Size = New System.Drawing.Size(67, 22)
        Me.IGrupoA.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(29, 26)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 17)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Grupo A:"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.ComboRadioAI)
        Me.GroupBox23.Location = New System.Drawing.Point(9, 218)
        Me.GroupBox23.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox23.Size = New System.Drawing.Size(839, 70)
        Me.GroupBox23.TabIndex = 10
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Radio AI"
        '
        'ComboRadioAI
        '
        Me.ComboRadioAI.FormattingEnabled = True
        Me.ComboRadioAI.Location = New System.Drawing.Point(21, 25)
        Me.ComboRadioAI.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboRadioAI.Name = "ComboRadioAI"
        Me.ComboRadioAI.Size = New System.Drawing.Size(789, 24)
        Me.ComboRadioAI.TabIndex = 0
        '
        'CheckModoQualidade
        '
        Me.CheckModoQualidade.AutoSize = True
        Me.CheckModoQualidade.Location = New System.Drawing.Point(547, 21)
        Me.CheckModoQualidade.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckModoQualidade.Name = "CheckModoQualidade"
        Me.CheckModoQualidade.Size = New System.Drawing.Size(113, 21)
        Me.CheckModoQualidade.TabIndex = 9
        Me.CheckModoQualidade.Text = "Modo Playlist"
        Me.CheckModoQualidade.UseVisualStyleBackColor = True
        '
        'CheckShopping
        '
        Me.CheckShopping.AutoSize = True
        Me.CheckShopping.Location = New System.Drawing.Point(369, 21)
        Me.CheckShopping.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckShopping.Name = "CheckShopping"
        Me.CheckShopping.Size = New System.Drawing.Size(129, 21)
        Me.CheckShopping.TabIndex = 8
        Me.CheckShopping.Text = "Modo Shopping"
        Me.CheckShopping.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(156, 21)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(177, 21)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "Atualização Automática"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.textCanal)
        Me.GroupBox17.Location = New System.Drawing.Point(451, 47)
        Me.GroupBox17.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox17.Size = New System.Drawing.Size(181, 65)
        Me.GroupBox17.TabIndex = 5
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Canal"
        '
        'textCanal
        '
        Me.textCanal.Location = New System.Drawing.Point(13, 27)
        Me.textCanal.Margin = New System.Windows.Forms.Padding(4)
        Me.textCanal.Name = "textCanal"
        Me.textCanal.Size = New System.Drawing.Size(151, 22)
        Me.textCanal.TabIndex = 0
        '
        'CheckModoRadio
        '
        Me.CheckModoRadio.AutoSize = True
        Me.CheckModoRadio.Location = New System.Drawing.Point(9, 21)
        Me.CheckModoRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckModoRadio.Name = "CheckModoRadio"
        Me.CheckModoRadio.Size = New System.Drawing.Size(106, 21)
        Me.CheckModoRadio.TabIndex = 4
        Me.CheckModoRadio.Text = "Modo Radio"
        Me.CheckModoRadio.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.textXML)
        Me.GroupBox16.Location = New System.Drawing.Point(9, 49)
        Me.GroupBox16.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox16.Size = New System.Drawing.Size(433, 63)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Endereço XML"
        '
        'textXML
        '
        Me.textXML.Location = New System.Drawing.Point(17, 25)
        Me.textXML.Margin = New System.Windows.Forms.Padding(4)
        Me.textXML.Name = "textXML"
        Me.textXML.Size = New System.Drawing.Size(400, 22)
        Me.textXML.TabIndex = 0
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TextTempoAntecipado)
        Me.GroupBox15.Location = New System.Drawing.Point(640, 47)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox15.Size = New System.Drawing.Size(207, 65)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Tempo Antecipado"
        '
        'TextTempoAntecipado
        '
        Me.TextTempoAntecipado.Location = New System.Drawing.Point(29, 26)
        Me.TextTempoAntecipado.Margin = New System.Windows.Forms.Padding(4)
        Me.TextTempoAntecipado.Name = "TextTempoAntecipado"
        Me.TextTempoAntecipado.Size = New System.Drawing.Size(155, 22)
        Me.TextTempoAntecipado.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox28)
        Me.TabPage7.Controls.Add(Me.GroupBox20)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(859, 559)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Atividade"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.textHoraFim7)
        Me.GroupBox28.Controls.Add(Me.Label57)
        Me.GroupBox28.Controls.Add(Me.textHoraFim6)
        Me.GroupBox28.Controls.Add(Me.Label58)
        Me.GroupBox28.Controls.Add(Me.textHoraFim5)
        Me.GroupBox28.Controls.Add(Me.Label59)
        Me.GroupBox28.Controls.Add(Me.textHoraFim4)
        Me.GroupBox28.Controls.Add(Me.Label60)
        Me.GroupBox28.Controls.Add(Me.textHoraFim3)
        Me.GroupBox28.Controls.Add(Me.Label61)
        Me.GroupBox28.Controls.Add(Me.textHoraFim2)
        Me.GroupBox28.Controls.Add(Me.Label62)
        Me.GroupBox28.Controls.Add(Me.textHoraFim1)
        Me.GroupBox28.Controls.Add(Me.Label63)
        Me.GroupBox28.Controls.Add(Me.textHoraIni7)
        Me.GroupBox28.Controls.Add(Me.Label56)
        Me.GroupBox28.Controls.Add(Me.textHoraIni6)
        Me.GroupBox28.Controls.Add(Me.Label55)
        Me.GroupBox28.Controls.Add(Me.textHoraIni5)
        Me.GroupBox28.Controls.Add(Me.Label54)
        Me.GroupBox28.Controls.Add(Me.textHoraIni4)
        Me.GroupBox28.Controls.Add(Me.Label53)
        Me.GroupBox28.Controls.Add(Me.textHoraIni3)
        Me.GroupBox28.Controls.Add(Me.Label52)
        Me.GroupBox28.Controls.Add(Me.textHoraIni2)
        Me.GroupBox28.Controls.Add(Me.Label51)
        Me.GroupBox28.Controls.Add(Me.textHoraIni1)
        Me.GroupBox28.Controls.Add(Me.Label50)
        Me.GroupBox28.Location = New System.Drawing.Point(19, 122)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(821, 424)
        Me.GroupBox28.TabIndex = 9
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Por dia da semana - (hh:mm:ss)"
        '
        'textHoraFim7
        '
        Me.textHoraFim7.Location = New System.Drawing.Point(307, 224)
        Me.textHoraFim7.Name = "textHoraFim7"
        Me.textHoraFim7.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim7.TabIndex = 27
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(255, 224)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(28, 17)
        Me.Label57.TabIndex = 26
        Me.Label57.Text = "até"
        '
        'textHoraFim6
        '
        Me.textHoraFim6.Location = New System.Drawing.Point(307, 195)
        Me.textHoraFim6.Name = "textHoraFim6"
        Me.textHoraFim6.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim6.TabIndex = 25
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(255, 195)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(28, 17)
        Me.Label58.TabIndex = 24
        Me.Label58.Text = "até"
        '
        'textHoraFim5
        '
        Me.textHoraFim5.Location = New System.Drawing.Point(307, 167)
        Me.textHoraFim5.Name = "textHoraFim5"
        Me.textHoraFim5.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim5.TabIndex = 23
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(255, 167)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(28, 17)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "até"
        '
        'textHoraFim4
        '
        Me.textHoraFim4.Location = New System.Drawing.Point(307, 139)
        Me.textHoraFim4.Name = "textHoraFim4"
        Me.textHoraFim4.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim4.TabIndex = 21
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(255, 139)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(28, 17)
        Me.Label60.TabIndex = 20
        Me.Label60.Text = "até"
        '
        'textHoraFim3
        '
        Me.textHoraFim3.Location = New System.Drawing.Point(307, 109)
        Me.textHoraFim3.Name = "textHoraFim3"
        Me.textHoraFim3.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim3.TabIndex = 19
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(255, 109)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(28, 17)
        Me.Label61.TabIndex = 18
        Me.Label61.Text = "até"
        '
        'textHoraFim2
        '
        Me.textHoraFim2.Location = New System.Drawing.Point(307, 81)
        Me.textHoraFim2.Name = "textHoraFim2"
        Me.textHoraFim2.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim2.TabIndex = 17
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(255, 81)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(28, 17)
        Me.Label62.TabIndex = 16
        Me.Label62.Text = "até"
        '
        'textHoraFim1
        '
        Me.textHoraFim1.Location = New System.Drawing.Point(307, 53)
        Me.textHoraFim1.Name = "textHoraFim1"
        Me.textHoraFim1.Size = New System.Drawing.Size(148, 22)
        Me.textHoraFim1.TabIndex = 15
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(255, 53)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(28, 17)
        Me.Label63.TabIndex = 14
        Me.Label63.Text = "até"
        '
        'textHoraIni7
        '
        Me.textHoraIni7.Location = New System.Drawing.Point(85, 224)
        Me.textHoraIni7.Name = "textHoraIni7"
        Me.textHoraIni7.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni7.TabIndex = 13
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(36, 56)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(44, 17)
        Me.Label56.TabIndex = 12
        Me.Label56.Text = "DOM:"
        '
        'textHoraIni6
        '
        Me.textHoraIni6.Location = New System.Drawing.Point(85, 195)
        Me.textHoraIni6.Name = "textHoraIni6"
        Me.textHoraIni6.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni6.TabIndex = 11
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(38, 223)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(39, 17)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "SAB:"
        '
        'textHoraIni5
        '
        Me.textHoraIni5.Location = New System.Drawing.Point(85, 167)
        Me.textHoraIni5.Name = "textHoraIni5"
        Me.textHoraIni5.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni5.TabIndex = 9
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(38, 195)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(39, 17)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "SEX:"
        '
        'textHoraIni4
        '
        Me.textHoraIni4.Location = New System.Drawing.Point(85, 139)
        Me.textHoraIni4.Name = "textHoraIni4"
        Me.textHoraIni4.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni4.TabIndex = 7
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(38, 167)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(36, 17)
        Me.Label53.TabIndex = 6
        Me.Label53.Text = "QUI:"
        '
        'textHoraIni3
        '
        Me.textHoraIni3.Location = New System.Drawing.Point(85, 109)
        Me.textHoraIni3.Name = "textHoraIni3"
        Me.textHoraIni3.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni3.TabIndex = 5
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(38, 137)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(42, 17)
        Me.Label52.TabIndex = 4
        Me.Label52.Text = "QUA:"
        '
        'textHoraIni2
        '
        Me.textHoraIni2.Location = New System.Drawing.Point(85, 81)
        Me.textHoraIni2.Name = "textHoraIni2"
        Me.textHoraIni2.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni2.TabIndex = 3
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(38, 109)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 17)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "TER:"
        '
        'textHoraIni1
        '
        Me.textHoraIni1.Location = New System.Drawing.Point(85, 53)
        Me.textHoraIni1.Name = "textHoraIni1"
        Me.textHoraIni1.Size = New System.Drawing.Size(148, 22)
        Me.textHoraIni1.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(38, 81)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(41, 17)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "SEG:"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.textHoraFim)
        Me.GroupBox20.Controls.Add(Me.Label40)
        Me.GroupBox20.Controls.Add(Me.textHoraIni)
        Me.GroupBox20.Controls.Add(Me.Label39)
        Me.GroupBox20.Location = New System.Drawing.Point(18, 20)
        Me.GroupBox20.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox20.Size = New System.Drawing.Size(823, 91)
        Me.GroupBox20.TabIndex = 8
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Horário de atividade - Geral"
        '
        'textHoraFim
        '
        Me.textHoraFim.Location = New System.Drawing.Point(454, 41)
        Me.textHoraFim.Margin = New System.Windows.Forms.Padding(4)
        Me.textHoraFim.Name = "textHoraFim"
        Me.textHoraFim.Size = New System.Drawing.Size(160, 22)
        Me.textHoraFim.TabIndex = 3
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(451, 20)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(93, 17)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "Horário Final:"
        '
        'textHoraIni
        '
        Me.textHoraIni.Location = New System.Drawing.Point(17, 44)
        Me.textHoraIni.Margin = New System.Windows.Forms.Padding(4)
        Me.textHoraIni.Name = "textHoraIni"
        Me.textHoraIni.Size = New System.Drawing.Size(170, 22)
        Me.textHoraIni.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 25)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(115, 17)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Horário de Início:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "*.png|*.png"
        '
        'CheckDesabilitarBotao
        '
        Me.CheckDesabilitarBotao.AutoSize = True
        Me.CheckDesabilitarBotao.Location = New System.Drawing.Point(21, 107)
        Me.CheckDesabilitarBotao.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckDesabilitarBotao.Name = "CheckDesabilitarBotao"
        Me.CheckDesabilitarBotao.Size = New System.Drawing.Size(145, 21)
        Me.CheckDesabilitarBotao.TabIndex = 2
        Me.CheckDesabilitarBotao.Text = "Desabilitar Botões"
        Me.CheckDesabilitarBotao.UseVisualStyleBackColor = True
        '
        'Skin
        '
        Me.Skin.BackgroundImage = My.Resources.Resources.BGBlue
        Me.Skin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Skin.Location = New System.Drawing.Point(13, 25)
        Me.Skin.Margin = New System.Windows.Forms.Padding(4)
        Me.Skin.Name = "Skin"
        Me.Skin.Size = New System.Drawing.Size(155, 130)
        Me.Skin.TabIndex = 0
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(885, 660)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config"
        Me.Text = "Configurações"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.BBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.NRitmo24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRitmo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupRadioAI.ResumeLayout(False)
        Me.GroupRadioAI.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
