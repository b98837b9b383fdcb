Public Class Ativacao

    Private Sub Ativacao_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim obj As New System.Random
        ' Next excludes its upper bound, so the code is always seven digits (1000000 to 1999999),
        ' which the split on click relies on.
        Dim Aleat As Integer = obj.Next(1000000, 2000000)
        LabelChave.Text = Aleat
        SerialLoja.Text = AutSerialTemp

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim Chave As String
        ' Splits the code as 4-3, e.g. 1534208 becomes 1534-208.
        Chave = Mid(LabelChave.Text, 1, 4) + "-" + Mid(LabelChave.Text, 5, 3)
        If DesSerial2(Serial2.Text, Chave) Then
            AutLiberado2 = True
            ' The window closes only on a match; a failed check leaves it open for another try.
            Me.Close()
        Else
            MsgBox("Ativação Inválida")
        End If


    End Sub
End Class
