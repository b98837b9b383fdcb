<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModoQualidade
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
        Me.ListMusicas = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListMusicas2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListMusicas
        '
        Me.ListMusicas.BackColor = System.Drawing.Color.Black
        Me.ListMusicas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListMusicas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListMusicas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListMusicas.FullRowSelect = True
        Me.ListMusicas.Location = New System.Drawing.Point(0, 30)
        Me.ListMusicas.Name = "ListMusicas"
        Me.ListMusicas.Size = New System.Drawing.Size(447, 289)
        Me.ListMusicas.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListMusicas.TabIndex = 6
        Me.ListMusicas.UseCompatibleStateImageBehavior = False
        Me.ListMusicas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Músicas"
        Me.ColumnHeader1.Width = 369
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(447, 38)
        Me.Panel1.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListMusicas2)
        Me.Panel2.Controls.Add(Me.ListMusicas)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 38)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(447, 319)
        Me.Panel2.TabIndex = 13
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TControl)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(447, 30)
        Me.Panel3.TabIndex = 7
        '
        'TControl
        '
        Me.TControl.Controls.Add(Me.TabPage1)
        Me.TControl.Controls.Add(Me.TabPage2)
        Me.TControl.Location = New System.Drawing.Point(3, 3)
        Me.TControl.Name = "TControl"
        Me.TControl.SelectedIndex = 0
        Me.TControl.Size = New System.Drawing.Size(441, 26)
        Me.TControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(433, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Prontas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(433, 0)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Baixando"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListMusicas2
        '
        Me.ListMusicas2.BackColor = System.Drawing.Color.Black
        Me.ListMusicas2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListMusicas2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListMusicas2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListMusicas2.FullRowSelect = True
        Me.ListMusicas2.Location = New System.Drawing.Point(0, 30)
        Me.ListMusicas2.Name = "ListMusicas2"
        Me.ListMusicas2.Size = New System.Drawing.Size(447, 289)
        Me.ListMusicas2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListMusicas2.TabIndex = 8
        Me.ListMusicas2.UseCompatibleStateImageBehavior = False
        Me.ListMusicas2.View = System.Windows.Forms.View.Details
        Me.ListMusicas2.Visible = False
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Músicas"
        Me.ColumnHeader2.Width = 369
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.refresh
        Me.Button6.Location = New System.Drawing.Point(406, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(39, 38)
        Me.Button6.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Button6, "Atualizar Listagem de Músicas (Prontas/Baixando)")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button5.Image = My.Resources.Resources.RadioAI
        Me.Button5.Location = New System.Drawing.Point(320, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 38)
        Me.Button5.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Button5, "Mudar Modo Playlist / Radio AI")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button4.Image = My.Resources.Resources.quarentena2
        Me.Button4.Location = New System.Drawing.Point(240, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 38)
        Me.Button4.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Button4, "Quarentena")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button3.Image = My.Resources.Resources.colcheia2
        Me.Button3.Location = New System.Drawing.Point(160, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 38)
        Me.Button3.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.Button3, "Aprovar")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button2.Image = My.Resources.Resources.FF
        Me.Button2.Location = New System.Drawing.Point(80, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 38)
        Me.Button2.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Button2, "Adiantar")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button1.Image = My.Resources.Resources.Avancar
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 38)
        Me.Button1.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button1, "Avançar Próxima Música")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ModoQualidade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 357)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ModoQualidade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Playlist"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListMusicas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ListMusicas2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
