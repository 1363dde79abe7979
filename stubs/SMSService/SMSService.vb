' Stand-in for the SMS web service (smsservices.asmx) that PSLSMSServices calls, which can't be had
' here. It answers the client's SOAP 1.1 document/literal calls over HTTPS on 127.0.0.1 only, and
' keeps its accounts, serials and messages in a DataSet saved as XML, so that they last between
' runs. Serials are bought credit codes: none is issued here, and a serial is taken only where the
' data file holds it as issued and not yet registered. No SMS leaves the machine.
' Usage: mono SMSService.exe PORT DATAFILE

Public Module Program

    Public Sub Main(ByVal args() As String)
        Dim service As New Service(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SMS service stand-in listening on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    service.Answer(client.GetStream())
                Catch ex As Exception
                    ' A client that does not trust the certificate ends the handshake; serve the next.
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

End Module

Public Class Service
    Private Const Ns As String = "http://www.lorlaro.co.uk/PSLSMS/"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const BadLogin As String = "Invalid user name or password"
    Private ReadOnly Data As New DataSet("SMSData")
    Private ReadOnly DataFile As String
    Private ReadOnly Certificate As New X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "service.pfx"), "")

    Public Sub New(ByVal dataFile As String)
        Me.DataFile = dataFile
        With Data.Tables.Add("Accounts").Columns
            .Add("AccountID", GetType(Integer)).AutoIncrement = True
            .Item("AccountID").AutoIncrementSeed = 1
            .Add("Name")
            .Add("Email")
            .Add("UserName")
            .Add("Password")
            .Add("DefaultFrom")
        End With
        ' GetSerials returns these columns in this order, less AccountID.
        With Data.Tables.Add("Serials").Columns
            .Add("Serial")
            .Add("Registered", GetType(Date))
            .Add("LastUsed", GetType(Date))
            .Add("Credits", GetType(Decimal))
            .Add("Purchased", GetType(Integer))
            .Add("Used", GetType(Integer))
            .Add("AccountID", GetType(Integer))
        End With
        With Data.Tables.Add("Messages").Columns
            .Add("MessageID", GetType(Integer)).AutoIncrement = True
            .Item("MessageID").AutoIncrementSeed = 1
            .Add("AccountID", GetType(Integer))
            .Add("Sent", GetType(Date))
            .Add("MessageFrom")
            .Add("MessageTO")
            .Add("Message")
            .Add("ApiMsgID")
            .Add("Status")
            .Add("Charge")
        End With
        If File.Exists(dataFile) Then Data.ReadXml(dataFile)
        Data.AcceptChanges()
    End Sub

    ' Reads one HTTPS request and writes the reply. The client sends it through its proxy setting:
    ' it asks for a tunnel to the service's host (CONNECT), then speaks TLS in it with the service's
    ' test certificate (service.crt). Plain HTTP is not served: its connection is closed unanswered.
    ' Inside the tunnel it picks the operation by SOAPAction and writes its result, or a SOAP fault.
    Public Sub Answer(ByVal connection As Stream)
        If Not ReadLine(connection).StartsWith("CONNECT ") Then Return
        ReadHeaders(connection)
        Send(connection, "200 Connection Established", New Byte() {})
        Dim tls As New SslStream(connection)
        tls.AuthenticateAsServer(Certificate)
        connection = tls
        ReadLine(connection)
        Dim headers As Dictionary(Of String, String) = ReadHeaders(connection)
        If headers.ContainsKey("Expect") Then Send(connection, "100 Continue", New Byte() {})
        Dim body(CInt(headers("Content-Length")) - 1) As Byte
        Dim read As Integer = 0
        While read < body.Length
            read += connection.Read(body, read, body.Length - read)
        End While
        Dim status As String = "200 OK"
        Dim reply As Byte()
        Try
            Dim request As New XmlDocument
            request.Load(New MemoryStream(body))
            Dim op As String = headers("SOAPAction").Trim(""""c).Substring(Ns.Length)
            Dim args As New Dictionary(Of String, String)
            For Each node As XmlNode In request.GetElementsByTagName(op, Ns)(0).ChildNodes
                args(node.LocalName) = node.InnerText
            Next
            Dim result As Object = Invoke(op, Function(name) If(args.ContainsKey(name), args(name), ""))
            reply = Envelope(Sub(w)
                                 w.WriteStartElement(op & "Response", Ns)
                                 If TypeOf result Is DataSet Then
                                     Call New XmlSerializer(GetType(DataSet), New XmlRootAttribute(op & "Result") With {.Namespace = Ns}).Serialize(w, result)
                                 Else
                                     w.WriteElementString(op & "Result", Ns, CStr(result))
                                 End If
                             End Sub)
        Catch ex As Exception
            status = "500 Internal Server Error"
            reply = Envelope(Sub(w)
                                 w.WriteStartElement("Fault", SoapNs)
                                 w.WriteElementString("faultcode", "soap:Server")
                                 w.WriteElementString("faultstring", ex.Message)
                             End Sub)
        End Try
        Send(connection, status, reply)
    End Sub

    Private Shared Function ReadHeaders(ByVal connection As Stream) As Dictionary(Of String, String)
        Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim line As String = ReadLine(connection)
        While line.Length > 0
            Dim colon As Integer = line.IndexOf(":"c)
            headers(line.Substring(0, colon)) = line.Substring(colon + 1).Trim()
            line = ReadLine(connection)
        End While
        Return headers
    End Function

    Private Shared Function ReadLine(ByVal connection As Stream) As String
        Dim line As New List(Of Byte)
        Dim b As Integer = connection.ReadByte()
        While b >= 0 AndAlso b <> 10
            If b <> 13 Then line.Add(CByte(b))
            b = connection.ReadByte()
        End While
        Return Text.Encoding.ASCII.GetString(line.ToArray())
    End Function

    Private Shared Sub Send(ByVal connection As Stream, ByVal status As String, ByVal body As Byte())
        Dim head As String = "HTTP/1.1 " & status & vbCrLf
        If body.Length > 0 Then head &= "Content-Type: text/xml; charset=utf-8" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(head & vbCrLf)
        connection.Write(bytes, 0, bytes.Length)
        connection.Write(body, 0, body.Length)
    End Sub

    Private Shared Function Envelope(ByVal content As Action(Of XmlWriter)) As Byte()
        Dim stream As New MemoryStream
        Using w As XmlWriter = XmlWriter.Create(stream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            content(w)
        End Using
        Return stream.ToArray()
    End Function

    Private Function Invoke(ByVal op As String, ByVal arg As Func(Of String, String)) As Object
        Select Case op
            Case "CreateAccount"
                Return CreateAccount(arg("Name"), arg("Email"), arg("UserName"), arg("Password"), arg("DefaultFrom"))
            Case "SMSCallback"
                Return SMSCallback(arg("apiMsgid"), arg("cliMsgId"), arg("status"), arg("charge"))
        End Select
        Dim account As DataRow = Find("Accounts", "UserName", arg("UserName")).FirstOrDefault(Function(r) r("Password").Equals(arg("Password")))
        If account Is Nothing Then
            If op = "GetSerials" OrElse op = "GetMessages" Then Return Notice(BadLogin)
            Return "Error [" & BadLogin & "]"
        End If
        Select Case op
            Case "GetAccount"
                Return account("Name") & vbTab & account("Email") & vbTab & account("AccountID")
            Case "GetCredits"
                Return CStr(Owned("Serials", account).Sum(Function(r) CDec(r("Credits"))))
            Case "RegisterSMSSerial"
                Return RegisterSMSSerial(account, arg("Serial"))
            Case "GetSerials"
                Dim serials As List(Of DataRow) = Owned("Serials", account)
                If serials.Count = 0 Then Return Notice("No credit has been added to this account yet")
                Dim table As DataTable = Copy("Serials", serials)
                table.Columns.Remove("AccountID")
                Return table.DataSet
            Case "SendSMS"
                Return SendSMS(account, arg("Message"), arg("MessageFrom"), arg("MessageTO"))
            Case "GetMessages"
                Dim first As Date = Date.ParseExact(arg("FromDate"), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                Dim last As Date = Date.ParseExact(arg("ToDate"), "yyyy-MM-dd", CultureInfo.InvariantCulture).AddDays(1)
                Return Copy("Messages", Owned("Messages", account).Where(Function(r) r("Sent") >= first AndAlso r("Sent") < last).ToList()).DataSet
            Case "DeleteAccount"
                For Each row As DataRow In Owned("Serials", account).Concat(Owned("Messages", account)).ToList()
                    row.Delete()
                Next
                account.Delete()
                Save()
                Return "OK"
        End Select
        Throw New ArgumentException("Unknown operation " & op)
    End Function

    Private Function CreateAccount(ByVal name As String, ByVal email As String, ByVal userName As String, ByVal password As String, ByVal defaultFrom As String) As String
        If Find("Accounts", "UserName", userName).Any() Then Return "Error [The user name " & userName & " is already taken]"
        Dim account As DataRow = Data.Tables("Accounts").Rows.Add(Nothing, name, email, userName, password, defaultFrom)
        Save()
        Return CStr(account("AccountID"))
    End Function

    Private Function RegisterSMSSerial(ByVal account As DataRow, ByVal serial As String) As String
        Dim row As DataRow = Find("Serials", "Serial", serial).FirstOrDefault()
        If row Is Nothing Then Return "Error [Unknown serial number]"
        If Not IsDBNull(row("AccountID")) Then Return "Error [This serial number is already registered]"
        row("AccountID") = account("AccountID")
        row("Registered") = Now
        row("LastUsed") = Now
        row("Credits") = row("Purchased")
        row("Used") = 0
        Save()
        Return CStr(row("Credits"))
    End Function

    ' Takes one credit from a serial with credit left and records the message as sent now.
    Private Function SendSMS(ByVal account As DataRow, ByVal message As String, ByVal from As String, ByVal recipient As String) As String
        Dim serial As DataRow = Owned("Serials", account).FirstOrDefault(Function(r) r("Credits") >= 1)
        If serial Is Nothing Then Return "Error [No credit left]"
        serial("Credits") -= 1
        serial("Used") += 1
        serial("LastUsed") = Now
        Dim sent As DataRow = Data.Tables("Messages").Rows.Add(Nothing, account("AccountID"), Now, from, recipient, message, "", "Sent", "1")
        Save()
        Return CStr(sent("MessageID"))
    End Function

    ' The delivery report for message cliMsgId.
    Private Function SMSCallback(ByVal apiMsgid As String, ByVal cliMsgId As String, ByVal status As String, ByVal charge As String) As String
        Dim id As Integer
        Dim message As DataRow = Nothing
        If Integer.TryParse(cliMsgId, id) Then message = Find("Messages", "MessageID", id).FirstOrDefault()
        If message Is Nothing Then Return "Error [Unknown message " & cliMsgId & "]"
        message("ApiMsgID") = apiMsgid
        message("Status") = status
        message("Charge") = charge
        Save()
        Return "OK"
    End Function

    Private Function Find(ByVal table As String, ByVal column As String, ByVal value As Object) As List(Of DataRow)
        Return Data.Tables(table).Rows.Cast(Of DataRow)().Where(Function(r) r(column).Equals(value)).ToList()
    End Function

    Private Function Owned(ByVal table As String, ByVal account As DataRow) As List(Of DataRow)
        Return Find(table, "AccountID", account("AccountID"))
    End Function

    ' A table of the given rows, with the stored table's columns, in a DataSet of its own.
    Private Function Copy(ByVal table As String, ByVal rows As List(Of DataRow)) As DataTable
        Dim result As DataTable = Data.Tables(table).Clone()
        For Each row As DataRow In rows
            result.ImportRow(row)
        Next
        Call New DataSet().Tables.Add(result)
        Return result
    End Function

    ' A table of one column whose one row says why there is nothing to list.
    Private Shared Function Notice(ByVal text As String) As DataSet
        Dim result As New DataSet
        result.Tables.Add("Result").Columns.Add("Result")
        result.Tables(0).Rows.Add(text)
        Return result
    End Function

    Private Sub Save()
        Data.AcceptChanges()
        Data.WriteXml(DataFile)
    End Sub

End Class
