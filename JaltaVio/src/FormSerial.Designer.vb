<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSerial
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Serial2 = New System.Windows.Forms.MaskedTextBox()
        Me.Serial1 = New System.Windows.Forms.MaskedTextBox()
        Me.ButtonSerial = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(196, 82)
        Me.Label3.TabIndex = 13
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(27, 225)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(161, 25)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(27, 194)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(161, 25)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Registrar Serial"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Autenticação :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Digite o serial :"
        '
        'Serial2
        '
        Me.Serial2.Location = New System.Drawing.Point(26, 156)
        Me.Serial2.Mask = "#####-#####-#####-#####"
        Me.Serial2.Name = "Serial2"
        Me.Serial2.Size = New System.Drawing.Size(164, 20)
        Me.Serial2.TabIndex = 8
        '
        'Serial1
        '
        Me.Serial1.Location = New System.Drawing.Point(26, 117)
        Me.Serial1.Mask = "####-###"
        Me.Serial1.Name = "Serial1"
        Me.Serial1.Size = New System.Drawing.Size(130, 20)
        Me.Serial1.TabIndex = 7
        '
        'ButtonSerial
        '
        Me.ButtonSerial.Location = New System.Drawing.Point(162, 117)
        Me.ButtonSerial.Name = "ButtonSerial"
        Me.ButtonSerial.Size = New System.Drawing.Size(27, 19)
        Me.ButtonSerial.TabIndex = 14
        Me.ButtonSerial.Text = "..."
        Me.ButtonSerial.UseVisualStyleBackColor = True
        '
        'FormSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(208, 262)
        Me.Controls.Add(Me.ButtonSerial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Serial2)
        Me.Controls.Add(Me.Serial1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormSerial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Serial2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Serial1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ButtonSerial As System.Windows.Forms.Button
End Class
