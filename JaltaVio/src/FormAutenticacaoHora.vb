''' <summary>
''' Load shows AutSerial and a random challenge; Liberar turns that challenge into SerialAut and
''' passes it with the typed release code to DesSerial, then calls ZerarContagem only when DesSerial
''' returns True and sets x to today's date, showing whatever message ZerarContagem fills in.
''' </summary>
Public Class FormAutenticacaoHora

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.GroupBox1.Visible = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' *** Verifica o Serial

        '*** Variável de Serial
        Dim msg As String = ""
        Dim SerialAut As Object

        ' Challenge 1534872 becomes 1534-872: the first four digits, a dash, then the next three.
        SerialAut = Mid(Me.LabelChave.Text, 1, 4) & "-" & Mid(Me.LabelChave.Text, 5, 3)

        Dim x As Date

        '*** Valida a Serial de Liberação
        If DesSerial(Me.Serial2.Text, SerialAut, x) Then
            If x = Now.Date Then
                msg = ""
                If ZerarContagem(msg) = 1 Then
                    MsgBox(msg)
                Else
                    MsgBox(msg)
                End If
            Else
                MsgBox("Autenticação Inválida")
            End If
        Else
            MsgBox("Autenticação Inválida")
        End If
    End Sub

    Private Sub FormAutenticacaoHora_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim r As New Random()
        ' The upper bound is exclusive, so the challenge is always seven digits, from 1000000 to
        ' 1999999.
        Dim numero As Integer = r.Next(1000000, 2000000)
        LabelChave.Text = numero
        SerialLoja.Text = AutSerial
    End Sub
End Class
