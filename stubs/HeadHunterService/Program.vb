' Each accepted TCP connection is served on its own background thread, which reads one HTTP
' request (the head up to the blank line, then as many body bytes as Content-Length gives), writes
' one answer and closes the connection. POST bodies are parsed as SOAP envelopes and dispatched on
' the local name of the body's first element; each operation returns nested object arrays, written
' back as anyType elements. The SOAP work on the DataSet runs inside one SyncLock on it, so
' requests on different threads take turns on it. The tables are declared with empty-string
' defaults before store.xml, or seed.xml on a first run, is read into them. Operations that add,
' change or delete rows end with SaveStore, which accepts the changes and rewrites store.xml.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Xml

''' <summary>
''' Stand-in for the agency directory web service, which can't be had here. It listens on
''' 127.0.0.1 as an HTTP proxy (the program reaches it through http_proxy), answers the
''' discovery document, the version page and the SOAP calls of the client class, and keeps its
''' agencies, agents, users and sent messages in store.xml of its data folder.
''' Usage: mono HeadHunterService.exe [port] [data folder]
''' </summary>
Module Program

    Const ServiceNamespace As String = "http://zalmetro.com/"
    Private Store As New DataSet("HeadHunterStore")
    Private DataFolder As String
    Private LastCountry As String = "Canada"
    Private LastProvince As String = "Ontario"

    Sub Main(ByVal args() As String)
        Dim port As Integer = 8089
        If args.Length > 0 Then port = CInt(args(0))
        DataFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        If args.Length > 1 Then DataFolder = args(1)
        Directory.CreateDirectory(Path.Combine(DataFolder, "outbox"))

        AddTable("Agencies", "ID CompanyName Type Address City PostalCode Suite Phone Fax Email WebPage Country Province")
        AddTable("Agents", "Company_ID Agent_ID FirstName LastName Phone Ext Cell Fax Phone2 Ext2 Email Description")
        AddTable("Types", "short long")
        AddTable("Users", "Email Password FirstName LastName Address City Province PostalCode")
        AddTable("Titles", "Email Priority Title")
        AddTable("Sent", "Email CompanyID SentDate")
        If File.Exists(StoreFile()) Then
            Store.ReadXml(StoreFile())
        Else
            Store.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.xml"))
            SaveStore()
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("HeadHunter service stand-in on 127.0.0.1:" & port & ", data in " & DataFolder)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Threading.Thread(AddressOf Serve)
            worker.IsBackground = True
            worker.Start(client)
        Loop
    End Sub

    Private Sub AddTable(ByVal name As String, ByVal columns As String)
        Dim table As DataTable = Store.Tables.Add(name)
        For Each column As String In columns.Split(" "c)
            table.Columns.Add(column).DefaultValue = ""
        Next
    End Sub

    Private Function StoreFile() As String
        Return Path.Combine(DataFolder, "store.xml")
    End Function

    Private Sub SaveStore()
        Store.AcceptChanges()
        Store.WriteXml(StoreFile())
    End Sub

#Region "HTTP"

    Private Sub Serve(ByVal state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Try
            Dim stream As NetworkStream = client.GetStream()
            Dim head As String = ReadHead(stream)
            Dim lines() As String = head.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If lines.Length = 0 Then Exit Sub
            Dim requestLine() As String = lines(0).Split(" "c)
            If requestLine.Length < 3 Then Exit Sub
            Dim length As Integer = 0
            For Each line As String In lines
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 Then Continue For
                Dim name As String = line.Substring(0, colon).Trim().ToLowerInvariant()
                Dim value As String = line.Substring(colon + 1).Trim()
                If name = "content-length" Then length = CInt(value)
                If name = "expect" AndAlso value.ToLowerInvariant() = "100-continue" Then
                    Dim goOn() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                    stream.Write(goOn, 0, goOn.Length)
                End If
            Next
            Dim body(length - 1) As Byte
            Dim read As Integer = 0
            While read < length
                Dim n As Integer = stream.Read(body, read, length - read)
                If n <= 0 Then Exit While
                read += n
            End While

            Dim status As String = "200 OK"
            Dim contentType As String = "text/xml; charset=utf-8"
            Dim answer As String
            Dim url As String = requestLine(1)
            Console.WriteLine(Now.ToString("HH:mm:ss") & " " & requestLine(0) & " " & url)
            If requestLine(0) = "POST" Then
                answer = SoapCall(Encoding.UTF8.GetString(body, 0, read))
            ElseIf url.EndsWith("/version.htm", StringComparison.OrdinalIgnoreCase) Then
                contentType = "text/html"
                answer = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.htm"))
            ElseIf url.IndexOf(".asmx", StringComparison.OrdinalIgnoreCase) > 0 Then
                answer = DiscoveryDocument(url.Split("?"c)(0))
            Else
                status = "404 Not Found"
                contentType = "text/plain"
                answer = "Not found: " & url
            End If

            Dim bytes() As Byte = Encoding.UTF8.GetBytes(answer)
            Dim header As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & contentType & vbCrLf & _
                "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf
            Dim headerBytes() As Byte = Encoding.ASCII.GetBytes(header)
            stream.Write(headerBytes, 0, headerBytes.Length)
            stream.Write(bytes, 0, bytes.Length)
            stream.Flush()
        Catch ex As Exception
            Console.WriteLine("ERROR: " & ex.ToString())
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the request line and headers, up to and including the blank line.
    ''' </summary>
    Private Function ReadHead(ByVal stream As NetworkStream) As String
        Dim head As New StringBuilder
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit Do
            head.Append(ChrW(b))
            If head.Length >= 4 AndAlso head.ToString(head.Length - 4, 4) = vbCrLf & vbCrLf Then Exit Do
        Loop
        Return head.ToString()
    End Function

    Private Function DiscoveryDocument(ByVal address As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & _
            "<discovery xmlns=""http://schemas.xmlsoap.org/disco/"">" & _
            "<soap address=""" & SecurityElementEscape(address) & """ xmlns:q1=""" & ServiceNamespace & """ binding=""q1:HeadHunterSoap"" xmlns=""http://schemas.xmlsoap.org/disco/soap/"" />" & _
            "</discovery>"
    End Function

    Private Function SecurityElementEscape(ByVal text As String) As String
        Return System.Security.SecurityElement.Escape(text)
    End Function

#End Region

#Region "SOAP"

    ''' <summary>
    ''' Answers one document/literal wrapped call. Every result is an array of strings and of
    ''' arrays of strings.
    ''' </summary>
    Private Function SoapCall(ByVal request As String) As String
        Dim doc As New XmlDocument
        doc.LoadXml(request)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/")
        Dim call_ As XmlElement = CType(doc.SelectSingleNode("/soap:Envelope/soap:Body/*", ns), XmlElement)
        Dim operation As String = call_.LocalName
        Console.WriteLine("  " & operation)
        Dim result As Object()
        SyncLock Store
            Select Case operation
                Case "ListOfAgenciesByProvince"
                    result = ListOfAgencies(Param(call_, "country"), Param(call_, "province"))
                Case "ListOfAgents"
                    result = ListOfAgents(Param(call_, "agency_id"))
                Case "UserInfo"
                    result = UserInfo(Param(call_, "theAction"), Fields(Param(call_, "cryptedInfo"), CharParam(call_, "chDelimiter")))
                Case "EditAgencies"
                    Dim delimiter As Char = CharParam(call_, "chDelimiter")
                    result = EditAgencies(ArrayParam(call_, "addedRows"), ArrayParam(call_, "changedRows"), ArrayParam(call_, "deletedRows"), delimiter)
                Case "SendMessage"
                    result = SendMessage(Fields(Param(call_, "strCryp"), CharParam(call_, "chDelimiter")), ArrayParam(call_, "attachments"), ArrayParam(call_, "SendTo"))
                Case Else
                    result = New Object() {"ERROR: Unknown operation " & operation}
            End Select
        End SyncLock

        Dim answer As New StringBuilder
        answer.Append("<?xml version=""1.0"" encoding=""utf-8""?>")
        answer.Append("<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>")
        answer.Append("<" & operation & "Response xmlns=""" & ServiceNamespace & """><" & operation & "Result>")
        For Each item As Object In result
            AppendItem(answer, item)
        Next
        answer.Append("</" & operation & "Result></" & operation & "Response></soap:Body></soap:Envelope>")
        Return answer.ToString()
    End Function

    Private Sub AppendItem(ByVal answer As StringBuilder, ByVal item As Object)
        If TypeOf item Is Object() Then
            answer.Append("<anyType xsi:type=""ArrayOfAnyType"">")
            For Each inner As Object In CType(item, Object())
                AppendItem(answer, inner)
            Next
            answer.Append("</anyType>")
        Else
            answer.Append("<anyType xsi:type=""xsd:string"">" & SecurityElementEscape(CStr(item)) & "</anyType>")
        End If
    End Sub

    Private Function Param(ByVal call_ As XmlElement, ByVal name As String) As String
        For Each node As XmlNode In call_.ChildNodes
            If node.LocalName = name Then Return node.InnerText
        Next
        Return ""
    End Function

    ''' <summary>
    ''' A Char goes over the wire as its character code.
    ''' </summary>
    Private Function CharParam(ByVal call_ As XmlElement, ByVal name As String) As Char
        Return ChrW(CInt(Param(call_, name)))
    End Function

    ''' <summary>
    ''' The items of an Object() parameter: strings, or byte arrays for base64Binary items.
    ''' </summary>
    Private Function ArrayParam(ByVal call_ As XmlElement, ByVal name As String) As ArrayList
        Dim items As New ArrayList
        For Each node As XmlNode In call_.ChildNodes
            If node.LocalName = name Then
                For Each item As XmlNode In node.ChildNodes
                    Dim type As XmlAttribute = item.Attributes("type", "http://www.w3.org/2001/XMLSchema-instance")
                    If Not type Is Nothing AndAlso type.Value.EndsWith("base64Binary") Then
                        items.Add(Convert.FromBase64String(item.InnerText))
                    Else
                        items.Add(item.InnerText)
                    End If
                Next
            End If
        Next
        Return items
    End Function

    ''' <summary>
    ''' Splits "key=value" lines (the delimiter is the call's own) into a table of fields. A line
    ''' without a known key continues the value before it, as a message body may hold line breaks.
    ''' </summary>
    Private Function Fields(ByVal data As String, ByVal delimiter As Char) As Hashtable
        Dim result As New Hashtable
        Dim lastKey As String = Nothing
        For Each line As String In data.Split(ChrW(10))
            Dim pos As Integer = line.IndexOf(delimiter)
            Dim key As String = ""
            If pos > 0 Then key = line.Substring(0, pos)
            If System.Text.RegularExpressions.Regex.IsMatch(key, "^((new_)?(email|password)|version|from_date|(last)?name|address|city|province|postalcode|subject|message|sendtomyself|title\d+)$") Then
                result(key) = line.Substring(pos + 1)
                lastKey = key
            ElseIf Not lastKey Is Nothing Then
                result(lastKey) = CStr(result(lastKey)) & ChrW(10) & line
            End If
        Next
        Return result
    End Function

#End Region

#Region "Operations"

    Private Function ListOfAgencies(ByVal country As String, ByVal province As String) As Object()
        LastCountry = country
        LastProvince = province
        Dim rows As New ArrayList
        For Each row As DataRow In Store.Tables("Agencies").Rows
            If String.Compare(CStr(row("Country")), country, True) = 0 AndAlso String.Compare(CStr(row("Province")), province, True) = 0 Then
                Dim values(10) As Object
                For i As Integer = 0 To 10
                    values(i) = CStr(row(i))
                Next
                rows.Add(values)
            End If
        Next
        Return rows.ToArray()
    End Function

    Private Function ListOfAgents(ByVal agencyID As String) As Object()
        Dim rows As New ArrayList
        For Each row As DataRow In Store.Tables("Agents").Rows
            If CStr(row("Company_ID")) = agencyID Then rows.Add(row.ItemArray)
        Next
        Return rows.ToArray()
    End Function

    Private Function FindUser(ByVal email As String) As DataRow
        For Each row As DataRow In Store.Tables("Users").Rows
            If String.Compare(CStr(row("Email")), email, True) = 0 Then Return row
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The user with this e-mail and password, or the error message in errorText.
    ''' </summary>
    Private Function Authenticate(ByVal email As String, ByVal password As String, ByRef errorText As String) As DataRow
        Dim user As DataRow = FindUser(email)
        If user Is Nothing Then
            errorText = "ERROR: There is no user registered with the e-mail " & email & "."
        ElseIf CStr(user("Password")) <> password Then
            errorText = "ERROR: The password is wrong."
            user = Nothing
        End If
        Return user
    End Function

    Private Function UserInfo(ByVal action As String, ByVal data As Hashtable) As Object()
        Dim errorText As String = ""
        Dim user As DataRow
        Select Case action
            Case "info"
                user = Authenticate(CStr(data("email")), CStr(data("password")), errorText)
                If user Is Nothing Then Return New Object() {errorText}
                Dim info As Object() = New Object() {user("Email"), user("Password"), user("FirstName"), user("LastName"), user("Address"), user("City"), user("Province"), user("PostalCode")}
                Dim titles As New ArrayList
                For Each row As DataRow In Store.Tables("Titles").Select("Email='" & Replace(CStr(user("Email")), "'", "''") & "'", "Priority")
                    titles.Add(CStr(row("Title")))
                Next
                Dim fromDate As Date = Date.MinValue
                Date.TryParse(CStr(data("from_date")), fromDate)
                Dim sent As New ArrayList
                For Each row As DataRow In Store.Tables("Sent").Rows
                    If String.Compare(CStr(row("Email")), CStr(user("Email")), True) = 0 AndAlso _
                        Date.Parse(CStr(row("SentDate")), Globalization.CultureInfo.InvariantCulture) >= fromDate AndAlso _
                        Not sent.Contains(CStr(row("CompanyID"))) Then sent.Add(CStr(row("CompanyID")))
                Next
                Return New Object() {info, titles.ToArray(), sent.ToArray()}
            Case "registration"
                If Not FindUser(CStr(data("email"))) Is Nothing Then
                    Return New Object() {"ERROR: A user with the e-mail " & CStr(data("email")) & " is already registered."}
                End If
                user = Store.Tables("Users").NewRow()
                user("Email") = data("email")
                user("Password") = data("password")
                Store.Tables("Users").Rows.Add(user)
                SaveProfile(user, data)
                Return New Object() {"Thank you for registering, " & CStr(data("name")) & "."}
            Case "update"
                user = Authenticate(CStr(data("email")), CStr(data("password")), errorText)
                If user Is Nothing Then Return New Object() {errorText}
                Dim other As DataRow = FindUser(CStr(data("new_email")))
                If Not other Is Nothing AndAlso Not other Is user Then
                    Return New Object() {"ERROR: A user with the e-mail " & CStr(data("new_email")) & " is already registered."}
                End If
                For Each row As DataRow In Store.Tables("Sent").Select("Email='" & Replace(CStr(user("Email")), "'", "''") & "'")
                    row("Email") = data("new_email")
                Next
                user("Email") = data("new_email")
                user("Password") = data("new_password")
                SaveProfile(user, data)
                Return New Object() {"Your profile has been updated."}
        End Select
        Return New Object() {"ERROR: Unknown action " & action}
    End Function

    ''' <summary>
    ''' Writes the profile fields and replaces the titles (title1, title2, ... in priority order).
    ''' </summary>
    Private Sub SaveProfile(ByVal user As DataRow, ByVal data As Hashtable)
        user("FirstName") = data("name")
        user("LastName") = data("lastname")
        user("Address") = data("address")
        user("City") = data("city")
        user("Province") = data("province")
        user("PostalCode") = data("postalcode")
        Dim email As String = CStr(user("Email"))
        For Each row As DataRow In Store.Tables("Titles").Select("Email='" & Replace(email, "'", "''") & "'")
            row.Delete()
        Next
        Dim i As Integer = 1
        While data.ContainsKey("title" & i)
            Store.Tables("Titles").Rows.Add(New Object() {email, i.ToString("000"), data("title" & i)})
            i += 1
        End While
        SaveStore()
    End Sub

    Private Function FindAgency(ByVal id As String) As DataRow
        For Each row As DataRow In Store.Tables("Agencies").Rows
            If CStr(row("ID")) = id Then Return row
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Each row is one string of the agency's columns joined by the delimiter, Type as its short
    ''' code. Added agencies get new IDs and the country and province last listed.
    ''' </summary>
    Private Function EditAgencies(ByVal added As ArrayList, ByVal changed As ArrayList, ByVal deleted As ArrayList, ByVal delimiter As Char) As Object()
        Dim agencies As DataTable = Store.Tables("Agencies")
        For Each line As String In added
            Dim nextID As Integer = 1
            For Each row As DataRow In agencies.Rows
                nextID = Math.Max(nextID, CInt(row("ID")) + 1)
            Next
            Dim agency As DataRow = agencies.NewRow()
            agency("Country") = LastCountry
            agency("Province") = LastProvince
            FillAgency(agency, line.Split(delimiter))
            agency("ID") = nextID.ToString()
            agencies.Rows.Add(agency)
        Next
        For Each line As String In changed
            Dim values() As String = line.Split(delimiter)
            Dim agency As DataRow = FindAgency(values(0))
            If Not agency Is Nothing Then FillAgency(agency, values)
        Next
        For Each line As String In deleted
            Dim id As String = line.Split(delimiter)(0)
            Dim agency As DataRow = FindAgency(id)
            If Not agency Is Nothing Then agency.Delete()
            For Each agent As DataRow In Store.Tables("Agents").Select("Company_ID='" & Replace(id, "'", "''") & "'")
                agent.Delete()
            Next
        Next
        SaveStore()
        Return New Object() {"Agency list updated: " & added.Count & " added, " & changed.Count & " changed, " & deleted.Count & " deleted."}
    End Function

    Private Sub FillAgency(ByVal agency As DataRow, ByVal values() As String)
        For i As Integer = 1 To Math.Min(values.Length, 11) - 1
            agency(i) = values(i)
        Next
        For Each type As DataRow In Store.Tables("Types").Rows
            If CStr(type("short")) = values(2) Then agency("Type") = type("long")
        Next
    End Sub

    ''' <summary>
    ''' Records one sent message per agency and writes each message, with the names of its
    ''' attachments (which come as name, bytes pairs), into the outbox folder.
    ''' </summary>
    Private Function SendMessage(ByVal data As Hashtable, ByVal attachments As ArrayList, ByVal sendTo As ArrayList) As Object()
        Dim errorText As String = ""
        Dim user As DataRow = Authenticate(CStr(data("email")), CStr(data("password")), errorText)
        If user Is Nothing Then Return New Object() {errorText}
        Dim names As New ArrayList
        For i As Integer = 0 To attachments.Count - 1 Step 2
            names.Add(attachments(i))
        Next
        Dim sender As String = CStr(user("FirstName")) & " " & CStr(user("LastName")) & " <" & CStr(user("Email")) & ">"
        Dim count As Integer = 0
        For Each id As String In sendTo
            Dim agency As DataRow = FindAgency(id)
            If agency Is Nothing Then Continue For
            Store.Tables("Sent").Rows.Add(New Object() {user("Email"), id, Now.ToString("s")})
            WriteMessage(CStr(agency("CompanyName")) & " <" & CStr(agency("Email")) & ">", sender, data, names)
            count += 1
        Next
        If CStr(data("sendtomyself")) = "true" Then WriteMessage(sender, sender, data, names)
        SaveStore()
        Return New Object() {"Your message has been sent to " & count & " agencies."}
    End Function

    Private Sub WriteMessage(ByVal recipient As String, ByVal sender As String, ByVal data As Hashtable, ByVal names As ArrayList)
        Dim text As New StringBuilder
        text.AppendLine("From: " & sender)
        text.AppendLine("To: " & recipient)
        text.AppendLine("Subject: " & CStr(data("subject")))
        text.AppendLine("Attachments: " & String.Join(", ", CType(names.ToArray(GetType(String)), String())))
        text.AppendLine()
        text.AppendLine(CStr(data("message")))
        Dim name As String = Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".txt"
        File.WriteAllText(Path.Combine(Path.Combine(DataFolder, "outbox"), name), text.ToString())
    End Sub

#End Region

End Module
