<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Especial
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
        Me.components = New System.ComponentModel.Container()
        Me.ListEspecial = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonVH1 = New System.Windows.Forms.Button()
        Me.ButtonVH2 = New System.Windows.Forms.Button()
        Me.ButtonVH3 = New System.Windows.Forms.Button()
        Me.ButtonVH4 = New System.Windows.Forms.Button()
        Me.ButtonVH5 = New System.Windows.Forms.Button()
        Me.ButtonVH6 = New System.Windows.Forms.Button()
        Me.ButtonEmergencia = New System.Windows.Forms.Button()
        Me.ButtonVH7 = New System.Windows.Forms.Button()
        Me.ButtonVH8 = New System.Windows.Forms.Button()
        Me.ButtonVH9 = New System.Windows.Forms.Button()
        Me.ButtonVH10 = New System.Windows.Forms.Button()
        Me.PanelReproducao = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.OpSequencial = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelShopping = New System.Windows.Forms.Panel()
        Me.PanelVinhetas = New System.Windows.Forms.Panel()
        Me.ListVinhetas = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelReproducao.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelShopping.SuspendLayout()
        Me.PanelVinhetas.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListEspecial
        '
        Me.ListEspecial.BackColor = System.Drawing.Color.Black
        Me.ListEspecial.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListEspecial.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListEspecial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ListEspecial.FormattingEnabled = True
        Me.ListEspecial.ItemHeight = 18
        Me.ListEspecial.Location = New System.Drawing.Point(6, 53)
        Me.ListEspecial.Name = "ListEspecial"
        Me.ListEspecial.Size = New System.Drawing.Size(281, 378)
        Me.ListEspecial.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(295, 25)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Lançar Placa"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ButtonVH1
        '
        Me.ButtonVH1.Location = New System.Drawing.Point(3, 53)
        Me.ButtonVH1.Name = "ButtonVH1"
        Me.ButtonVH1.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH1.TabIndex = 8
        Me.ButtonVH1.Text = "Button3"
        Me.ButtonVH1.UseVisualStyleBackColor = True
        Me.ButtonVH1.Visible = False
        '
        'ButtonVH2
        '
        Me.ButtonVH2.Location = New System.Drawing.Point(3, 84)
        Me.ButtonVH2.Name = "ButtonVH2"
        Me.ButtonVH2.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH2.TabIndex = 9
        Me.ButtonVH2.Text = "Button4"
        Me.ButtonVH2.UseVisualStyleBackColor = True
        Me.ButtonVH2.Visible = False
        '
        'ButtonVH3
        '
        Me.ButtonVH3.Location = New System.Drawing.Point(3, 115)
        Me.ButtonVH3.Name = "ButtonVH3"
        Me.ButtonVH3.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH3.TabIndex = 10
        Me.ButtonVH3.Text = "Button5"
        Me.ButtonVH3.UseVisualStyleBackColor = True
        Me.ButtonVH3.Visible = False
        '
        'ButtonVH4
        '
        Me.ButtonVH4.Location = New System.Drawing.Point(3, 146)
        Me.ButtonVH4.Name = "ButtonVH4"
        Me.ButtonVH4.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH4.TabIndex = 11
        Me.ButtonVH4.Text = "Button6"
        Me.ButtonVH4.UseVisualStyleBackColor = True
        Me.ButtonVH4.Visible = False
        '
        'ButtonVH5
        '
        Me.ButtonVH5.Location = New System.Drawing.Point(3, 177)
        Me.ButtonVH5.Name = "ButtonVH5"
        Me.ButtonVH5.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH5.TabIndex = 12
        Me.ButtonVH5.Text = "Button7"
        Me.ButtonVH5.UseVisualStyleBackColor = True
        Me.ButtonVH5.Visible = False
        '
        'ButtonVH6
        '
        Me.ButtonVH6.Location = New System.Drawing.Point(3, 208)
        Me.ButtonVH6.Name = "ButtonVH6"
        Me.ButtonVH6.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH6.TabIndex = 13
        Me.ButtonVH6.Text = "Button8"
        Me.ButtonVH6.UseVisualStyleBackColor = True
        Me.ButtonVH6.Visible = False
        '
        'ButtonEmergencia
        '
        Me.ButtonEmergencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEmergencia.ForeColor = System.Drawing.Color.Red
        Me.ButtonEmergencia.Location = New System.Drawing.Point(3, 440)
        Me.ButtonEmergencia.Name = "ButtonEmergencia"
        Me.ButtonEmergencia.Size = New System.Drawing.Size(295, 25)
        Me.ButtonEmergencia.TabIndex = 14
        Me.ButtonEmergencia.Text = "Modo Emergência"
        Me.ButtonEmergencia.UseVisualStyleBackColor = True
        '
        'ButtonVH7
        '
        Me.ButtonVH7.Location = New System.Drawing.Point(3, 239)
        Me.ButtonVH7.Name = "ButtonVH7"
        Me.ButtonVH7.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH7.TabIndex = 19
        Me.ButtonVH7.Text = "Button8"
        Me.ButtonVH7.UseVisualStyleBackColor = True
        Me.ButtonVH7.Visible = False
        '
        'ButtonVH8
        '
        Me.ButtonVH8.Location = New System.Drawing.Point(3, 270)
        Me.ButtonVH8.Name = "ButtonVH8"
        Me.ButtonVH8.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH8.TabIndex = 20
        Me.ButtonVH8.Text = "Button8"
        Me.ButtonVH8.UseVisualStyleBackColor = True
        Me.ButtonVH8.Visible = False
        '
        'ButtonVH9
        '
        Me.ButtonVH9.Location = New System.Drawing.Point(3, 301)
        Me.ButtonVH9.Name = "ButtonVH9"
        Me.ButtonVH9.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH9.TabIndex = 21
        Me.ButtonVH9.Text = "Button8"
        Me.ButtonVH9.UseVisualStyleBackColor = True
        Me.ButtonVH9.Visible = False
        '
        'ButtonVH10
        '
        Me.ButtonVH10.Location = New System.Drawing.Point(3, 332)
        Me.ButtonVH10.Name = "ButtonVH10"
        Me.ButtonVH10.Size = New System.Drawing.Size(295, 25)
        Me.ButtonVH10.TabIndex = 22
        Me.ButtonVH10.Text = "Button8"
        Me.ButtonVH10.UseVisualStyleBackColor = True
        Me.ButtonVH10.Visible = False
        '
        'PanelReproducao
        '
        Me.PanelReproducao.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelReproducao.Controls.Add(Me.GroupBox1)
        Me.PanelReproducao.Controls.Add(Me.Button2)
        Me.PanelReproducao.Controls.Add(Me.Label2)
        Me.PanelReproducao.Controls.Add(Me.ListEspecial)
        Me.PanelReproducao.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelReproducao.Location = New System.Drawing.Point(633, 0)
        Me.PanelReproducao.Name = "PanelReproducao"
        Me.PanelReproducao.Size = New System.Drawing.Size(333, 476)
        Me.PanelReproducao.TabIndex = 23
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.OpSequencial)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(174, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(281, 82)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forma de Reprodução"
        Me.GroupBox1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(17, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Intercalado"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'OpSequencial
        '
        Me.OpSequencial.AutoSize = True
        Me.OpSequencial.Checked = True
        Me.OpSequencial.Location = New System.Drawing.Point(17, 19)
        Me.OpSequencial.Name = "OpSequencial"
        Me.OpSequencial.Size = New System.Drawing.Size(88, 17)
        Me.OpSequencial.TabIndex = 0
        Me.OpSequencial.TabStop = True
        Me.OpSequencial.Text = "Sequencial"
        Me.OpSequencial.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(6, 435)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(281, 29)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "TOCAR AGORA"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 26)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Lista de Reprodução:"
        '
        'PanelShopping
        '
        Me.PanelShopping.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelShopping.Controls.Add(Me.Button1)
        Me.PanelShopping.Controls.Add(Me.ButtonVH4)
        Me.PanelShopping.Controls.Add(Me.ButtonEmergencia)
        Me.PanelShopping.Controls.Add(Me.ButtonVH10)
        Me.PanelShopping.Controls.Add(Me.ButtonVH1)
        Me.PanelShopping.Controls.Add(Me.ButtonVH9)
        Me.PanelShopping.Controls.Add(Me.ButtonVH2)
        Me.PanelShopping.Controls.Add(Me.ButtonVH8)
        Me.PanelShopping.Controls.Add(Me.ButtonVH3)
        Me.PanelShopping.Controls.Add(Me.ButtonVH7)
        Me.PanelShopping.Controls.Add(Me.ButtonVH5)
        Me.PanelShopping.Controls.Add(Me.ButtonVH6)
        Me.PanelShopping.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelShopping.Location = New System.Drawing.Point(0, 0)
        Me.PanelShopping.Name = "PanelShopping"
        Me.PanelShopping.Size = New System.Drawing.Size(306, 476)
        Me.PanelShopping.TabIndex = 24
        '
        'PanelVinhetas
        '
        Me.PanelVinhetas.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelVinhetas.Controls.Add(Me.ListVinhetas)
        Me.PanelVinhetas.Controls.Add(Me.Label1)
        Me.PanelVinhetas.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelVinhetas.Location = New System.Drawing.Point(306, 0)
        Me.PanelVinhetas.Name = "PanelVinhetas"
        Me.PanelVinhetas.Size = New System.Drawing.Size(327, 476)
        Me.PanelVinhetas.TabIndex = 25
        '
        'ListVinhetas
        '
        Me.ListVinhetas.BackColor = System.Drawing.Color.Black
        Me.ListVinhetas.ForeColor = System.Drawing.Color.White
        Me.ListVinhetas.Location = New System.Drawing.Point(11, 53)
        Me.ListVinhetas.MultiSelect = False
        Me.ListVinhetas.Name = "ListVinhetas"
        Me.ListVinhetas.Size = New System.Drawing.Size(301, 412)
        Me.ListVinhetas.TabIndex = 6
        Me.ListVinhetas.UseCompatibleStateImageBehavior = False
        Me.ListVinhetas.View = System.Windows.Forms.View.List
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 26)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Banco de Vinhetas:"
        '
        'Especial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(930, 476)
        Me.Controls.Add(Me.PanelReproducao)
        Me.Controls.Add(Me.PanelVinhetas)
        Me.Controls.Add(Me.PanelShopping)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Especial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Especial"
        Me.PanelReproducao.ResumeLayout(False)
        Me.PanelReproducao.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelShopping.ResumeLayout(False)
        Me.PanelVinhetas.ResumeLayout(False)
        Me.PanelVinhetas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListEspecial As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButtonVH1 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH2 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH3 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH4 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH5 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH6 As System.Windows.Forms.Button
    Friend WithEvents ButtonEmergencia As System.Windows.Forms.Button
    Friend WithEvents ButtonVH7 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH8 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH9 As System.Windows.Forms.Button
    Friend WithEvents ButtonVH10 As System.Windows.Forms.Button
    Friend WithEvents PanelReproducao As System.Windows.Forms.Panel
    Friend WithEvents PanelShopping As System.Windows.Forms.Panel
    Friend WithEvents PanelVinhetas As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents OpSequencial As System.Windows.Forms.RadioButton
    Friend WithEvents ListVinhetas As System.Windows.Forms.ListView
End Class
