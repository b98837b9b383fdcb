<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistrarDados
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Loja = New System.Windows.Forms.TextBox()
        Me.Tel1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Endereco = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Bairro = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cidade = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Estado = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CEP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.EMail = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Tel2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Local = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DDD1 = New System.Windows.Forms.TextBox()
        Me.DDD2 = New System.Windows.Forms.TextBox()
        Me.Apelido = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Loja : (Nome da Marca)"
        '
        'Loja
        '
        Me.Loja.Location = New System.Drawing.Point(12, 99)
        Me.Loja.Name = "Loja"
        Me.Loja.Size = New System.Drawing.Size(430, 20)
        Me.Loja.TabIndex = 0
        '
        'Tel1
        '
        Me.Tel1.Location = New System.Drawing.Point(51, 177)
        Me.Tel1.Name = "Tel1"
        Me.Tel1.Size = New System.Drawing.Size(168, 20)
        Me.Tel1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "DDD     Telefone 1 :"
        '
        'Endereco
        '
        Me.Endereco.Location = New System.Drawing.Point(12, 298)
        Me.Endereco.Name = "Endereco"
        Me.Endereco.Size = New System.Drawing.Size(430, 20)
        Me.Endereco.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Endereço :"
        '
        'Bairro
        '
        Me.Bairro.Location = New System.Drawing.Point(12, 337)
        Me.Bairro.Name = "Bairro"
        Me.Bairro.Size = New System.Drawing.Size(187, 20)
        Me.Bairro.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 321)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bairro :"
        '
        'Cidade
        '
        Me.Cidade.Location = New System.Drawing.Point(205, 337)
        Me.Cidade.Name = "Cidade"
        Me.Cidade.Size = New System.Drawing.Size(173, 20)
        Me.Cidade.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(205, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Cidade :"
        '
        'Estado
        '
        Me.Estado.Location = New System.Drawing.Point(385, 337)
        Me.Estado.Name = "Estado"
        Me.Estado.Size = New System.Drawing.Size(57, 20)
        Me.Estado.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(382, 321)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Estado :"
        '
        'CEP
        '
        Me.CEP.Location = New System.Drawing.Point(12, 376)
        Me.CEP.Name = "CEP"
        Me.CEP.Size = New System.Drawing.Size(187, 20)
        Me.CEP.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "CEP :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 408)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(315, 30)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Concluir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'EMail
        '
        Me.EMail.Location = New System.Drawing.Point(12, 216)
        Me.EMail.Name = "EMail"
        Me.EMail.Size = New System.Drawing.Size(430, 20)
        Me.EMail.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "E-Mail :"
        '
        'Tel2
        '
        Me.Tel2.Location = New System.Drawing.Point(270, 176)
        Me.Tel2.Name = "Tel2"
        Me.Tel2.Size = New System.Drawing.Size(172, 20)
        Me.Tel2.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(228, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(190, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "DDD     Telefone 2 : (Campo Opcional)"
        '
        'Local
        '
        Me.Local.Location = New System.Drawing.Point(12, 259)
        Me.Local.Name = "Local"
        Me.Local.Size = New System.Drawing.Size(430, 20)
        Me.Local.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 243)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(210, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Local : (Shopping xxxxxl) (Campo Opcional)"
        '
        'DDD1
        '
        Me.DDD1.Location = New System.Drawing.Point(12, 177)
        Me.DDD1.Name = "DDD1"
        Me.DDD1.Size = New System.Drawing.Size(33, 20)
        Me.DDD1.TabIndex = 2
        '
        'DDD2
        '
        Me.DDD2.Location = New System.Drawing.Point(231, 176)
        Me.DDD2.Name = "DDD2"
        Me.DDD2.Size = New System.Drawing.Size(33, 20)
        Me.DDD2.TabIndex = 4
        '
        'Apelido
        '
        Me.Apelido.Location = New System.Drawing.Point(12, 138)
        Me.Apelido.Name = "Apelido"
        Me.Apelido.Size = New System.Drawing.Size(430, 20)
        Me.Apelido.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(121, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Nome Interno : (Apelido)"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(12, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(406, 20)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "IMPORTANTE"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(430, 49)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "É necessário o preenchimento do cadastro abaixo para melhor atendê - lo"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(336, 407)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(114, 30)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Depois"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RegistrarDados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 448)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Apelido)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DDD2)
        Me.Controls.Add(Me.DDD1)
        Me.Controls.Add(Me.Local)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Tel2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.EMail)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CEP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Estado)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cidade)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Bairro)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Endereco)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Tel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Loja)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistrarDados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "RADIO NORDEVO - Formulário de Cadastro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Loja As System.Windows.Forms.TextBox
    Friend WithEvents Tel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Endereco As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Bairro As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cidade As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Estado As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CEP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents EMail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Tel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Local As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DDD1 As System.Windows.Forms.TextBox
    Friend WithEvents DDD2 As System.Windows.Forms.TextBox
    Friend WithEvents Apelido As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
