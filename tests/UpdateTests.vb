Public Class UpdateTests

    ''' <summary>
    ''' Answers GET on the test config's UpdateUrl with Reply until disposed.
    ''' </summary>
    Private Class Server
        Implements IDisposable
        Private ReadOnly Listener As New Net.HttpListener

        Public Sub New(ByVal Reply As String)
            Listener.Prefixes.Add("http://127.0.0.1:8932/")
            Listener.Start()
            ' Every request, whatever its method or path, gets the same body. Dispose closes the
            ' listener, which makes GetContext throw, and the empty Catch then ends the thread.
            ' IsBackground keeps a stuck thread from holding the process open.
            Dim Serve As New Threading.Thread(
                Sub()
                    Try
                        Dim Body As Byte() = Text.Encoding.UTF8.GetBytes(Reply)
                        Do
                            Dim Context As Net.HttpListenerContext = Listener.GetContext()
                            Context.Response.OutputStream.Write(Body, 0, Body.Length)
                            Context.Response.Close()
                        Loop
                    Catch
                    End Try
                End Sub)
            Serve.IsBackground = True
            Serve.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Listener.Close()
        End Sub
    End Class

    <Fact>
    Public Sub NewerVersionEnablesDownload()
        Using New Server("1.3.0::http://127.0.0.1/setup.exe")
            Dim Form As New frmUpdate
            Form.Show()
            ' The test waits on btnYes instead of asserting at once, because the check completes
            ' only while messages are pumped.
            Assert.True(Pump.Until(Function() Form.btnYes.Enabled))
            Assert.StartsWith("A new update is now available", Form.lblStatus.Text)
            Assert.Equal("http://127.0.0.1/setup.exe", Form.Url)
            Form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SameVersionOpensMainAndCloses()
        Using New Server(Program.Version & "::http://127.0.0.1/setup.exe")
            Dim Form As New frmUpdate
            Form.Show()
            Assert.True(Pump.Until(Function() Form.IsDisposed))
            ' Single fails if no frmMain is open, or more than one, so the Close below keeps later
            ' tests valid.
            Dim Main As Form = Application.OpenForms.OfType(Of frmMain)().Single()
            Assert.True(Main.Visible)
            Main.Close()
        End Using
    End Sub

    <Theory>
    <InlineData(Nothing, "Update Check Failed")>
    <InlineData("1.3.0", "Update Not Found")>
    <InlineData("1.3::http://127.0.0.1/setup.exe", "Update Not Found")>
    Public Sub BadOrNoReplyShowsErrorThenOpensMain(ByVal Reply As String, ByVal Title As String)
        ' A Nothing reply starts no listener, so the request is refused. Using skips Dispose when
        ' the resource is Nothing.
        Using Running As Server = If(Reply Is Nothing, Nothing, New Server(Reply))
            Dim Form As New frmUpdate
            Form.Show()
            Assert.True(Pump.Until(Function() Pump.OpenForm(Title) IsNot Nothing))
            Dim Message As Form = Pump.OpenForm(Title)
            Assert.False(Form.btnYes.Enabled)
            ' Close runs through the message window's Invoke. Pump.Until then waits until
            ' frmUpdate has disposed itself.
            Message.Invoke(New Action(AddressOf Message.Close))
            Assert.True(Pump.Until(Function() Form.IsDisposed))
            Application.OpenForms.OfType(Of frmMain)().Single().Close()
        End Using
    End Sub

    <Fact>
    Public Sub HttpReturnsBody()
        Using Running As New Server("body"), Http As New Utility.Http
            Dim Result As Utility.Http.HttpResponse = Http.GetResponse(Utility.Http.Verb.GET, "http://127.0.0.1:8932/latestversion.txt", Nothing, Nothing)
            Assert.Null(Result.Error)
            Assert.Equal("body", Result.Html)
        End Using
    End Sub

    <Fact>
    Public Sub HttpReturnsRefusedConnectionAsError()
        Using Http As New Utility.Http
            Dim Result As Utility.Http.HttpResponse = Http.GetResponse(Utility.Http.Verb.GET, "http://127.0.0.1:8932/latestversion.txt", Nothing, Nothing)
            ' This needs nothing listening on 8932. GetResponse catches the refused connection and
            ' returns it in Error instead of throwing.
            Assert.IsType(Of Net.WebException)(Result.Error)
        End Using
    End Sub

End Class
