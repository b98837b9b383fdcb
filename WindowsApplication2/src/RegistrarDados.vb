''' <summary>
''' Collects a store's registration data. Button1 validates the fields, turns them into one record
''' and closes the form; Button2 only closes it.
''' </summary>
Public Class RegistrarDados

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    Private Sub RegistrarDados_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Validation runs first, so no text box is changed when a required field is empty.
        ' ChecarDados has already shown the warning and moved focus.
        If ChecarDados() = False Then
            Exit Sub
        End If
        ' Semicolons separate the record's fields, so each semicolon the user typed becomes a
        ' comma. For example, "Loja;Centro" becomes "Loja,Centro".
        Loja.Text = Loja.Text.Replace(";", ",")
        Apelido.Text = Apelido.Text.Replace(";", ",")
        DDD1.Text = DDD1.Text.Replace(";", ",")
        Tel1.Text = Tel1.Text.Replace(";", ",")
        DDD2.Text = DDD2.Text.Replace(";", ",")
        Tel2.Text = Tel2.Text.Replace(";", ",")
        EMail.Text = EMail.Text.Replace(";", ",")
        Local.Text = Local.Text.Replace(";", ",")
        Endereco.Text = Endereco.Text.Replace(";", ",")
        Bairro.Text = Bairro.Text.Replace(";", ",")
        Cidade.Text = Cidade.Text.Replace(";", ",")
        Estado.Text = Estado.Text.Replace(";", ",")
        CEP.Text = CEP.Text.Replace(";", ",")
        ' Fields are joined in a fixed order (Loja, Apelido, DDD1, Tel1, DDD2, Tel2, EMail, Local,
        ' Endereco, Bairro, Cidade, Estado, CEP), followed by the current date and time: 14 fields
        ' and 13 semicolons. Empty optional fields keep their slot, e.g. "X;Y;11;5555;;;...".
        FormCadastro = Loja.Text + ";" + Apelido.Text + ";" + DDD1.Text + ";" + Tel1.Text + ";" + DDD2.Text + ";" + Tel2.Text + ";" + EMail.Text + ";" + Local.Text + ";" + Endereco.Text + ";" + Bairro.Text + ";" + Cidade.Text + ";" + Estado.Text + ";" + CEP.Text + ";" + Now.ToString
        ' FormCadastro already holds the new record when this call runs, before the form closes.
        AtualizarFormCadastro()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the required fields in screen order and stops at the first empty one. It shows an
    ''' exclamation box (style 48) and focuses that field. Apelido, DDD2, Tel2 and Local are never
    ''' checked. Text of only spaces passes, since the test compares exactly with "".
    ''' </summary>
    Function ChecarDados() As Boolean
        If Loja.Text = "" Then
            MsgBox("O Campo 'Loja' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            Loja.Focus()
            Return False
        End If
        If DDD1.Text = "" Then
            MsgBox("O Campo 'DDD' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            DDD1.Focus()
            Return False
        End If
        If Tel1.Text = "" Then
            MsgBox("O Campo 'Telefone 1' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            Tel1.Focus()
            Return False
        End If
        If EMail.Text = "" Then
            MsgBox("O Campo 'E-Mail' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            EMail.Focus()
            Return False
        End If
        If Endereco.Text = "" Then
            MsgBox("O Campo 'Endereço' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            Endereco.Focus()
            Return False
        End If
        If Bairro.Text = "" Then
            MsgBox("O Campo 'Bairro' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            Bairro.Focus()
            Return False
        End If
        If Cidade.Text = "" Then
            MsgBox("O Campo 'Cidade' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            Cidade.Focus()
            Return False
        End If
        If Estado.Text = "" Then
            MsgBox("O Campo 'Estado' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            Estado.Focus()
            Return False
        End If
        If CEP.Text = "" Then
            MsgBox("O Campo 'CEP' é obrigatório", MsgBoxStyle.Exclamation, "Formulário de Cadastro")
            CEP.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Closes without validating or building a record, so FormCadastro keeps its previous value.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
