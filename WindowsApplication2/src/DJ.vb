Public Class DJ

    Private Sub ListDJ_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListDJ.DoubleClick
       ' With nothing selected, the double-click leaves both the label and the player unchanged.
       If ListDJ.SelectedItem IsNot Nothing Then
           LabelDJ.Text = ListDJ.SelectedItem.ToString
           ' The item's display text is both the shown name and MudarDirplayer's argument.
           NordevoPlayer.MudarDirplayer(ListDJ.SelectedItem.ToString)
       End If

    End Sub

    Private Sub ListDJ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListDJ.SelectedIndexChanged

    End Sub


End Class
