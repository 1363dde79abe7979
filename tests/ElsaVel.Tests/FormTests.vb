' One test for each task the program offers, through its own forms as the program joins them.
Public Class FormTests

    ''' <summary>
    ''' Builds one Messages element for the service's data file, always owned by account 1, so it is
    ''' listed only for an account made with ID 1. Sent is the given day plus twelve hours, which
    ''' puts it mid-day, inside the service's GetMessages range from FromDate to the start of the
    ''' day after ToDate. ApiMsgID, Status and Charge are left out, so they load as DBNull.
    ''' </summary>
    Private Shared Function Message(ByVal id As Integer, ByVal sent As Date, ByVal text As String) As String
        Return String.Format("<Messages><MessageID>{0}</MessageID><AccountID>1</AccountID><Sent>{1:yyyy-MM-ddTHH:mm:ss}</Sent><MessageFrom>441</MessageFrom><MessageTO>442</MessageTO><Message>{2}</Message></Messages>", id, sent.AddHours(12), text)
    End Function

    <Fact>
    Public Sub StartShowsTheLoginDialogAndCancelClosesTheProgram()
        OnUi(Sub()
                 Dim buttons As String() = Nothing
                 Dim main As frmMain = ShowMain(Sub(f As Form)
                                                    buttons = f.Controls.OfType(Of Button)().Select(Function(b) f.Text & ": " & b.Text).ToArray()
                                                    CType(f, frmLogin).btnCancel.PerformClick()
                                                End Sub)
                 Assert.Equal({"SMS Account Login: New Account", "SMS Account Login: Cancel", "SMS Account Login: Login"}, buttons)
                 Assert.True(main.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub LogInFillsTheAccountAndTheCreditsTab()
        OnUi(Sub()
                 StartService(Account(3, "ann"))
                 Dim main As frmMain = ShowMain(LogIn("ann"))
                 ' The three values are the name, email and ID fields of the service's
                 ' tab-separated GetAccount reply. With no serial, GetSerials answers with a
                 ' one-column Notice table, so the grid's row 0 holds that column's name and row 1
                 ' holds the text.
                 Assert.Equal({"ann Ltd", "ann@mail.example", "3"}, {AccountName, Email, AccountID})
                 ' No credit yet: the grid says why, and the other tabs stay disabled.
                 Assert.Equal("No credit has been added to this account yet", main.gridSerials(1, 0))
                 ' Or evaluates both sides, so the check fails if either page 1 or page 2 is
                 ' enabled.
                 Assert.False(main.Tabs.TabPages(1).Enabled Or main.Tabs.TabPages(2).Enabled)
                 ' The password is stored encrypted, and the next start fills it in again.
                 Assert.NotEqual("pw", GetSetting("SMSServer", "Settings", "Password"))
                 Dim stored As String = Nothing
                 ShowMain(Sub(f As Form)
                              stored = CType(f, frmLogin).txtPassword.Text
                              CType(f, frmLogin).btnCancel.PerformClick()
                          End Sub)
                 Assert.Equal("pw", stored)
             End Sub)
    End Sub

    <Fact>
    Public Sub LogInRefusesAnEmptyFieldAndOffersANewAccountOnAWrongLogin()
        OnUi(Sub()
                 StartService(Account(1, "bob"))
                 Dim dialog As New frmLogin
                 dialog.Show()
                 ' An empty user name gives the first expected notice.
                 dialog.txtUser.Text = ""
                 ' The test expects two message boxes in this order, and the second, the
                 ' new-account offer, is answered No; the dialog is then expected to stay visible.
                 Answer(DialogResult.OK, DialogResult.No)
                 dialog.btnLogin.PerformClick()
                 dialog.txtUser.Text = "bob"
                 ' The service answers every operation other than GetSerials and GetMessages with
                 ' Error [Invalid user name or password] when no account matches both the user
                 ' name and the password. The dialog shows the bracketed text followed by the
                 ' new-account question.
                 dialog.txtPassword.Text = "wrong"
                 dialog.btnLogin.PerformClick()
                 Assert.Equal({"Please enter a user name/password", "Invalid user name or password" & vbCrLf & vbCrLf & "Do you want to create a new Account?"}, Seen)
                 Assert.True(dialog.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewAccountFromTheLoginDialogLogsIn()
        OnUi(Sub()
                 StartService(Account(1, "taken"))
                 Dim main As frmMain = ShowMain(Sub(f) CType(f, frmLogin).btnCreate.PerformClick(),
                                                Sub(f)
                                                    Dim create As frmCreate = CType(f, frmCreate)
                                                    create.txtCreateUser.Text = "taken"
                                                    create.txtCreatePassword.Text = "pw"
                                                    create.txtCreateCompany.Text = "Cat Ltd"
                                                    ' The first click comes while the email box is still
                                                    ' empty, so the form's own notice is expected.
                                                    create.btnCreate.PerformClick()
                                                    create.txtCreateEmail.Text = "cat@mail.example"
                                                    ' The service's CreateAccount refuses a user name
                                                    ' already in Accounts, and the text inside its Error
                                                    ' [...] reply is shown.
                                                    create.btnCreate.PerformClick()
                                                    create.txtCreateUser.Text = "cat"
                                                    ' With a free name, CreateAccount adds the row,
                                                    ' saves the data file and answers with the new
                                                    ' AccountID.
                                                    create.btnCreate.PerformClick()
                                                End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK)
                 Assert.Equal({"Please specify User name, Password, Name and Email Address", "The user name taken is already taken", "Account created successfully"}, Seen)
                 ' After creating the account, the main form is expected to be logged in as the
                 ' new user, with the password stored encrypted as after a normal login. The new
                 ' account owns no serial, hence the Notice text in the grid.
                 Assert.Equal("cat", Username)
                 Assert.NotEqual("pw", GetSetting("SMSServer", "Settings", "Password"))
                 Assert.Equal("No credit has been added to this account yet", main.gridSerials(1, 0))
             End Sub)
    End Sub

    <Fact>
    Public Sub CreditsTabListsTheSerialsWithTheirTotals()
        OnUi(Sub()
                 StartService(Account(1, "dan") & Serial("D1", 5, 1, "2026-05-06T10:00:00") & Serial("D2", 2, 1, "2026-03-04T10:00:00"))
                 Dim main As frmMain = ShowMain(LogIn("dan"))
                 Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = main.gridSerials
                 ' GetSerials drops AccountID, so the grid columns are Serial, Registered,
                 ' LastUsed, Credits, Purchased and Used. The total row comes after both data
                 ' rows, at index 3.
                 Assert.Equal({"D1", "D2", "Total"}, {grid(1, 0), grid(2, 0), grid(3, 0)})
                 ' Column 3 sums the credits, 5 + 2 = 7, column 4 the purchased counts, also 7,
                 ' and column 5 the used counts, 0. The grid stores each sum as a Decimal, hence
                 ' the D literals.
                 Assert.Equal({7D, 7D, 0D}, {grid(3, 3), grid(3, 4), grid(3, 5)})
                 ' The last-used label is expected to show D1's time, the later of the two
                 ' serials' times.
                 Assert.Equal({"dan", "dan Ltd", "dan@mail.example", "7", CStr(#5/6/2026 10:00:00 AM#)},
                              {main.lblUser.Text, main.lblCompany.Text, main.lblEmail.Text, main.lblCredits.Text, main.lblLastDate.Text})
                 Assert.True(main.Tabs.TabPages(1).Enabled And main.Tabs.TabPages(2).Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddCreditTakesAnIssuedSerialAndRefusesAnUnknownOne()
        OnUi(Sub()
                 StartService(Account(1, "eve") & Serial("E1", 3))
                 Dim main As frmMain = ShowMain(LogIn("eve"))
                 Answer(DialogResult.OK, DialogResult.OK)
                 ' NOPE is in no Serials row, so RegisterSMSSerial answers Error [Unknown serial
                 ' number].
                 main.txtSerial.Text = "NOPE"
                 main.btnAdd.PerformClick()
                 ' E1 was loaded with no AccountID, so it is still unregistered. Registering it
                 ' sets its account and times, sets Used to 0, and copies Purchased, 3, into
                 ' Credits, which the label then shows.
                 main.txtSerial.Text = "E1"
                 main.btnAdd.PerformClick()
                 Assert.Equal({"Unknown serial number", "Credit added successfully."}, Seen)
                 Assert.Equal({"E1", "3"}, {main.gridSerials(1, 0), main.lblCredits.Text})
                 Assert.True(main.Tabs.TabPages(1).Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub SendAMessageListsItAndRefreshesTheCreditsOnce()
        OnUi(Sub()
                 StartService(Account(1, "fay") & Serial("F1", 1, 1))
                 Dim main As frmMain = ShowMain(LogIn("fay"))
                 main.Tabs.SelectedIndex = 1
                 ' A 50 ms interval makes the reload after a send come quickly enough for the wait
                 ' below.
                 main.ReloadTimer.Interval = 50
                 main.txtFrom.Text = "441"
                 ' An empty recipient and then an empty message: neither send is expected to raise
                 ' any message box.
                 main.txtTo.Text = ""
                 main.txtMessage.Text = "Hello"
                 main.btnSend.PerformClick()
                 main.txtTo.Text = "442"
                 main.txtMessage.Text = ""
                 main.btnSend.PerformClick()
                 Assert.Empty(Seen)
                 main.txtMessage.Text = "Hello"
                 Answer(DialogResult.OK)
                 main.btnSend.PerformClick()
                 ' SendSMS has already taken the credit on the service, but just after the send
                 ' the label is expected still to show the 1 from login. It changes only after the
                 ' timer's reload.
                 Assert.Equal("1", main.lblCredits.Text)
                 ' Pumps window messages so the timer can tick, for at most ten seconds, and stops
                 ' once the timer is no longer enabled.
                 Dim until As Date = Now.AddSeconds(10)
                 While main.ReloadTimer.Enabled AndAlso Now < until
                     Application.DoEvents()
                 End While
                 ' Column 5 is Message in the service's Messages table (MessageID, AccountID,
                 ' Sent, MessageFrom, MessageTO, Message, ...), and row 1 is the first message
                 ' under the header.
                 Assert.Equal({"0", "Hello"}, {main.lblCredits.Text, main.gridMessages(1, 5)})
                 Answer(DialogResult.OK)
                 main.txtTo.Text = "443"
                 ' F1's one credit is gone, so SendSMS answers Error [No credit left]. The test
                 ' then expects this failed send not to start another reload.
                 main.btnSend.PerformClick()
                 Assert.Equal({"Message Sent", "No credit left"}, Seen)
                 Assert.False(main.ReloadTimer.Enabled)
                 ' The recipient is kept even when the send fails.
                 Assert.Equal("443", GetSetting("SMSServer", "Settings", "LastTo"))
             End Sub)
    End Sub

    <Fact>
    Public Sub MessagesSentListsTodayAndThisMonth()
        OnUi(Sub()
                 ' other is a day of this month that is not today: the 1st when today is later in
                 ' the month, otherwise the month's last day. For example, on the 1st of a 30-day
                 ' month it is the 30th. The third message falls on the day before the 1st, so it
                 ' is in the previous month.
                 Dim first As Date = DateSerial(Now.Year, Now.Month, 1)
                 Dim other As Date = If(Now.Day > 1, first, first.AddMonths(1).AddDays(-1))
                 StartService(Account(1, "gus") & Serial("G1", 1, 1) & Message(1, Now.Date, "today") & Message(2, other, "this month") & Message(3, first.AddDays(-1), "last month"))
                 Dim main As frmMain = ShowMain(LogIn("gus"))
                 Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = main.gridMessages
                 main.Tabs.SelectedIndex = 2
                 main.btnMonth.PerformClick()
                 ' Columns 3 to 5 are MessageFrom, MessageTO and Message. The header is expected
                 ' to read From and To, and the last-month message must be absent.
                 Assert.Equal({"From", "To", "today", "this month"}, {grid(0, 3), grid(0, 4), grid(1, 5), grid(2, 5)})
                 Assert.Equal(3, grid.Rows.Count)
                 ' Columns 0, 1 and 6 are MessageID, AccountID and ApiMsgID.
                 Assert.False(grid.Cols(0).Visible Or grid.Cols(1).Visible Or grid.Cols(6).Visible)
                 main.btnToday.PerformClick()
                 Assert.Equal({2, "today"}, {grid.Rows.Count, grid(1, 5)})
             End Sub)
    End Sub

    <Fact>
    Public Sub BuyCreditsShowsWhereToBuyWhenNoBrowserStarts()
        OnUi(Sub()
                 Dim main As New frmMain
                 Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
                 Answer(DialogResult.OK)
                 ' With PATH empty, the test expects no browser to start, so the fallback notice
                 ' is shown.
                 Environment.SetEnvironmentVariable("PATH", "")
                 Try
                     ' OnLinkClicked is protected, so it is called through reflection. It raises
                     ' LinkClicked for the first link, as a real click would.
                     GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.buyLink, {New LinkLabelLinkClickedEventArgs(main.buyLink.Links(0))})
                 Finally
                     ' PATH is restored even if the call throws, so later tests run with the
                     ' normal search path.
                     Environment.SetEnvironmentVariable("PATH", searchPath)
                 End Try
                 Assert.Equal({"Could not start web browser. Visit http://www.sms-credits.example/ordersms.htm to buy credits."}, Seen)
             End Sub)
    End Sub

    <Fact>
    Public Sub FromAndToBoxesTakeDigitsOnly()
        OnUi(Sub()
                 Dim main As New frmMain
                 ' OnKeyPress is protected on Control. Invoking it raises the box's KeyPress
                 ' handlers, and the Handled flag of the args then shows whether the key was
                 ' refused.
                 Dim press As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 For Each box As TextBox In {main.txtFrom, main.txtTo, New frmCreate().txtFrom}
                     Dim handled As New List(Of Boolean)
                     ' The keys are a digit, a letter, a plus sign and backspace (character 8).
                     For Each key As Char In "7a+" & ChrW(8)
                         Dim e As New KeyPressEventArgs(key)
                         press.Invoke(box, {e})
                         handled.Add(e.Handled)
                     Next
                     Assert.Equal({False, True, True, False}, handled)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ClientGetsCreditsReportsDeliveryAndDeletesTheAccount()
        OnUi(Sub()
                 StartService(Account(1, "hal") & Serial("H1", 4, 1) & Message(5, Now.Date, "hi"))
                 Dim today As String = Format(Now, "yyyy-MM-dd")
                 ' The client calls go straight to the service, with no form. The credits are the
                 ' sum of the account's serials' Credits, here only H1's 4.
                 Assert.Equal("4", PSLSMS.GetCredits("hal", "pw"))
                 Assert.Equal("OK", PSLSMS.SMSCallback("api-9", "5", "1", "Delivered", "0.5"))
                 ' No message has ID 6, so SMSCallback answers Error [Unknown message 6].
                 Assert.Equal("Unknown message 6", ExtractError(PSLSMS.SMSCallback("api-9", "6", "1", "Delivered", "0.5")))
                 ' Today-to-today still covers message 5, set at noon, because the service adds a
                 ' day to ToDate. Skipping the first six columns leaves ApiMsgID, Status and
                 ' Charge, which the first callback filled.
                 Assert.Equal({"api-9", "Delivered", "0.5"}, PSLSMS.GetMessages("hal", "pw", today, today).Tables(0).Rows(0).ItemArray.Skip(6))
                 Assert.Equal("OK", PSLSMS.DeleteAccount("hal", "pw"))
                 ' DeleteAccount removed the account together with its serials and messages, so
                 ' the same login now finds no account.
                 Assert.Equal("Invalid user name or password", ExtractError(PSLSMS.GetAccount("hal", "pw")))
             End Sub)
    End Sub

End Class
