''' <summary>
''' Checks the typed administrator password; only a match sets OpSenha to True before closing, while
''' Cancel clears the box and closes without touching it.
''' </summary>
Public Class FormSenha


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Text1.Text = ""
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Text1.Text = "readmin1234" Then
            Text1.Text = ""
            OpSenha = True
            Me.Close()
        Else
            MsgBox("Senha Inválida")
            Text1.Focus()
        End If
    End Sub

End Class
