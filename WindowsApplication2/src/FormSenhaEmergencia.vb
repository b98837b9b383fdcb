''' <summary>
''' Emergency password form: on OK, compares Text1 to the saved SenhaEmergencia setting; a match
''' clears the box, closes and shows Emergencia, otherwise warns and refocuses.
''' </summary>
Public Class FormSenhaEmergencia

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Text1.Text = My.Settings.SenhaEmergencia Then
            Text1.Text = ""
            Me.Close()
            Emergencia.Show()
        Else
            MsgBox("Senha Inválida")
            Text1.Focus()
        End If
    End Sub
End Class
