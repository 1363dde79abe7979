<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Starts the SMS service stand-in for a test, and answers the dialogs that the forms open.
Friend Module Harness

    Private Service As Process
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private UiThread As Threading.Thread
    ' The text of each message box answered, in turn.
    Friend ReadOnly Seen As New List(Of String)
    Private ReadOnly Replies As New Queue(Of Object)
    Private ReadOnly Handled As New HashSet(Of Form)

    ' Runs a test's body on the one thread that holds every form, then closes what it opened.
    Friend Sub OnUi(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Threading.Thread(Sub()
                                                For Each item As Action In Work.GetConsumingEnumerable()
                                                    item()
                                                Next
                                            End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(Threading.ApartmentState.STA)
            UiThread.Start()
        End If
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim done As New Threading.ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                     End Try
                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                         f.Dispose()
                     Next
                     If Service IsNot Nothing AndAlso Not Service.HasExited Then Service.Kill()
                     Seen.Clear()
                     Replies.Clear()
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("A dialog of the test was left open.")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Starts the stand-in on a free loopback port with a data file of the test's own (the XML of its
    ' tables' rows) and points the program's client at it through a proxy setting, trusting the
    ' stand-in's test certificate.
    Friend Sub StartService(ByVal rows As String)
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "<SMSData>" & rows & "</SMSData>")
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = New Uri(GetType(SMSService.Program).Assembly.CodeBase).LocalPath
        Service = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", exe, port, file)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Service.StandardOutput.ReadLine()
        PSLSMS.Proxy = New WebProxy("127.0.0.1", port)
        Dim trusted As String = New X509Certificate2(Path.Combine(Path.GetDirectoryName(exe), "service.pfx"), "").GetCertHashString()
        ServicePointManager.ServerCertificateValidationCallback = Function(sender, cert, chain, errors) cert.GetCertHashString() = trusted
    End Sub

    Friend Function Account(ByVal id As Integer, ByVal user As String) As String
        Return String.Format("<Accounts><AccountID>{0}</AccountID><Name>{1} Ltd</Name><Email>{1}@mail.example</Email><UserName>{1}</UserName><Password>pw</Password></Accounts>", id, user)
    End Function

    ' A serial issued with the given credits; registered to an account where one is given.
    Friend Function Serial(ByVal code As String, ByVal credits As Integer, Optional ByVal accountId As Integer = 0, Optional ByVal lastUsed As String = "2026-01-02T10:00:00") As String
        If accountId = 0 Then Return String.Format("<Serials><Serial>{0}</Serial><Purchased>{1}</Purchased></Serials>", code, credits)
        Return String.Format("<Serials><Serial>{0}</Serial><Registered>2026-01-01T10:00:00</Registered><LastUsed>{3}</LastUsed><Credits>{1}</Credits><Purchased>{1}</Purchased><Used>0</Used><AccountID>{2}</AccountID></Serials>", code, credits, accountId, lastUsed)
    End Function

    ' Queues answers for the dialogs to come, each a DialogResult for a message box (its text is
    ' kept in Seen) or an action for another form.
    Friend Sub Answer(ByVal ParamArray replies() As Object)
        For Each reply As Object In replies
            Harness.Replies.Enqueue(reply)
        Next
        Arm()
    End Sub

    ' A new timer for each dialog, since a timer does not tick again while its handler runs the
    ' dialogs that an action opens.
    Private Sub Arm()
        Dim tick As New Timer With {.Interval = 50}
        AddHandler tick.Tick, AddressOf OnTick
        tick.Start()
    End Sub

    Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Replies.Count = 0 OrElse Not top.Modal OrElse Not top.Visible OrElse Handled.Contains(top) Then Return
        CType(sender, Timer).Dispose()
        Handled.Add(top)
        Dim reply As Object = Replies.Dequeue()
        If Replies.Count > 0 Then Arm()
        If TypeOf reply Is DialogResult Then
            Seen.Add(CStr(top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(top)))
            top.DialogResult = CType(reply, DialogResult)
        Else
            CType(reply, [Delegate]).DynamicInvoke(top)
        End If
    End Sub

    ' An action that logs in on the login dialog.
    Friend Function LogIn(ByVal user As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As frmLogin = CType(f, frmLogin)
                   dialog.txtUser.Text = user
                   dialog.txtPassword.Text = "pw"
                   dialog.btnLogin.PerformClick()
               End Sub
    End Function

    ' Shows the main form, which opens the login dialog, answered by the replies given.
    Friend Function ShowMain(ByVal ParamArray replies() As Object) As frmMain
        Dim main As New frmMain
        Answer(replies)
        main.Show()
        Return main
    End Function

End Module
