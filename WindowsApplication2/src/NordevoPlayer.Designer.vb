Partial Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NordevoPlayer))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TimerVol = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelData = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Volume0 = New Dotnetrix.Controls.TrackBar()
        Me.Volume1 = New Dotnetrix.Controls.TrackBar()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelButao = New System.Windows.Forms.Label()
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelDwl = New System.Windows.Forms.Label()
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.BotaoShopping = New WindowsApplication2.MyPanel()
        Me.BotaoMinimizar = New WindowsApplication2.MyPanel()
        Me.HAlbum3 = New WindowsApplication2.MyPanel()
        Me.HAlbum2 = New WindowsApplication2.MyPanel()
        Me.HAlbum1 = New WindowsApplication2.MyPanel()
        Me.BRitmo = New WindowsApplication2.MyTrackBar()
        Me.PainelVolume2 = New WindowsApplication2.MyPanel()
        Me.PainelVolume = New WindowsApplication2.MyPanel()
        Me.BVolume = New Dotnetrix.Controls.TrackBar()
        Me.Espelho = New WindowsApplication2.MyPanel()
        Me.BMusica3 = New WindowsApplication2.MyPanel()
        Me.LabelMusica3 = New System.Windows.Forms.Label()
        Me.LabelArtista3 = New System.Windows.Forms.Label()
        Me.BMusica2 = New WindowsApplication2.MyPanel()
        Me.LabelMusica2 = New System.Windows.Forms.Label()
        Me.LabelArtista2 = New System.Windows.Forms.Label()
        Me.BMusica1 = New WindowsApplication2.MyPanel()
        Me.LabelMusica = New System.Windows.Forms.Label()
        Me.LabelDur = New System.Windows.Forms.Label()
        Me.LabelArtista = New System.Windows.Forms.Label()
        Me.Album1 = New WindowsApplication2.MyPanel()
        Me.MyPanel3 = New WindowsApplication2.MyPanel()
        Me.BotaoFerramentas = New WindowsApplication2.MyPanel()
        Me.BotaoFechar = New WindowsApplication2.MyPanel()
        Me.BotaoVolume = New WindowsApplication2.MyPanel()
        Me.Barra2 = New WindowsApplication2.MyPanel()
        Me.BotaoAvancar = New WindowsApplication2.MyPanel()
        Me.BotaoPause = New WindowsApplication2.MyPanel()
        Me.Barra1 = New WindowsApplication2.MyPanel()
        Me.BotaoQuarentena = New WindowsApplication2.MyPanel()
        Me.BotaoAprovado = New WindowsApplication2.MyPanel()
        Me.MyPanel1 = New WindowsApplication2.MyPanel()
        Me.Album2 = New WindowsApplication2.MyPanel()
        Me.Album3 = New WindowsApplication2.MyPanel()
        Me.Espelho2 = New WindowsApplication2.MyPanel()
        Me.Espelho3 = New WindowsApplication2.MyPanel()
        CType(Me.Volume0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Volume1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PainelVolume.SuspendLayout()
        CType(Me.BVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BMusica3.SuspendLayout()
        Me.BMusica2.SuspendLayout()
        Me.BMusica1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(473, 437)
        Me.ShapeContainer1.TabIndex = 3
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderWidth = 3
        Me.RectangleShape1.CornerRadius = 25
        Me.RectangleShape1.Location = New System.Drawing.Point(0, 0)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.SelectionColor = System.Drawing.Color.Transparent
        Me.RectangleShape1.Size = New System.Drawing.Size(355, 354)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(28, 80)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 33)
        Me.Label1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(52, 316)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 19)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "RELAX"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(355, 316)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 19)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "PUMP"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerVol
        '
        Me.TimerVol.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(20, 414)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'LabelData
        '
        Me.LabelData.AutoSize = True
        Me.LabelData.BackColor = System.Drawing.Color.Transparent
        Me.LabelData.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelData.ForeColor = System.Drawing.Color.White
        Me.LabelData.Location = New System.Drawing.Point(247, 15)
        Me.LabelData.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelData.Name = "LabelData"
        Me.LabelData.Size = New System.Drawing.Size(85, 17)
        Me.LabelData.TabIndex = 29
        Me.LabelData.Text = "25/07 | 18:54"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(20, 414)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 17)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.ForeColor = System.Drawing.Color.White
        Me.Check1.Location = New System.Drawing.Point(251, 55)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(113, 21)
        Me.Check1.TabIndex = 37
        Me.Check1.TabStop = False
        Me.Check1.Text = "SoundDebug"
        Me.Check1.UseVisualStyleBackColor = False
        Me.Check1.Visible = False
        '
        'Volume0
        '
        Me.Volume0.BackColor = System.Drawing.Color.Transparent
        Me.Volume0.LargeChange = 10
        Me.Volume0.Location = New System.Drawing.Point(251, 76)
        Me.Volume0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Volume0.Maximum = 100
        Me.Volume0.Name = "Volume0"
        Me.Volume0.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Volume0.Size = New System.Drawing.Size(56, 62)
        Me.Volume0.TabIndex = 38
        Me.Volume0.TabStop = False
        Me.Volume0.Value = 70
        Me.Volume0.Visible = False
        '
        'Volume1
        '
        Me.Volume1.BackColor = System.Drawing.Color.Transparent
        Me.Volume1.LargeChange = 10
        Me.Volume1.Location = New System.Drawing.Point(301, 76)
        Me.Volume1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Volume1.Maximum = 100
        Me.Volume1.Name = "Volume1"
        Me.Volume1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Volume1.Size = New System.Drawing.Size(56, 62)
        Me.Volume1.TabIndex = 39
        Me.Volume1.TabStop = False
        Me.Volume1.Value = 70
        Me.Volume1.Visible = False
        '
        'LabelButao
        '
        Me.LabelButao.AutoSize = True
        Me.LabelButao.BackColor = System.Drawing.Color.Transparent
        Me.LabelButao.ForeColor = System.Drawing.Color.White
        Me.LabelButao.Location = New System.Drawing.Point(53, 414)
        Me.LabelButao.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelButao.Name = "LabelButao"
        Me.LabelButao.Size = New System.Drawing.Size(51, 17)
        Me.LabelButao.TabIndex = 40
        Me.LabelButao.Text = "Label6"
        Me.LabelButao.Visible = False
        '
        'Timer6
        '
        Me.Timer6.Interval = 3000
        '
        'LabelDwl
        '
        Me.LabelDwl.AutoSize = True
        Me.LabelDwl.BackColor = System.Drawing.Color.Transparent
        Me.LabelDwl.ForeColor = System.Drawing.Color.White
        Me.LabelDwl.Location = New System.Drawing.Point(32, 122)
        Me.LabelDwl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDwl.Name = "LabelDwl"
        Me.LabelDwl.Size = New System.Drawing.Size(0, 17)
        Me.LabelDwl.TabIndex = 41
        '
        'Timer8
        '
        Me.Timer8.Interval = 60000
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(273, 412)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 17)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Suporte: 00 0000-0000"
        '
        'Timer9
        '
        Me.Timer9.Interval = 60000
        '
        'BotaoShopping
        '
        Me.BotaoShopping.BackColor = System.Drawing.Color.Transparent
        Me.BotaoShopping.BackgroundImage = My.Resources.Resources.Botao_Volume_Normal
        Me.BotaoShopping.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoShopping.Location = New System.Drawing.Point(344, 10)
        Me.BotaoShopping.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoShopping.Name = "BotaoShopping"
        Me.BotaoShopping.Size = New System.Drawing.Size(27, 25)
        Me.BotaoShopping.TabIndex = 43
        Me.BotaoShopping.Visible = False
        '
        'BotaoMinimizar
        '
        Me.BotaoMinimizar.BackColor = System.Drawing.Color.Transparent
        Me.BotaoMinimizar.BackgroundImage = My.Resources.Resources.Botao_Minimizar_Normal
        Me.BotaoMinimizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoMinimizar.Location = New System.Drawing.Point(375, 17)
        Me.BotaoMinimizar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoMinimizar.Name = "BotaoMinimizar"
        Me.BotaoMinimizar.Size = New System.Drawing.Size(25, 12)
        Me.BotaoMinimizar.TabIndex = 35
        '
        'HAlbum3
        '
        Me.HAlbum3.BackColor = System.Drawing.Color.Transparent
        Me.HAlbum3.BackgroundImage = My.Resources.Resources._01
        Me.HAlbum3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HAlbum3.Location = New System.Drawing.Point(167, 116)
        Me.HAlbum3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.HAlbum3.Name = "HAlbum3"
        Me.HAlbum3.Size = New System.Drawing.Size(36, 38)
        Me.HAlbum3.TabIndex = 32
        Me.HAlbum3.Visible = False
        '
        'HAlbum2
        '
        Me.HAlbum2.BackColor = System.Drawing.Color.Transparent
        Me.HAlbum2.BackgroundImage = My.Resources.Resources._02
        Me.HAlbum2.Location = New System.Drawing.Point(123, 116)
        Me.HAlbum2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.HAlbum2.Name = "HAlbum2"
        Me.HAlbum2.Size = New System.Drawing.Size(36, 38)
        Me.HAlbum2.TabIndex = 31
        Me.HAlbum2.Visible = False
        '
        'HAlbum1
        '
        Me.HAlbum1.BackColor = System.Drawing.Color.Transparent
        Me.HAlbum1.BackgroundImage = My.Resources.Resources._03
        Me.HAlbum1.Location = New System.Drawing.Point(79, 116)
        Me.HAlbum1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.HAlbum1.Name = "HAlbum1"
        Me.HAlbum1.Size = New System.Drawing.Size(36, 38)
        Me.HAlbum1.TabIndex = 30
        Me.HAlbum1.Visible = False
        '
        'BRitmo
        '
        Me.BRitmo.BackColor = System.Drawing.Color.Transparent
        Me.BRitmo.LargeChange = 5
        Me.BRitmo.Location = New System.Drawing.Point(112, 308)
        Me.BRitmo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BRitmo.Maximum = 100
        Me.BRitmo.Minimum = 0
        Me.BRitmo.Name = "BRitmo"
        Me.BRitmo.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BRitmo.Size = New System.Drawing.Size(243, 38)
        Me.BRitmo.SmallChange = 1
        Me.BRitmo.TabIndex = 27
        Me.BRitmo.TickFrequency = 1
        Me.BRitmo.TickStyle = System.Windows.Forms.TickStyle.BottomRight
        Me.BRitmo.Value = 50
        '
        'PainelVolume2
        '
        Me.PainelVolume2.BackColor = System.Drawing.Color.Transparent
        Me.PainelVolume2.Location = New System.Drawing.Point(363, 340)
        Me.PainelVolume2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PainelVolume2.Name = "PainelVolume2"
        Me.PainelVolume2.Size = New System.Drawing.Size(55, 20)
        Me.PainelVolume2.TabIndex = 26
        Me.PainelVolume2.Visible = False
        '
        'PainelVolume
        '
        Me.PainelVolume.BackColor = System.Drawing.Color.Transparent
        Me.PainelVolume.Controls.Add(Me.BVolume)
        Me.PainelVolume.Location = New System.Drawing.Point(416, 315)
        Me.PainelVolume.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PainelVolume.Name = "PainelVolume"
        Me.PainelVolume.Size = New System.Drawing.Size(40, 94)
        Me.PainelVolume.TabIndex = 25
        Me.PainelVolume.Visible = False
        '
        'BVolume
        '
        Me.BVolume.LargeChange = 10
        Me.BVolume.Location = New System.Drawing.Point(9, 0)
        Me.BVolume.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BVolume.Maximum = 100
        Me.BVolume.Name = "BVolume"
        Me.BVolume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BVolume.Size = New System.Drawing.Size(56, 90)
        Me.BVolume.TabIndex = 0
        Me.BVolume.TabStop = False
        Me.BVolume.Value = 70
        '
        'Espelho
        '
        Me.Espelho.BackColor = System.Drawing.Color.Transparent
        Me.Espelho.Location = New System.Drawing.Point(104, 271)
        Me.Espelho.Margin = New System.Windows.Forms.Padding(0)
        Me.Espelho.Name = "Espelho"
        Me.Espelho.Size = New System.Drawing.Size(125, 38)
        Me.Espelho.TabIndex = 22
        '
        'BMusica3
        '
        Me.BMusica3.BackColor = System.Drawing.Color.Black
        Me.BMusica3.Controls.Add(Me.LabelMusica3)
        Me.BMusica3.Controls.Add(Me.LabelArtista3)
        Me.BMusica3.Location = New System.Drawing.Point(252, 240)
        Me.BMusica3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BMusica3.Name = "BMusica3"
        Me.BMusica3.Size = New System.Drawing.Size(196, 43)
        Me.BMusica3.TabIndex = 21
        '
        'LabelMusica3
        '
        Me.LabelMusica3.AutoSize = True
        Me.LabelMusica3.BackColor = System.Drawing.Color.Transparent
        Me.LabelMusica3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMusica3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelMusica3.Location = New System.Drawing.Point(7, 23)
        Me.LabelMusica3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelMusica3.Name = "LabelMusica3"
        Me.LabelMusica3.Size = New System.Drawing.Size(0, 16)
        Me.LabelMusica3.TabIndex = 5
        '
        'LabelArtista3
        '
        Me.LabelArtista3.AutoSize = True
        Me.LabelArtista3.BackColor = System.Drawing.Color.Transparent
        Me.LabelArtista3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtista3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelArtista3.Location = New System.Drawing.Point(5, 5)
        Me.LabelArtista3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelArtista3.Name = "LabelArtista3"
        Me.LabelArtista3.Size = New System.Drawing.Size(0, 18)
        Me.LabelArtista3.TabIndex = 3
        '
        'BMusica2
        '
        Me.BMusica2.BackColor = System.Drawing.Color.Black
        Me.BMusica2.Controls.Add(Me.LabelMusica2)
        Me.BMusica2.Controls.Add(Me.LabelArtista2)
        Me.BMusica2.Location = New System.Drawing.Point(252, 193)
        Me.BMusica2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BMusica2.Name = "BMusica2"
        Me.BMusica2.Size = New System.Drawing.Size(196, 43)
        Me.BMusica2.TabIndex = 21
        '
        'LabelMusica2
        '
        Me.LabelMusica2.AutoSize = True
        Me.LabelMusica2.BackColor = System.Drawing.Color.Transparent
        Me.LabelMusica2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMusica2.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelMusica2.Location = New System.Drawing.Point(5, 25)
        Me.LabelMusica2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelMusica2.Name = "LabelMusica2"
        Me.LabelMusica2.Size = New System.Drawing.Size(0, 16)
        Me.LabelMusica2.TabIndex = 5
        '
        'LabelArtista2
        '
        Me.LabelArtista2.AutoSize = True
        Me.LabelArtista2.BackColor = System.Drawing.Color.Transparent
        Me.LabelArtista2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtista2.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelArtista2.Location = New System.Drawing.Point(4, 6)
        Me.LabelArtista2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelArtista2.Name = "LabelArtista2"
        Me.LabelArtista2.Size = New System.Drawing.Size(0, 18)
        Me.LabelArtista2.TabIndex = 3
        '
        'BMusica1
        '
        Me.BMusica1.BackColor = System.Drawing.Color.Black
        Me.BMusica1.Controls.Add(Me.LabelMusica)
        Me.BMusica1.Controls.Add(Me.LabelDur)
        Me.BMusica1.Controls.Add(Me.LabelArtista)
        Me.BMusica1.Location = New System.Drawing.Point(252, 146)
        Me.BMusica1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BMusica1.Name = "BMusica1"
        Me.BMusica1.Size = New System.Drawing.Size(196, 43)
        Me.BMusica1.TabIndex = 20
        '
        'LabelMusica
        '
        Me.LabelMusica.AutoSize = True
        Me.LabelMusica.BackColor = System.Drawing.Color.Transparent
        Me.LabelMusica.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMusica.ForeColor = System.Drawing.Color.White
        Me.LabelMusica.Location = New System.Drawing.Point(5, 25)
        Me.LabelMusica.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelMusica.Name = "LabelMusica"
        Me.LabelMusica.Size = New System.Drawing.Size(0, 16)
        Me.LabelMusica.TabIndex = 2
        '
        'LabelDur
        '
        Me.LabelDur.BackColor = System.Drawing.Color.Transparent
        Me.LabelDur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.LabelDur.Location = New System.Drawing.Point(144, 6)
        Me.LabelDur.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDur.Name = "LabelDur"
        Me.LabelDur.Size = New System.Drawing.Size(52, 16)
        Me.LabelDur.TabIndex = 1
        '
        'LabelArtista
        '
        Me.LabelArtista.AutoSize = True
        Me.LabelArtista.BackColor = System.Drawing.Color.Transparent
        Me.LabelArtista.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtista.ForeColor = System.Drawing.Color.White
        Me.LabelArtista.Location = New System.Drawing.Point(4, 6)
        Me.LabelArtista.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelArtista.Name = "LabelArtista"
        Me.LabelArtista.Size = New System.Drawing.Size(0, 18)
        Me.LabelArtista.TabIndex = 0
        '
        'Album1
        '
        Me.Album1.BackColor = System.Drawing.Color.Transparent
        Me.Album1.BackgroundImage = My.Resources.Resources._01
        Me.Album1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Album1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Album1.Location = New System.Drawing.Point(104, 158)
        Me.Album1.Margin = New System.Windows.Forms.Padding(0)
        Me.Album1.Name = "Album1"
        Me.Album1.Size = New System.Drawing.Size(125, 114)
        Me.Album1.TabIndex = 19
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel3.BackgroundImage = My.Resources.Resources.Nordevo_Player
        Me.MyPanel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MyPanel3.Location = New System.Drawing.Point(24, 43)
        Me.MyPanel3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(220, 43)
        Me.MyPanel3.TabIndex = 18
        '
        'BotaoFerramentas
        '
        Me.BotaoFerramentas.BackColor = System.Drawing.Color.Transparent
        Me.BotaoFerramentas.BackgroundImage = My.Resources.Resources.Botao_Ferramentas
        Me.BotaoFerramentas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotaoFerramentas.Location = New System.Drawing.Point(403, 11)
        Me.BotaoFerramentas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoFerramentas.Name = "BotaoFerramentas"
        Me.BotaoFerramentas.Size = New System.Drawing.Size(24, 25)
        Me.BotaoFerramentas.TabIndex = 13
        '
        'BotaoFechar
        '
        Me.BotaoFechar.BackColor = System.Drawing.Color.Transparent
        Me.BotaoFechar.BackgroundImage = My.Resources.Resources.Botao_Fechar
        Me.BotaoFechar.Location = New System.Drawing.Point(429, 11)
        Me.BotaoFechar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoFechar.Name = "BotaoFechar"
        Me.BotaoFechar.Size = New System.Drawing.Size(24, 25)
        Me.BotaoFechar.TabIndex = 12
        '
        'BotaoVolume
        '
        Me.BotaoVolume.BackColor = System.Drawing.Color.Transparent
        Me.BotaoVolume.BackgroundImage = My.Resources.Resources.Botao_Volume_Normal
        Me.BotaoVolume.Location = New System.Drawing.Point(363, 359)
        Me.BotaoVolume.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoVolume.Name = "BotaoVolume"
        Me.BotaoVolume.Size = New System.Drawing.Size(52, 47)
        Me.BotaoVolume.TabIndex = 9
        '
        'Barra2
        '
        Me.Barra2.BackColor = System.Drawing.Color.White
        Me.Barra2.Location = New System.Drawing.Point(333, 351)
        Me.Barra2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra2.Name = "Barra2"
        Me.Barra2.Size = New System.Drawing.Size(4, 55)
        Me.Barra2.TabIndex = 8
        '
        'BotaoAvancar
        '
        Me.BotaoAvancar.BackColor = System.Drawing.Color.Transparent
        Me.BotaoAvancar.BackgroundImage = My.Resources.Resources.Botao_Avancar_Normal
        Me.BotaoAvancar.Location = New System.Drawing.Point(257, 363)
        Me.BotaoAvancar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoAvancar.Name = "BotaoAvancar"
        Me.BotaoAvancar.Size = New System.Drawing.Size(59, 39)
        Me.BotaoAvancar.TabIndex = 7
        '
        'BotaoPause
        '
        Me.BotaoPause.BackColor = System.Drawing.Color.Transparent
        Me.BotaoPause.BackgroundImage = My.Resources.Resources.Botao_Pause_Normal
        Me.BotaoPause.Location = New System.Drawing.Point(211, 361)
        Me.BotaoPause.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoPause.Name = "BotaoPause"
        Me.BotaoPause.Size = New System.Drawing.Size(40, 43)
        Me.BotaoPause.TabIndex = 6
        '
        'Barra1
        '
        Me.Barra1.BackColor = System.Drawing.Color.White
        Me.Barra1.Location = New System.Drawing.Point(184, 352)
        Me.Barra1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra1.Name = "Barra1"
        Me.Barra1.Size = New System.Drawing.Size(4, 55)
        Me.Barra1.TabIndex = 5
        '
        'BotaoQuarentena
        '
        Me.BotaoQuarentena.BackColor = System.Drawing.Color.Transparent
        Me.BotaoQuarentena.BackgroundImage = My.Resources.Resources.Botao_Quarentena_Normal
        Me.BotaoQuarentena.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BotaoQuarentena.Location = New System.Drawing.Point(105, 357)
        Me.BotaoQuarentena.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BotaoQuarentena.Name = "BotaoQuarentena"
        Me.BotaoQuarentena.Size = New System.Drawing.Size(59, 54)
        Me.BotaoQuarentena.TabIndex = 4
        '
        'BotaoAprovado
        '
        Me.BotaoAprovado.BackColor = System.Drawing.Color.Transparent
        Me.BotaoAprovado.BackgroundImage = My.Resources.Resources.Aprovado_Normal
        Me.BotaoAprovado.Location = New System.Drawing.Point(45, 362)
        Me.BotaoAprovado.Margin = New System.Windows.Forms.Padding(0)
        Me.BotaoAprovado.Name = "BotaoAprovado"
        Me.BotaoAprovado.Size = New System.Drawing.Size(51, 43)
        Me.BotaoAprovado.TabIndex = 2
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.BackgroundImage = My.Resources.Resources.Logo
        Me.MyPanel1.Location = New System.Drawing.Point(365, 58)
        Me.MyPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(83, 54)
        Me.MyPanel1.TabIndex = 0
        '
        'Album2
        '
        Me.Album2.BackColor = System.Drawing.Color.Transparent
        Me.Album2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Album2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Album2.Location = New System.Drawing.Point(61, 175)
        Me.Album2.Margin = New System.Windows.Forms.Padding(0)
        Me.Album2.Name = "Album2"
        Me.Album2.Size = New System.Drawing.Size(86, 81)
        Me.Album2.TabIndex = 23
        '
        'Album3
        '
        Me.Album3.BackColor = System.Drawing.Color.Transparent
        Me.Album3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Album3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Album3.Location = New System.Drawing.Point(36, 190)
        Me.Album3.Margin = New System.Windows.Forms.Padding(0)
        Me.Album3.Name = "Album3"
        Me.Album3.Size = New System.Drawing.Size(49, 46)
        Me.Album3.TabIndex = 24
        '
        'Espelho2
        '
        Me.Espelho2.BackColor = System.Drawing.Color.Transparent
        Me.Espelho2.Location = New System.Drawing.Point(61, 256)
        Me.Espelho2.Margin = New System.Windows.Forms.Padding(0)
        Me.Espelho2.Name = "Espelho2"
        Me.Espelho2.Size = New System.Drawing.Size(87, 38)
        Me.Espelho2.TabIndex = 33
        '
        'Espelho3
        '
        Me.Espelho3.BackColor = System.Drawing.Color.Transparent
        Me.Espelho3.Location = New System.Drawing.Point(36, 236)
        Me.Espelho3.Margin = New System.Windows.Forms.Padding(0)
        Me.Espelho3.Name = "Espelho3"
        Me.Espelho3.Size = New System.Drawing.Size(49, 38)
        Me.Espelho3.TabIndex = 34
        '
        'NordevoPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImage = My.Resources.Resources.BGBlue
        Me.ClientSize = New System.Drawing.Size(473, 437)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BotaoShopping)
        Me.Controls.Add(Me.LabelDwl)
        Me.Controls.Add(Me.LabelButao)
        Me.Controls.Add(Me.Volume1)
        Me.Controls.Add(Me.Volume0)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BotaoMinimizar)
        Me.Controls.Add(Me.HAlbum3)
        Me.Controls.Add(Me.HAlbum2)
        Me.Controls.Add(Me.HAlbum1)
        Me.Controls.Add(Me.LabelData)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BRitmo)
        Me.Controls.Add(Me.PainelVolume2)
        Me.Controls.Add(Me.PainelVolume)
        Me.Controls.Add(Me.Espelho)
        Me.Controls.Add(Me.BMusica3)
        Me.Controls.Add(Me.BMusica2)
        Me.Controls.Add(Me.BMusica1)
        Me.Controls.Add(Me.Album1)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.BotaoFerramentas)
        Me.Controls.Add(Me.BotaoFechar)
        Me.Controls.Add(Me.BotaoVolume)
        Me.Controls.Add(Me.Barra2)
        Me.Controls.Add(Me.BotaoAvancar)
        Me.Controls.Add(Me.BotaoPause)
        Me.Controls.Add(Me.Barra1)
        Me.Controls.Add(Me.BotaoQuarentena)
        Me.Controls.Add(Me.BotaoAprovado)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.Album2)
        Me.Controls.Add(Me.Album3)
        Me.Controls.Add(Me.Espelho2)
        Me.Controls.Add(Me.Espelho3)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NordevoPlayer"
        Me.Opacity = 0.95R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nordevo Player"
        Me.TransparencyKey = System.Drawing.Color.Gray
        CType(Me.Volume0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Volume1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PainelVolume.ResumeLayout(False)
        Me.PainelVolume.PerformLayout()
        CType(Me.BVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BMusica3.ResumeLayout(False)
        Me.BMusica3.PerformLayout()
        Me.BMusica2.ResumeLayout(False)
        Me.BMusica2.PerformLayout()
        Me.BMusica1.ResumeLayout(False)
        Me.BMusica1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
