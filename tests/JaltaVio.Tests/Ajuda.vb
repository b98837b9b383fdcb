''' <summary>
''' Helpers for the JaltaVio tests: a temporary IniPath/APPPath holding a copy of the shipped
''' radioesfera.mdb, and SQL on that copy.
''' </summary>
Friend Module Ajuda

    ' A new temp folder becomes both IniPath and APPPath, with the shipped database copied into it.
    Function NovaPasta() As String
        Dim p = Path.Combine(Path.GetTempPath(), "jaltavio-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(p)
        File.Copy(Path.Combine(PastaDosTestes(), "radioesfera.mdb"), p & "/radioesfera.mdb")
        IniPath = p
        APPPath = p & "\"
        Return p
    End Function

    ' Runs sql on the folder's database; each row comes back as its values joined by "|".
    Function Sql(pasta As String, comando As String) As List(Of String)
        Dim linhas As New List(Of String)
        Using c As New SqliteConnection("Data Source=" & pasta & "/radioesfera.mdb"), cmd As New SqliteCommand(comando, c)
            c.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    linhas.Add(String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) r.GetValue(i))))
                End While
            End Using
        End Using
        Return linhas
    End Function
End Module
