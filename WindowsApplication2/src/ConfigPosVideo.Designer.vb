<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigPosVideo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.VideoY = New System.Windows.Forms.NumericUpDown
        Me.VideoX = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.VideoH = New System.Windows.Forms.NumericUpDown
        Me.VideoW = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.VideoJanela = New System.Windows.Forms.ComboBox
        Me.VideoMenu = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.VideoY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VideoH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.VideoY)
        Me.GroupBox1.Controls.Add(Me.VideoX)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(269, 79)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Posição"
        '
        'VideoY
        '
        Me.VideoY.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.VideoY.Location = New System.Drawing.Point(35, 45)
        Me.VideoY.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VideoY.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.VideoY.Name = "VideoY"
        Me.VideoY.Size = New System.Drawing.Size(104, 20)
        Me.VideoY.TabIndex = 2
        '
        'VideoX
        '
        Me.VideoX.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.VideoX.Location = New System.Drawing.Point(35, 19)
        Me.VideoX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VideoX.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.VideoX.Name = "VideoX"
        Me.VideoX.Size = New System.Drawing.Size(105, 20)
        Me.VideoX.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VideoH)
        Me.GroupBox2.Controls.Add(Me.VideoW)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 92)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 76)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tamanho"
        '
        'VideoH
        '
        Me.VideoH.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.VideoH.Location = New System.Drawing.Point(31, 48)
        Me.VideoH.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VideoH.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.VideoH.Name = "VideoH"
        Me.VideoH.Size = New System.Drawing.Size(104, 20)
        Me.VideoH.TabIndex = 1
        Me.VideoH.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'VideoW
        '
        Me.VideoW.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.VideoW.Location = New System.Drawing.Point(32, 19)
        Me.VideoW.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VideoW.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.VideoW.Name = "VideoW"
        Me.VideoW.Size = New System.Drawing.Size(104, 20)
        Me.VideoW.TabIndex = 0
        Me.VideoW.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VideoMenu)
        Me.GroupBox3.Controls.Add(Me.VideoJanela)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 174)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(267, 79)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Janela"
        '
        'VideoJanela
        '
        Me.VideoJanela.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VideoJanela.FormattingEnabled = True
        Me.VideoJanela.Location = New System.Drawing.Point(32, 19)
        Me.VideoJanela.Name = "VideoJanela"
        Me.VideoJanela.Size = New System.Drawing.Size(199, 21)
        Me.VideoJanela.TabIndex = 0
        '
        'VideoMenu
        '
        Me.VideoMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VideoMenu.FormattingEnabled = True
        Me.VideoMenu.Location = New System.Drawing.Point(32, 46)
        Me.VideoMenu.Name = "VideoMenu"
        Me.VideoMenu.Size = New System.Drawing.Size(199, 21)
        Me.VideoMenu.TabIndex = 1
        '
        'ConfigPosVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 278)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ConfigPosVideo"
        Me.Text = "ConfigPosVideo"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.VideoY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VideoH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VideoY As System.Windows.Forms.NumericUpDown
    Friend WithEvents VideoX As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VideoH As System.Windows.Forms.NumericUpDown
    Friend WithEvents VideoW As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents VideoJanela As System.Windows.Forms.ComboBox
    Friend WithEvents VideoMenu As System.Windows.Forms.ComboBox
End Class
