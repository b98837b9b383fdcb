Public Class LancarVinheta

    Private Sub LancarVinheta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim _Di As New IO.DirectoryInfo(EndVinheta)
            Dim _Fi() As IO.FileInfo = _Di.GetFiles("*.*")
            If _Fi.Length > 0 Then
                Dim c As Integer
                For c = 0 To _Fi.Length - 1
                    ' Strings.Right takes the last four characters, e.g. ".mp3" of "abertura.mp3"
                    ' or of "ABERTURA.MP3"; a shorter name is taken whole and is not listed.
                    If LCase(Strings.Right(_Fi(c).Name, 4)) = ".mp3" Or LCase(Strings.Right(_Fi(c).Name, 4)) = ".wav" Then ListVinhetas.Items.Add(_Fi(c).Name)
                Next
            End If
        Catch ex As Exception
            MsgBox("Erro ao ler a pasta de vinhetas: " & ex.Message, MsgBoxStyle.Exclamation, "Vinhetas")
        End Try
    End Sub

    Public Sub AtualizarDisplayEsp()
        Dim i As Integer
        ' The list is padded to exactly ten rows so the indexed assignments below always have a
        ' row to write to.
        If ListEspecial.Items.Count < 10 Then
            ListEspecial.Items.Clear()
            For i = 0 To 9
                ListEspecial.Items.Add("")
            Next
        End If

        For i = 0 To 9
            ' MusicaEspecial is read from index 1, so with NumEspecial = 3, rows 0–2 show entries
            ' 1–3 and rows 3–9 are blanked.
            If (i + 1 > NumEspecial) Then
                ListEspecial.Items(i) = ""
            Else
                ListEspecial.Items(i) = MusicaEspecial(i + 1)
            End If
        Next
    End Sub

    Public Sub AdicionarVinheta(ByVal tEnd As String, ByVal tNome As String)
        MusicaEspecial(NumEspecial + 1) = tNome
        NumMusicaEspecial(NumEspecial + 1) = 1
        MusicaEspecialEnd(NumEspecial + 1, 1) = tEnd

        ' NumEspecial is raised before the refresh, so the new entry shows at once.
        NumEspecial = NumEspecial + 1
        AtualizarDisplayEsp()
    End Sub

    Private Sub ListVinhetas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVinhetas.DoubleClick
        If ListVinhetas.SelectedIndex >= 0 Then
            ' The full path is EndVinheta joined directly to the file name, so EndVinheta must end
            ' with a folder separator.
            AdicionarVinheta(EndVinheta + ListVinhetas.Text, ListVinhetas.Text)
        End If
    End Sub

    Private Sub ListVinhetas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVinhetas.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        NordevoPlayer.MusicaAvancar()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is enabled at design time with a 1000 ms interval, so this refresh runs every
        ' second.
        AtualizarDisplayEsp()
    End Sub
End Class
