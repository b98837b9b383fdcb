''' <summary>
''' Keeps a separate video window in step with this dialog: every spinner or drop-down change runs
''' one routine that copies all six settings onto that window. The routine reads only the controls'
''' current values, so the handlers share no other state and may fire in any order. Filling the
''' drop-downs on load and selecting their first entries already triggers the first apply.
''' </summary>
Public Class ConfigPosVideo

    ''' <summary>
    ''' Position and size are always copied; the border and menu choices go by list position, so an
    ''' index of -1 matches no case and leaves that setting unchanged.
    ''' </summary>
    Sub AjustarJanelaVideo()

        Video.Top = VideoY.Value
        Video.Left = VideoX.Value
        Video.Width = VideoW.Value
        Video.Height = VideoH.Value

        Select Case VideoJanela.SelectedIndex
            Case 0
                Video.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Case 1
                Video.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End Select

        Select Case VideoMenu.SelectedIndex
            Case 0
                Video.MenuStrip1.Visible = True
            Case 1
                Video.MenuStrip1.Visible = False
        End Select

    End Sub

    Private Sub ConfigPosVideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VideoJanela.Items.Add("Borda normal")
        VideoJanela.Items.Add("Sem Borda")
        ' This raises SelectedIndexChanged while VideoMenu is still empty, so only the border is
        ' applied until the menu selection below.
        VideoJanela.SelectedIndex = 0

        VideoMenu.Items.Add("Com Menu")
        VideoMenu.Items.Add("Sem Menu")
        VideoMenu.SelectedIndex = 0

    End Sub

    Private Sub VideoX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoX.ValueChanged
        AjustarJanelaVideo()
    End Sub

    Private Sub VideoY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoY.ValueChanged
        AjustarJanelaVideo()
    End Sub

    Private Sub VideoW_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoW.ValueChanged
        AjustarJanelaVideo()
    End Sub

    Private Sub VideoH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoH.ValueChanged
        AjustarJanelaVideo()
    End Sub

    Private Sub VideoJanela_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoJanela.SelectedIndexChanged
        AjustarJanelaVideo()
    End Sub

    Private Sub VideoMenu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoMenu.SelectedIndexChanged
        AjustarJanelaVideo()
    End Sub

End Class
