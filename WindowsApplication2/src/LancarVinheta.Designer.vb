<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LancarVinheta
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
        Me.ListVinhetas = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListEspecial = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ListVinhetas
        '
        Me.ListVinhetas.BackColor = System.Drawing.Color.Black
        Me.ListVinhetas.ForeColor = System.Drawing.Color.White
        Me.ListVinhetas.FormattingEnabled = True
        Me.ListVinhetas.Location = New System.Drawing.Point(11, 51)
        Me.ListVinhetas.Name = "ListVinhetas"
        Me.ListVinhetas.Size = New System.Drawing.Size(313, 199)
        Me.ListVinhetas.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 26)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Banco de Vinhetas:"
        '
        'ListEspecial
        '
        Me.ListEspecial.BackColor = System.Drawing.Color.Black
        Me.ListEspecial.ForeColor = System.Drawing.Color.White
        Me.ListEspecial.FormattingEnabled = True
        Me.ListEspecial.Location = New System.Drawing.Point(350, 51)
        Me.ListEspecial.Name = "ListEspecial"
        Me.ListEspecial.Size = New System.Drawing.Size(308, 160)
        Me.ListEspecial.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(351, 220)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(306, 29)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "TOCAR AGORA"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(346, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 26)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Lista de Reprodução:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'LancarVinheta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.FundoBlue1
        Me.ClientSize = New System.Drawing.Size(670, 266)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListEspecial)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListVinhetas)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "LancarVinheta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vinhetas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListVinhetas As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListEspecial As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
