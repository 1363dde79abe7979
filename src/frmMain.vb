' The form signs in with credentials read from saved settings, then fills a serials grid and a
' messages grid from PSLSMS calls made with the shared Username and Password. FillSerials is the
' central refresh: it binds the serial data, adds a grand-total row, updates the account labels
' and then calls FillMessages. Registering a serial or sending a message passes the returned
' string to ExtractError: any text is shown as an error, and success triggers a refresh. Every
' remote call is bracketed by Status(text) and Status(""), so the wait cursor is shown while it
' runs.
Imports C1.Win.C1FlexGrid

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' STAThread is required for a Windows Forms message loop. Visual styles must be enabled before
    ''' any control is created, which is why EnableVisualStyles comes before the form is
    ''' constructed.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain)
    End Sub

    Private Sub FillSerials()
        ' Any error jumps to the handler, which clears the status bar and reports through
        ' SystemError with this method's name.
        On Error GoTo fillSerials_err
        Dim dtInfo As DataTable
        Dim intI As Integer
        Dim dtLastUse As Date

        Call Status("Reading serial numbers...")
        dtInfo = PSLSMS.GetSerials(Username, Password).Tables(0)
        Call Status("")
        ' A result with more than two columns is treated as account data; otherwise tabs 1 and 2
        ' are disabled, and only tab 0 stays usable.
        If dtInfo.Columns.Count > 2 Then
            gridSerials.DataSource = dtInfo
            gridSerials.Cols.Add()
            gridSerials.Cols(3).Format = "#####.00"
            gridSerials.Rows(0).Height = 24
            gridSerials.Cols(1).TextAlignFixed = TextAlignEnum.CenterCenter
            gridSerials.Cols(2).TextAlignFixed = TextAlignEnum.CenterCenter
            gridSerials.Cols(1).TextAlign = TextAlignEnum.CenterCenter
            gridSerials.Cols(2).TextAlign = TextAlignEnum.CenterCenter
            gridSerials.Cols(3).TextAlignFixed = TextAlignEnum.RightCenter
            gridSerials.Cols(4).TextAlignFixed = TextAlignEnum.RightCenter
            gridSerials.Cols(5).TextAlignFixed = TextAlignEnum.RightCenter
            gridSerials.SubtotalPosition = SubtotalPositionEnum.BelowData
            ' With group column -1, each Subtotal call adds one grand-total row below the data.
            ' The three calls sum columns 3, 4 and 5 into that same row, and the first one labels
            ' it "Total".
            gridSerials.Subtotal(AggregateEnum.Sum, 0, -1, 3, "Total")
            gridSerials.Subtotal(AggregateEnum.Sum, 0, -1, 4)
            gridSerials.Subtotal(AggregateEnum.Sum, 0, -1, 5)
            lblUser.Text = Username
            lblCompany.Text = AccountName
            lblEmail.Text = Email
            ' Because the totals row is placed below the data, the last row holds the column 3
            ' sum, which is shown as the credit balance.
            lblCredits.Text = CStr(gridSerials.Item(gridSerials.Rows.Count - 1, 3))
            ' Row 0 is the header. With three data rows plus the total row, Rows.Count is 5 and
            ' the loop visits rows 1 to 4, keeping the latest column 2 value.
            For intI = 1 To gridSerials.Rows.Count - 1
                If gridSerials.Item(intI, 2) > dtLastUse Then
                    dtLastUse = CDate(gridSerials.Item(intI, 2))
                End If
            Next intI
            lblLastDate.Text = CStr(dtLastUse)
            ' Messages are reloaded on every serials refresh, so FROMDate and TODate must already
            ' be set before FillSerials first runs.
            Call FillMessages()
            Tabs.TabPages.Item(1).Enabled = True
            Tabs.TabPages.Item(2).Enabled = True
        Else
            gridSerials.DataSource = dtInfo
            Tabs.TabPages.Item(1).Enabled = False
            Tabs.TabPages.Item(2).Enabled = False
        End If
        Exit Sub
fillSerials_err:
        Call Status("")
        Call SystemError("FillSerials")
    End Sub

    Private Sub FillMessages()
        On Error GoTo FillMessages_err

        Call Status("Reading messages...")
        ' Both ends of the range are sent as yyyy-MM-dd text, so the time part of the dates is
        ' dropped.
        gridMessages.DataSource = PSLSMS.GetMessages(Username, Password, Format(FROMDate, "yyyy-MM-dd"), Format(TODate, "yyyy-MM-dd")).Tables(0)
        Call Status("")
        gridMessages.Cols.Add()
        gridMessages.Rows(0).Height = 24
        ' Columns are hidden and headers renamed only when the result has at least seven columns,
        ' so a short or error result is shown as is.
        If gridMessages.Cols.Count > 6 Then
            gridMessages.Cols(0).Visible = False
            gridMessages.Cols(1).Visible = False
            gridMessages.Cols(6).Visible = False
            gridMessages.Item(0, 3) = "From"
            gridMessages.Item(0, 4) = "To"
        End If
        Exit Sub
FillMessages_err:
        Call Status("")
        Call SystemError("FillMessages")
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form continue past any failing setting read or call. Settings and
        ' the date range are loaded before the login dialog because FillSerials, through
        ' FillMessages, needs them.
        On Error Resume Next

        gridSerials.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Raised

        MSGBoxTitle = "Seldelio Software SMS Server"
        Username = GetSetting("SMSServer", "Settings", "UserName")
        Password = Unprotect(GetSetting("SMSServer", "Settings", "Password"))
        LastFrom = GetSetting("SMSServer", "Settings", "LastFrom")
        LastTo = GetSetting("SMSServer", "Settings", "LastTo")
        txtFrom.Text = LastFrom
        txtTo.Text = LastTo
        FROMDate = Now.Date
        TODate = Now.Date

        formLogin = New frmLogin
        formLogin.ShowDialog(Me)
        ' If ESC is set when the login dialog closes, the form closes instead of loading data.
        If Not ESC Then
            Call FillSerials()
        Else
            Me.Close()
        End If
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        On Error GoTo btnAdd_Click_err
        Dim strMessage As String
        Dim strSerial As String
        Dim strError As String

        strSerial = txtSerial.Text
        ' An empty serial box does nothing and gives no message.
        If strSerial.Length > 0 Then
            Call Status("Registering serial...")
            strMessage = PSLSMS.RegisterSMSSerial(Username, Password, strSerial)
            Call Status("")
            ' Success is recognised only by ExtractError returning empty text.
            strError = ExtractError(strMessage)
            If strError.Length > 0 Then
                MsgBox(strError, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MSGBoxTitle)
                Exit Sub
            Else
                Call FillSerials()
                txtSerial.Text = ""
                MsgBox("Credit added successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MSGBoxTitle)
            End If
        End If
        Exit Sub
btnAdd_Click_err:
        Call Status("")
        Call SystemError("btnAdd_Click")
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        On Error GoTo btnSend_Click_err
        Dim strMessage As String
        Dim strBody As String
        Dim strError As String

        LastFrom = txtFrom.Text
        LastTo = txtTo.Text
        strBody = txtMessage.Text
        ' An empty To number or body exits silently before anything is saved. An empty From is
        ' still accepted and saved.
        If LastTo.Length = 0 Then Exit Sub
        If strBody.Length = 0 Then Exit Sub
        ' The saved From and To values refill the text boxes on the next load.
        SaveSetting("SMSServer", "Settings", "LastFrom", LastFrom)
        SaveSetting("SMSServer", "Settings", "LastTo", LastTo)
        Call Status("Sending message...")
        strMessage = PSLSMS.SendSMS(Username, Password, strBody, LastFrom, LastTo)
        Call Status("")
        strError = ExtractError(strMessage)
        If strError.Length > 0 Then
            MsgBox(strError, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MSGBoxTitle)
        Else
            MsgBox("Message Sent", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MSGBoxTitle)
            ' The refresh is deferred to the timer rather than run straight after the confirmation
            ' box.
            ReloadTimer.Enabled = True
        End If
        Exit Sub
btnSend_Click_err:
        Call Status("")
        Call SystemError("btnSend_Click")
    End Sub

    Private Sub ReloadTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadTimer.Tick
        On Error Resume Next

        ' Disabling the timer before the refresh makes it fire once per send, even while the refresh
        ' shows an error box.
        ReloadTimer.Enabled = False
        Call FillSerials()
    End Sub

    Private Sub btnToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToday.Click
        On Error Resume Next

        FROMDate = Now.Date
        TODate = Now.Date
        Call FillMessages()
    End Sub

    Private Sub btnMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonth.Click
        On Error Resume Next

        ' For a 30-day month, FROMDate is day 1 and TODate is the first of the next month minus
        ' one day, which is day 30.
        FROMDate = DateSerial(Now.Year, Now.Month, 1)
        TODate = FROMDate.AddMonths(1)
        TODate = DateAdd(DateInterval.Day, -1, TODate)
        Call FillMessages()
    End Sub

    ''' <summary>
    ''' A non-empty text shows the wait cursor and an empty text restores the arrow, so callers must
    ''' always follow a busy message with Status("").
    ''' </summary>
    Public Sub Status(ByVal Stat As String)
        On Error Resume Next

        If Stat.Length > 0 Then
            Me.Cursor = Cursors.WaitCursor
        Else
            Me.Cursor = Cursors.Arrow
        End If
        Me.StatusBar.Panels.Item(0).Text = Stat
    End Sub

    Private Sub buyLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles buyLink.LinkClicked
        On Error GoTo buyLink_LinkClicked_err
        ' If the browser cannot be launched, the handler shows the same address in a message
        ' instead.
        System.Diagnostics.Process.Start("http://www.sms-credits.example/ordersms.htm")
        Exit Sub
buyLink_LinkClicked_err:
        MsgBox("Could not start web browser. Visit http://www.sms-credits.example/ordersms.htm to buy credits.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MSGBoxTitle)
    End Sub

    Private Sub txtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        ' Digits and control keys such as Backspace go through, and every other typed character is
        ' swallowed.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTo.KeyPress
        ' The To box follows the same digits-only typing rule as the From box.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

End Class
