Imports System.Net
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test's windows on a thread of their own, with the quote servers' stand-in as proxy.
''' </summary>
Friend Module Ui

    Sub New()
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        QuoteServer.QuoteServer.Start(port)
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
    End Sub

    ''' <summary>Runs body on a new STA thread and rethrows what it throws, or fails when it hangs.</summary>
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        If Not ui.Join(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The windows still wait after a minute.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Does action, handing the first modal window that it opens to handle, which closes it.
    ''' Returns that window, or Nothing when none opened.
    ''' </summary>
    Function WithDialog(ByVal action As Action, ByVal handle As Action(Of Form)) As Form
        Dim dialog As Form = Nothing
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler poll.Tick, Sub()
                                  dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                  If dialog IsNot Nothing Then
                                      poll.Stop()
                                      handle(dialog)
                                  End If
                              End Sub
        poll.Start()
        action()
        poll.Stop()
        Return dialog
    End Function

    ''' <summary>Does action and asserts that it opened no modal window.</summary>
    Sub NoDialog(ByVal action As Action)
        Assert.Null(WithDialog(action, Sub(d) d.Close()))
    End Sub

    ''' <summary>Mono's message box keeps its text in a private field.</summary>
    Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module
