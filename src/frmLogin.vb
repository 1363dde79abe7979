Imports ElsaVel.com.draverix.sms

Public Class frmLogin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Asks the server for the account using the module-level Username and Password. A reply
    ''' without the "Error [" prefix is split on tabs into name, email and ID, clears ESC and closes
    ''' the form. An error reply offers account creation: Yes sets ESC, shows frmCreate modally and
    ''' closes, while No or Cancel keeps the form open. Returns False on any failure.
    ''' </summary>
    Private Function Login() As Boolean
        On Error GoTo L0
        Dim R() As String

        Dim RTN As String
        Cursor = Cursors.WaitCursor
        RTN = PSLSMS.GetAccount(Username, Password)
        Cursor = Cursors.Arrow

        If Mid(RTN, 1, 7) <> "Error [" Then
            ' For "Jo<tab>jo@mail<tab>42", R(0) to R(2) are "Jo", "jo@mail" and "42"; a reply with
            ' fewer than three fields raises an index error, which is handled at L0.
            R = Split(RTN, vbTab)
            AccountName = R(0)
            Email = R(1)
            AccountID = R(2)
            Login = True
            ESC = False
            Me.Close()
        Else
            Login = False
            If MsgBox(ExtractError(RTN) & vbCrLf & vbCrLf & "Do you want to create a new Account?", _
            MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, MSGBoxTitle) = MsgBoxResult.Yes Then
                ESC = True
                formCreate = New frmCreate
                formCreate.ShowDialog()
                Me.Close()
            End If
        End If
        Exit Function

L0:
        ' The cursor is restored here because a failing GetAccount call skips the reset that
        ' follows it.
        Cursor = Cursors.Arrow
        SystemError("Login")

    End Function

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.txtUser.Text = Username
        Me.txtPassword.Text = Password

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next
        ESC = True
        Me.Close()
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        On Error GoTo L0
        If txtUser.Text.Trim().Length = 0 Or txtPassword.Text.Trim().Length = 0 Then
            MsgBox("Please enter a user name/password", MsgBoxStyle.Information, "SMS Server")
            Exit Sub
        End If

        Username = txtUser.Text.Trim()
        Password = txtPassword.Text.Trim()

        ' Settings are saved only after a successful login, and the password passes through
        ' Protect first.
        If Login() Then
            SaveSetting("SMSServer", "Settings", "UserName", Username)
            SaveSetting("SMSServer", "Settings", "Password", Protect(Password))
        End If
        Exit Sub

L0:
        SystemError("btnLogin_Click")

    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        On Error GoTo L0
        formCreate = New frmCreate
        formCreate.ShowDialog(Me)
        ' Closes only when ESC is False after frmCreate returns; otherwise the login form stays
        ' open.
        If Not ESC Then
            Me.Close()
        End If
        Exit Sub
L0:
        SystemError("btnCreate_Click")

    End Sub
End Class
