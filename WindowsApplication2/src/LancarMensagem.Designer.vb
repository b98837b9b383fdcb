<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LancarMensagem
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Msg1 = New System.Windows.Forms.GroupBox
        Me.CheckMsg = New System.Windows.Forms.CheckBox
        Me.LabelMsg = New System.Windows.Forms.Label
        Me.GroupBoxMsg = New System.Windows.Forms.GroupBox
        Me.TextPlaca = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextTipo = New System.Windows.Forms.TextBox
        Me.TextID = New System.Windows.Forms.TextBox
        Me.GroupBoxGravar = New System.Windows.Forms.GroupBox
        Me.TextArqGravado = New System.Windows.Forms.TextBox
        Me.LabelGravando = New System.Windows.Forms.Label
        Me.LabelGravarOK = New System.Windows.Forms.Label
        Me.CmdFimGravacao = New System.Windows.Forms.Button
        Me.CmdGravar = New System.Windows.Forms.Button
        Me.Msg2 = New System.Windows.Forms.GroupBox
        Me.CheckMsg2 = New System.Windows.Forms.CheckBox
        Me.LabelMsg2 = New System.Windows.Forms.Label
        Me.Msg3 = New System.Windows.Forms.GroupBox
        Me.CheckMsg3 = New System.Windows.Forms.CheckBox
        Me.LabelMsg3 = New System.Windows.Forms.Label
        Me.Msg1.SuspendLayout()
        Me.GroupBoxMsg.SuspendLayout()
        Me.GroupBoxGravar.SuspendLayout()
        Me.Msg2.SuspendLayout()
        Me.Msg3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Msg1
        '
        Me.Msg1.Controls.Add(Me.CheckMsg)
        Me.Msg1.Controls.Add(Me.LabelMsg)
        Me.Msg1.Location = New System.Drawing.Point(10, 3)
        Me.Msg1.Name = "Msg1"
        Me.Msg1.Size = New System.Drawing.Size(384, 70)
        Me.Msg1.TabIndex = 0
        Me.Msg1.TabStop = False
        '
        'CheckMsg
        '
        Me.CheckMsg.AutoSize = True
        Me.CheckMsg.Checked = True
        Me.CheckMsg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckMsg.Location = New System.Drawing.Point(7, 0)
        Me.CheckMsg.Name = "CheckMsg"
        Me.CheckMsg.Size = New System.Drawing.Size(15, 14)
        Me.CheckMsg.TabIndex = 1
        Me.CheckMsg.UseVisualStyleBackColor = True
        '
        'LabelMsg
        '
        Me.LabelMsg.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMsg.Location = New System.Drawing.Point(12, 18)
        Me.LabelMsg.Name = "LabelMsg"
        Me.LabelMsg.Size = New System.Drawing.Size(366, 49)
        Me.LabelMsg.TabIndex = 0
        Me.LabelMsg.Text = "Label1"
        '
        'GroupBoxMsg
        '
        Me.GroupBoxMsg.Controls.Add(Me.TextPlaca)
        Me.GroupBoxMsg.Location = New System.Drawing.Point(9, 226)
        Me.GroupBoxMsg.Name = "GroupBoxMsg"
        Me.GroupBoxMsg.Size = New System.Drawing.Size(385, 52)
        Me.GroupBoxMsg.TabIndex = 1
        Me.GroupBoxMsg.TabStop = False
        '
        'TextPlaca
        '
        Me.TextPlaca.Location = New System.Drawing.Point(6, 19)
        Me.TextPlaca.Name = "TextPlaca"
        Me.TextPlaca.Size = New System.Drawing.Size(373, 20)
        Me.TextPlaca.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 346)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(384, 32)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "LANÇAR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextTipo
        '
        Me.TextTipo.Location = New System.Drawing.Point(394, 245)
        Me.TextTipo.Name = "TextTipo"
        Me.TextTipo.Size = New System.Drawing.Size(23, 20)
        Me.TextTipo.TabIndex = 3
        Me.TextTipo.Visible = False
        '
        'TextID
        '
        Me.TextID.Location = New System.Drawing.Point(392, 280)
        Me.TextID.Name = "TextID"
        Me.TextID.Size = New System.Drawing.Size(25, 20)
        Me.TextID.TabIndex = 4
        Me.TextID.Visible = False
        '
        'GroupBoxGravar
        '
        Me.GroupBoxGravar.Controls.Add(Me.TextArqGravado)
        Me.GroupBoxGravar.Controls.Add(Me.LabelGravando)
        Me.GroupBoxGravar.Controls.Add(Me.LabelGravarOK)
        Me.GroupBoxGravar.Controls.Add(Me.CmdFimGravacao)
        Me.GroupBoxGravar.Controls.Add(Me.CmdGravar)
        Me.GroupBoxGravar.Location = New System.Drawing.Point(10, 226)
        Me.GroupBoxGravar.Name = "GroupBoxGravar"
        Me.GroupBoxGravar.Size = New System.Drawing.Size(385, 114)
        Me.GroupBoxGravar.TabIndex = 5
        Me.GroupBoxGravar.TabStop = False
        Me.GroupBoxGravar.Text = "Gravação"
        '
        'TextArqGravado
        '
        Me.TextArqGravado.Location = New System.Drawing.Point(7, 89)
        Me.TextArqGravado.Name = "TextArqGravado"
        Me.TextArqGravado.Size = New System.Drawing.Size(41, 20)
        Me.TextArqGravado.TabIndex = 4
        Me.TextArqGravado.Visible = False
        '
        'LabelGravando
        '
        Me.LabelGravando.AutoSize = True
        Me.LabelGravando.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGravando.Location = New System.Drawing.Point(13, 86)
        Me.LabelGravando.Name = "LabelGravando"
        Me.LabelGravando.Size = New System.Drawing.Size(88, 16)
        Me.LabelGravando.TabIndex = 3
        Me.LabelGravando.Text = "Gravando..."
        Me.LabelGravando.Visible = False
        '
        'LabelGravarOK
        '
        Me.LabelGravarOK.AutoSize = True
        Me.LabelGravarOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGravarOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelGravarOK.Location = New System.Drawing.Point(19, 87)
        Me.LabelGravarOK.Name = "LabelGravarOK"
        Me.LabelGravarOK.Size = New System.Drawing.Size(353, 24)
        Me.LabelGravarOK.TabIndex = 2
        Me.LabelGravarOK.Text = "OK - Clique em Lançar para Concluir"
        Me.LabelGravarOK.Visible = False
        '
        'CmdFimGravacao
        '
        Me.CmdFimGravacao.Enabled = False
        Me.CmdFimGravacao.Location = New System.Drawing.Point(13, 54)
        Me.CmdFimGravacao.Name = "CmdFimGravacao"
        Me.CmdFimGravacao.Size = New System.Drawing.Size(366, 29)
        Me.CmdFimGravacao.TabIndex = 1
        Me.CmdFimGravacao.Text = "FINALIZAR GRAVAÇÃO"
        Me.CmdFimGravacao.UseVisualStyleBackColor = True
        '
        'CmdGravar
        '
        Me.CmdGravar.Location = New System.Drawing.Point(13, 19)
        Me.CmdGravar.Name = "CmdGravar"
        Me.CmdGravar.Size = New System.Drawing.Size(365, 29)
        Me.CmdGravar.TabIndex = 0
        Me.CmdGravar.Text = "GRAVAR"
        Me.CmdGravar.UseVisualStyleBackColor = True
        '
        'Msg2
        '
        Me.Msg2.Controls.Add(Me.CheckMsg2)
        Me.Msg2.Controls.Add(Me.LabelMsg2)
        Me.Msg2.Location = New System.Drawing.Point(10, 75)
        Me.Msg2.Name = "Msg2"
        Me.Msg2.Size = New System.Drawing.Size(384, 70)
        Me.Msg2.TabIndex = 6
        Me.Msg2.TabStop = False
        '
        'CheckMsg2
        '
        Me.CheckMsg2.AutoSize = True
        Me.CheckMsg2.Location = New System.Drawing.Point(6, 4)
        Me.CheckMsg2.Name = "CheckMsg2"
        Me.CheckMsg2.Size = New System.Drawing.Size(15, 14)
        Me.CheckMsg2.TabIndex = 2
        Me.CheckMsg2.UseVisualStyleBackColor = True
        '
        'LabelMsg2
        '
        Me.LabelMsg2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMsg2.Location = New System.Drawing.Point(11, 21)
        Me.LabelMsg2.Name = "LabelMsg2"
        Me.LabelMsg2.Size = New System.Drawing.Size(367, 46)
        Me.LabelMsg2.TabIndex = 1
        Me.LabelMsg2.Text = "Label1"
        '
        'Msg3
        '
        Me.Msg3.Controls.Add(Me.CheckMsg3)
        Me.Msg3.Controls.Add(Me.LabelMsg3)
        Me.Msg3.Location = New System.Drawing.Point(11, 151)
        Me.Msg3.Name = "Msg3"
        Me.Msg3.Size = New System.Drawing.Size(384, 69)
        Me.Msg3.TabIndex = 7
        Me.Msg3.TabStop = False
        '
        'CheckMsg3
        '
        Me.CheckMsg3.AutoSize = True
        Me.CheckMsg3.Location = New System.Drawing.Point(6, 0)
        Me.CheckMsg3.Name = "CheckMsg3"
        Me.CheckMsg3.Size = New System.Drawing.Size(15, 14)
        Me.CheckMsg3.TabIndex = 2
        Me.CheckMsg3.UseVisualStyleBackColor = True
        '
        'LabelMsg3
        '
        Me.LabelMsg3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMsg3.Location = New System.Drawing.Point(11, 17)
        Me.LabelMsg3.Name = "LabelMsg3"
        Me.LabelMsg3.Size = New System.Drawing.Size(366, 49)
        Me.LabelMsg3.TabIndex = 1
        Me.LabelMsg3.Text = "Label1"
        '
        'LancarMensagem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 386)
        Me.Controls.Add(Me.Msg3)
        Me.Controls.Add(Me.Msg2)
        Me.Controls.Add(Me.TextID)
        Me.Controls.Add(Me.TextTipo)
        Me.Controls.Add(Me.GroupBoxMsg)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Msg1)
        Me.Controls.Add(Me.GroupBoxGravar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "LancarMensagem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mensagem"
        Me.Msg1.ResumeLayout(False)
        Me.Msg1.PerformLayout()
        Me.GroupBoxMsg.ResumeLayout(False)
        Me.GroupBoxMsg.PerformLayout()
        Me.GroupBoxGravar.ResumeLayout(False)
        Me.GroupBoxGravar.PerformLayout()
        Me.Msg2.ResumeLayout(False)
        Me.Msg2.PerformLayout()
        Me.Msg3.ResumeLayout(False)
        Me.Msg3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Msg1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
    Friend WithEvents GroupBoxMsg As System.Windows.Forms.GroupBox
    Friend WithEvents TextPlaca As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextTipo As System.Windows.Forms.TextBox
    Friend WithEvents TextID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxGravar As System.Windows.Forms.GroupBox
    Friend WithEvents LabelGravarOK As System.Windows.Forms.Label
    Friend WithEvents CmdFimGravacao As System.Windows.Forms.Button
    Friend WithEvents CmdGravar As System.Windows.Forms.Button
    Friend WithEvents LabelGravando As System.Windows.Forms.Label
    Friend WithEvents TextArqGravado As System.Windows.Forms.TextBox
    Friend WithEvents Msg2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckMsg As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMsg2 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelMsg2 As System.Windows.Forms.Label
    Friend WithEvents Msg3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckMsg3 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelMsg3 As System.Windows.Forms.Label
End Class
