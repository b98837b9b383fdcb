<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DJ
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListDJ = New System.Windows.Forms.ListBox()
        Me.LabelDJ = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.BGBlue
        Me.PictureBox1.Location = New System.Drawing.Point(-18, -25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(363, 342)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ListDJ
        '
        Me.ListDJ.BackColor = System.Drawing.Color.Black
        Me.ListDJ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListDJ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ListDJ.FormattingEnabled = True
        Me.ListDJ.Location = New System.Drawing.Point(25, 43)
        Me.ListDJ.Name = "ListDJ"
        Me.ListDJ.Size = New System.Drawing.Size(272, 234)
        Me.ListDJ.TabIndex = 1
        '
        'LabelDJ
        '
        Me.LabelDJ.BackColor = System.Drawing.Color.Black
        Me.LabelDJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDJ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelDJ.Location = New System.Drawing.Point(25, 17)
        Me.LabelDJ.Name = "LabelDJ"
        Me.LabelDJ.Size = New System.Drawing.Size(272, 23)
        Me.LabelDJ.TabIndex = 2
        Me.LabelDJ.Text = "Label1"
        Me.LabelDJ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DJ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 298)
        Me.Controls.Add(Me.LabelDJ)
        Me.Controls.Add(Me.ListDJ)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "DJ"
        Me.Opacity = 0.95R
        Me.Text = "DJ Panel"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListDJ As System.Windows.Forms.ListBox
    Friend WithEvents LabelDJ As System.Windows.Forms.Label
End Class
