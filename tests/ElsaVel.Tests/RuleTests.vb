' The rules and error paths that those tasks rest on.
Public Class RuleTests

    ''' <summary>
    ''' The second case expects a plain reply with no "Error [" wrapper to give an empty string, not
    ''' the reply itself.
    ''' </summary>
    <Theory>
    <InlineData("Error [No credit left]", "No credit left")>
    <InlineData("17", "")>
    Public Sub ExtractErrorTakesTheTextOfAnErrorReplyOnly(ByVal reply As String, ByVal expected As String)
        Assert.Equal(expected, ExtractError(reply))
    End Sub

    <Fact>
    Public Sub AnUnreachableServiceGivesASystemError()
        OnUi(Sub()
                 ' Binding to port 0 and then stopping the listener leaves the proxy pointing at a
                 ' loopback port where nothing listens, so the login's request fails to connect.
                 Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
                 probe.Start()
                 PSLSMS.Proxy = New WebProxy("127.0.0.1", CType(probe.LocalEndpoint, IPEndPoint).Port)
                 probe.Stop()
                 Dim dialog As New frmLogin
                 dialog.Show()
                 ' Queued before the click, since the click blocks in a modal message box until
                 ' the harness timer answers it.
                 Answer(DialogResult.OK)
                 LogIn("ann").Invoke(dialog)
                 ' Single also fails the test unless exactly one message box was answered.
                 Assert.StartsWith("System Error:", Seen.Single())
                 Assert.EndsWith("FROM: Login", Seen.Single())
             End Sub)
    End Sub

    <Fact>
    Public Sub AFailedNewAccountKeepsTheStoredLogin()
        OnUi(Sub()
                 StartService(Account(1, "taken"))
                 ' A known stored name, checked after the failed create to show it was not
                 ' overwritten.
                 SaveSetting("SMSServer", "Settings", "UserName", "before")
                 Dim create As New frmCreate
                 create.Show()
                 create.txtCreateUser.Text = "taken"
                 create.txtCreatePassword.Text = "pw"
                 create.txtCreateCompany.Text = "Taken Ltd"
                 create.txtCreateEmail.Text = "taken@mail.example"
                 Answer(DialogResult.OK)
                 create.btnCreate.PerformClick()
                 Assert.Equal({"The user name taken is already taken"}, Seen)
                 Assert.Equal("before", GetSetting("SMSServer", "Settings", "UserName"))
             End Sub)
    End Sub

End Class
