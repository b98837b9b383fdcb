Public Class ModoQualidade

    ''' <summary>
    ''' The clicked row's index becomes the next track and the flag is set to 1, with the button
    ''' image updated, before MusicaAvancar is called, so both values are in place when it runs.
    ''' </summary>
    Private Sub ListMusicas_DoubleClick(sender As Object, e As System.EventArgs) Handles ListMusicas.DoubleClick
        CModoQualidadeProx = ListMusicas.SelectedItems(0).Index
        CModoQualidadeAtivo = 1
        AtualizarBotaoAI()
        NordevoPlayer.MusicaAvancar()
    End Sub

    Private Sub ListMusicas_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListMusicas.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        NordevoPlayer.MusicaAvancar()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        NordevoPlayer.MusicaAprovar()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        NordevoPlayer.MusicaQuarentena()
    End Sub

    ''' <summary>
    ''' Toggles the flag between 0 and 1; any value other than 0 becomes 0.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As System.EventArgs) Handles Button5.Click
        If CModoQualidadeAtivo = 0 Then
            CModoQualidadeAtivo = 1
        Else
            CModoQualidadeAtivo = 0
        End If
        AtualizarBotaoAI()
    End Sub

    ''' <summary>
    ''' A flag of 1 shows the RadioAIoff image and any other value shows RadioAI, so this is called
    ''' after each change to keep the button in step.
    ''' </summary>
    Public Sub AtualizarBotaoAI()
        If CModoQualidadeAtivo = 1 Then
            Button5.Image = My.Resources.RadioAIoff
        Else
            Button5.Image = My.Resources.RadioAI
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        NordevoPlayer.MusicaFF()
    End Sub

    Public Sub AtualizarRegModoQualidade(ByVal I As Integer)
        ' Se tiver registros (/Pulos/Download)
        If (Val(ListMusicas.Items(I).SubItems(1).Text)) > 0 Or (Val(ListMusicas.Items(I).SubItems(2).Text)) > 0 Then
            ' Se o Download Maior que Click
            If Val(ListMusicas.Items(I).SubItems(2).Text) >= Val(ListMusicas.Items(I).SubItems(1).Text) Then
                ListMusicas.Items(I).ForeColor = Color.Red
            Else
                ListMusicas.Items(I).ForeColor = Color.LightGreen
            End If
        Else
            If Val(ListMusicas.Items(I).SubItems(3).Text) > 0 Then
                ListMusicas.Items(I).ForeColor = Color.Blue
            Else
                ListMusicas.Items(I).ForeColor = Color.White
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both lists fill the same area under the tabs, so switching tabs only swaps which one is
    ''' visible.
    ''' </summary>
    Private Sub TControl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TControl.SelectedIndexChanged
        Select Case TControl.SelectedIndex
            Case 0
                ListMusicas2.Visible = False
                ListMusicas.Visible = True
            Case 1
                ListMusicas.Visible = False
                ListMusicas2.Visible = True
        End Select
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Reloads the track list through the player, passing 0.
        NordevoPlayer.CarregarMusicas(0)
    End Sub
End Class
