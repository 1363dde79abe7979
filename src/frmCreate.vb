''' <summary>
''' Collects new-account details, sends them to PSLSMS.CreateAccount, and on success saves the user
''' name and protected password under the "SMSServer" settings before closing. ESC is set True on
''' cancel and False on success, just before the form closes.
''' </summary>
Public Class frmCreate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        On Error GoTo ErrHandler

        Username = txtCreateUser.Text.Trim
        Password = txtCreatePassword.Text.Trim
        AccountName = txtCreateCompany.Text.Trim
        ' Email and From are not trimmed, so an Email of only spaces passes the empty check below.
        Email = txtCreateEmail.Text
        DefaultFrom = txtFrom.Text

        If Username.Length = 0 Or Password.Length = 0 Or AccountName.Length = 0 Or Email.Length = 0 Then
            MsgBox("Please specify User name, Password, Name and Email Address", MsgBoxStyle.Information, MSGBoxTitle)
            Exit Sub
        End If

        Dim ReturnedValue As String

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        ReturnedValue = PSLSMS.CreateAccount(AccountName, Email, Username, Password, DefaultFrom)

        Cursor = System.Windows.Forms.Cursors.Arrow

        ' Failure comes back as returned text rather than an exception; any reply containing
        ' "Error [" goes to ExtractError.
        If InStr(ReturnedValue, "Error [") > 0 Then
            MsgBox(ExtractError(ReturnedValue), MsgBoxStyle.Exclamation, MSGBoxTitle)
        Else
            SaveSetting("SMSServer", "Settings", "UserName", Username)
            SaveSetting("SMSServer", "Settings", "Password", Protect(Password))
            MsgBox("Account created successfully", MsgBoxStyle.Information, MSGBoxTitle)
            LastFrom = DefaultFrom
            ESC = False
            Me.Close()
        End If

        Exit Sub

ErrHandler:
        ' Resets the cursor because an error raised during CreateAccount would otherwise leave the
        ' wait cursor showing.
        Cursor = System.Windows.Forms.Cursors.Arrow
        SystemError("btnCreate_Click")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next

        ESC = True
        Me.Close()

    End Sub

    Private Sub txtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        ' Allowing control characters keeps Backspace working; pasted text bypasses this digit
        ' filter.
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub
End Class
