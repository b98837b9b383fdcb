Partial Public Class Config
    Inherits System.Windows.Forms.Form

    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Twelve colour names go into List1 in this fixed order on every load, before any item is
        ' selected.
        List1.Items.Add("Azul")
        List1.Items.Add("Verde")
        List1.Items.Add("Vermelho")
        List1.Items.Add("Azul 2")
        List1.Items.Add("Azul 3")
        List1.Items.Add("Marrom")
        List1.Items.Add("Cinza")
        List1.Items.Add("Verde Claro")
        List1.Items.Add("Laranja")
        List1.Items.Add("Rosa")
        List1.Items.Add("Roxo")
        List1.Items.Add("Amarelo")

        ' In Visual Basic an Integer declared without a value starts at 0, so the inner loop
        ' begins at column 0 on the first pass.
        Dim col As Integer
        Dim row As Integer = 0
        ' The nested loops copy a 2 by 24 block from MRitmo into tMRitmo, rows 0 and 1 and columns
        ' 0 to 23, 48 values in all. For example, row 1, column 5 copies MRitmo(1, 5) into
        ' tMRitmo(1, 5). The editors below read only from tMRitmo, and this method never writes to
        ' MRitmo.
        While row <= 1
            While col <= 23
                'conf do personalizado:
                tMRitmo(row, col) = MRitmo(row, col)
                col += 1

            End While
            ' Resetting col is required for the second row; without it col would still be 24 and
            ' row 1 would never be copied.
            col = 0
            row += 1
        End While

        ' MudarDados is True only while ComboRitmo is filled and its index set, the step that
        ' raises its SelectedIndexChanged event. It is back to False before anything else runs.
        MudarDados = True
        ' Item order matters: index 0 is the weekday entry and index 1 the weekend entry, the same
        ' order as rows 0 and 1 of tMRitmo.
        ComboRitmo.Items.Add("Durante a semana. (Seg-Sex)")
        ComboRitmo.Items.Add("Finais Semana. (Sab e Dom)")
        ComboRitmo.SelectedIndex = 0
        MudarDados = False
        ComboEngine.Items.Add("ZLIB")
        ComboEngine.Items.Add("WMV")
        ' Index 1 makes WMV, the second item, the default sound engine.
        ComboEngine.SelectedIndex = 1

        ' col is reused here as a row index, and 0 selects the weekday row to match ComboRitmo's
        ' starting index 0.
        col = 0

        ' Each of the 24 editors takes one column of the chosen row: NRitmo gets column 0 and
        ' NRitmoN gets column N-1. For example, NRitmo24 gets tMRitmo(0, 23).
        NRitmo.Value = tMRitmo(col, 0)
        NRitmo2.Value = tMRitmo(col, 1)
        NRitmo3.Value = tMRitmo(col, 2)
        NRitmo4.Value = tMRitmo(col, 3)
        NRitmo5.Value = tMRitmo(col, 4)
        NRitmo6.Value = tMRitmo(col, 5)
        NRitmo7.Value = tMRitmo(col, 6)
        NRitmo8.Value = tMRitmo(col, 7)
        NRitmo9.Value = tMRitmo(col, 8)
        NRitmo10.Value = tMRitmo(col, 9)
        NRitmo11.Value = tMRitmo(col, 10)
        NRitmo12.Value = tMRitmo(col, 11)
        NRitmo13.Value = tMRitmo(col, 12)
        NRitmo14.Value = tMRitmo(col, 13)
        NRitmo15.Value = tMRitmo(col, 14)
        NRitmo16.Value = tMRitmo(col, 15)
        NRitmo17.Value = tMRitmo(col, 16)
        NRitmo18.Value = tMRitmo(col, 17)
        NRitmo19.Value = tMRitmo(col, 18)
        NRitmo20.Value = tMRitmo(col, 19)
        NRitmo21.Value = tMRitmo(col, 20)
        NRitmo22.Value = tMRitmo(col, 21)
        NRitmo23.Value = tMRitmo(col, 22)
        NRitmo24.Value = tMRitmo(col, 23)

        ComboRadioAI.Items.Add("DJ Inteligente")
        ComboRadioAI.Items.Add("Random Customizado")
        ComboRadioAI.Items.Add("Random Syncronizada")
        ' The first mode, at index 0, is preselected.
        ComboRadioAI.SelectedIndex = 0

        ' AbrirConfig runs only after every combo has its items and a default index, so anything
        ' it assigns to these controls replaces those defaults.
        Call AbrirConfig()

        ' MostrarAutenticacao is the final step of the load sequence.
        Call MostrarAutenticacao()

    End Sub

    ''' <summary>
    ''' Any change of selection in List1, by the user or by code, hands all the work to
    ''' EditImagemFundo.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Call EditImagemFundo()
    End Sub

    ''' <summary>
    ''' This handler only closes the form; it writes nothing back from tMRitmo or from the controls.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
    End Sub

End Class
