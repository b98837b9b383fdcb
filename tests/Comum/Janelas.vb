''' <summary>
''' Shared by the test projects: the folder the tests run from, the program's own My.Application.Info,
''' an object's private fields and event handlers, and the modal windows (MsgBox, ShowDialog) that an
''' action opens.
''' </summary>
Friend Module Janelas

    ' The test assembly's own folder, which holds the built programs and their files, also when the
    ' runner shadow-copies the assembly.
    Function PastaDosTestes() As String
        Return Path.GetDirectoryName(New Uri(Assembly.GetExecutingAssembly().CodeBase).LocalPath)
    End Function

    ' Under the test runner My.Application.Info names another assembly's folder: it is pointed at the
    ' program's own assembly, as when the program runs.
    Sub ApontarInfo(app As ApplicationServices.ApplicationBase, programa As Assembly)
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(app, New ApplicationServices.AssemblyInfo(programa))
    End Sub

    ' Reads or sets one of an object's private fields.
    Function Ler(o As Object, nome As String) As Object
        Return o.GetType().GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Sub Gravar(o As Object, nome As String, valor As Object)
        o.GetType().GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, valor)
    End Sub

    ' Runs one of a form's private event handlers as its control (a click, a timer's tick) would.
    Sub Evento(f As Object, nome As String, Optional e As EventArgs = Nothing)
        f.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    ' Runs acao while a timer answers each modal window it opens, one at a time: a MsgBox is closed
    ' and its text recorded; another form goes to responder, or without one is closed and its Name
    ' recorded. Returns what was recorded, in order.
    Function Dialogos(acao As Action, Optional responder As Action(Of Form) = Nothing) As List(Of String)
        Dim textos As New List(Of String)
        Dim acabou As Boolean
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If f Is Nothing Then Return
                               t.Stop()
                               ' A dialog the program leaves undisposed would be finalized at exit, when Mono's
                               ' GDI+ is gone and its owner's layout throws.
                               GC.SuppressFinalize(f)
                               ' A call still queued when acao has returned must not start the timer again.
                               f.BeginInvoke(New MethodInvoker(Sub()
                                                                   If acabou Then Return
                                                                   t.Start()
                                                                   If f.GetType().Name = "MessageBoxForm" Then
                                                                       textos.Add(CStr(Ler(f, "msgbox_text")))
                                                                       f.Close()
                                                                   ElseIf responder Is Nothing Then
                                                                       textos.Add(f.Name)
                                                                       f.Close()
                                                                   Else
                                                                       responder(f)
                                                                   End If
                                                               End Sub))
                           End Sub
        t.Start()
        Try
            acao()
        Finally
            acabou = True
            t.Dispose()
        End Try
        Return textos
    End Function
End Module
