Imports ElsaVel.com.draverix.sms

Module Module1

    Public PSLSMS As PSLSMSServices = New PSLSMSServices
    Public Username, Password As String
    Public AccountID, AccountName, Email, DefaultFrom, LoginFailed As String
    Public formLogin, formCreate, formMain As Form
    Public ESC As Boolean
    Public MSGBoxTitle As String
    Public LastFrom, LastTo As String
    Public FROMDate, TODate As Date

    ''' <summary>
    ''' Returns the text inside an "Error [...]" reply and "" for anything else: "Error [Bad login]"
    ''' loses its first seven characters to give "Bad login]", then its last character to give "Bad
    ''' login".
    ''' </summary>
    Public Function ExtractError(ByVal MSG As String) As String
        On Error Resume Next

        If Mid(MSG, 1, 7) = "Error [" Then
            MSG = Mid(MSG, 8)
            MSG = Mid(MSG, 1, Len(MSG) - 1)
            ExtractError = MSG
        Else
            ExtractError = ""
        End If

    End Function

    ' The stored password is encrypted for the current user (DPAPI), so the settings never hold it
    ' in plain text.
    Public Function Protect(ByVal Value As String) As String
        Protect = Convert.ToBase64String(ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(Value), Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reverses Protect; it only succeeds for the same Windows user that protected the value, and
    ''' invalid Base64 or data protected by someone else throws.
    ''' </summary>
    Public Function Unprotect(ByVal Value As String) As String
        Unprotect = Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(Value), Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reads Err.Description, so call it from an On Error handler before Err is cleared; Proc names
    ''' the failing routine in the message box.
    ''' </summary>
    Public Sub SystemError(ByVal Proc As String)

        MsgBox("System Error: " & vbCrLf & vbCrLf & Err.Description & vbCrLf & vbCrLf & _
            "FROM: " & Proc, MsgBoxStyle.Critical, MSGBoxTitle)

    End Sub


End Module
