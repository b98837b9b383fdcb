' Stand-in for System.Data.OleDb over the Microsoft Jet 4.0 provider (radioesfera.mdb), which Mono
' does not implement. Only the members the programs call; the work is handed on to SQLite through
' Mono.Data.Sqlite: the connection string's Data Source file is a SQLite database, the given SQL runs
' as written (? placeholders bind by position), and Jet's "Select TOP n ..." becomes "... LIMIT n".
' A reader takes its rows at once, so no open reader holds the database locked, as Jet's do not.

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Banco As Global.Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim Arquivo As String = Text.RegularExpressions.Regex.Match(connectionString, "Data Source=([^;]*)", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            Banco = New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & Arquivo.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Banco.Open()
        End Sub

        Public Sub Close()
            Banco.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private Comando As String
        Private Conexao As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Comando = cmdText
            Conexao = connection
        End Sub

        Private Function Preparar() As Global.Mono.Data.Sqlite.SqliteCommand
            If Conexao Is Nothing Then Throw New InvalidOperationException("Connection property has not been initialized.")
            Dim Sql As String = Text.RegularExpressions.Regex.Replace(Comando, "^\s*Select\s+TOP\s+(\d+)\s+(.*?)\s*;?\s*$", "Select $2 LIMIT $1;", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
            Dim Cmd As New Global.Mono.Data.Sqlite.SqliteCommand(Sql, Conexao.Banco)
            For Each Valor As Object In Parameters.Valores
                Cmd.Parameters.Add(New Global.Mono.Data.Sqlite.SqliteParameter With {.Value = Valor})
            Next
            Return Cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Preparar().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Preparar().ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend Valores As New Collections.Generic.List(Of Object)

        ' Jet ignores the names and binds by position, so only the values are kept.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Valores.Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private Nomes As New Collections.Generic.List(Of String)
        Private Linhas As New Collections.Generic.List(Of Object())
        Private Atual As Integer = -1

        Friend Sub New(ByVal Leitor As Global.Mono.Data.Sqlite.SqliteDataReader)
            For i As Integer = 0 To Leitor.FieldCount - 1
                Nomes.Add(Leitor.GetName(i))
            Next
            While Leitor.Read()
                Dim Valores(Leitor.FieldCount - 1) As Object
                Leitor.GetValues(Valores)
                Linhas.Add(Valores)
            End While
            Leitor.Close()
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Linhas.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            Atual += 1
            Return Atual < Linhas.Count
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Linhas(Atual)(ordinal)
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Linhas(Atual)(Nomes.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

End Namespace
