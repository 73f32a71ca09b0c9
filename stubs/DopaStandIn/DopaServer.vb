Imports System.Net
Imports System.Xml

''' <summary>
''' Stand-in for the DOPA web services (AuthenRenlanexService, POPService, HOUSEService and
''' GovermentService): a small SOAP 1.1 server on 127.0.0.1 that answers from a data file.
''' The data file holds &lt;card cid="" pid="" key=""/&gt; entries for RegisterService, and one entry a
''' lookup, named by the operation, keyed by the request's values joined by "/", whose content is the
''' result's elements: &lt;GetHouseByHID key="10010001234"&gt;&lt;Hid&gt;...&lt;/GetHouseByHID&gt;.
''' RegisterService gives a known card a fresh random and a session cookie; AuthenConfirm signs the
''' session in when the envelope is "key_id:cryptogram" with the cryptogram that the card-reader
''' stand-in computes from that random and the card's key. Lookups need a signed-in session.
''' </summary>
Public Module DopaServer

    Private Const SessionCookie As String = "DOPA_SESSION"

    Private Class Session
        Public Random As String
        Public Key As String
        Public SignedIn As Boolean
    End Class

    Private ReadOnly sessions As New Dictionary(Of String, Session)
    Private data As XmlDocument

    Public Sub Main(ByVal args() As String)
        Start(args(0), CInt(args(1)))
        Console.WriteLine("DOPA stand-in on http://127.0.0.1:" & args(1) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function Start(ByVal dataFile As String, ByVal port As Integer) As HttpListener
        Dim listener As New HttpListener
        data = New XmlDocument
        data.Load(dataFile)
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub() Serve(listener)) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As HttpListenerException
                Exit Do
            Catch ex As ObjectDisposedException
                Exit Do
            End Try
            Dim request As New XmlDocument
            request.Load(context.Request.InputStream)
            Dim body = request.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0)
            Dim operation = CType(body.FirstChild, XmlElement)
            Dim values = operation.ChildNodes.OfType(Of XmlElement).Select(Function(e) e.InnerText).ToArray()
            Dim result = Answer(operation.LocalName, values, context)
            Dim reply = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" &
                "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                "<" & operation.LocalName & "Response xmlns=""http://tempuri.org/""><" & operation.LocalName & "Result>" &
                result & "</" & operation.LocalName & "Result></" & operation.LocalName & "Response></soap:Body></soap:Envelope>")
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(reply, 0, reply.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Answer(ByVal operation As String, ByVal values() As String, ByVal context As HttpListenerContext) As String
        Dim cookie = context.Request.Cookies(SessionCookie)
        Dim session As Session = Nothing
        If cookie IsNot Nothing Then sessions.TryGetValue(cookie.Value, session)

        Select Case operation
            Case "RegisterService"
                Dim card = data.SelectNodes("//card").OfType(Of XmlElement).FirstOrDefault(
                    Function(c) c.GetAttribute("cid") = values(0).Trim() AndAlso c.GetAttribute("pid") = values(1).Trim())
                If card Is Nothing Then Return Failure(operation, "Card not registered")
                Dim id = Guid.NewGuid().ToString("N")
                session = New Session With {.Random = Guid.NewGuid().ToString("N").Substring(0, 16).ToUpper(), .Key = card.GetAttribute("key")}
                sessions(id) = session
                context.Response.SetCookie(New Cookie(SessionCookie, id, "/"))
                Return "<IsError>false</IsError><FoundAccount>true</FoundAccount><Random>" & session.Random & "</Random>"
            Case "AuthenConfirm"
                If session Is Nothing Then Return Failure(operation, "No random was requested")
                If values(0).Trim() <> "1:" & Cryptogram(session.Key, session.Random) Then Return Failure(operation, "Envelope does not match")
                session.SignedIn = True
                Return "<IsError>false</IsError>"
        End Select

        If session Is Nothing OrElse Not session.SignedIn Then Return Failure(operation, "Not signed in")
        Dim key = String.Join("/", values.Select(Function(v) v.Trim()))
        Dim entry = data.SelectNodes("//" & operation).OfType(Of XmlElement).FirstOrDefault(Function(e) e.GetAttribute("key") = key)
        If entry Is Nothing Then Return Failure(operation, "No data for " & key)
        Return entry.InnerXml
    End Function

    ''' <summary>The error answer in the element names of the operation's result type.</summary>
    Private Function Failure(ByVal operation As String, ByVal message As String) As String
        Select Case operation
            Case "ListEmployeeData"
                Return "<active /><deactive /><isError>true</isError><isErrorDescription>" & message & "</isErrorDescription>"
            Case "DetailEmployeeData"
                Return "<isError>true</isError><isErrorDescription>" & message & "</isErrorDescription>"
            Case "GetPopInHouse"
                Return "<IsError>true</IsError><ErrorMessage>" & message & "</ErrorMessage><ListPopInHouse />"
            Case Else
                Return "<IsError>true</IsError><ErrorMessage>" & message & "</ErrorMessage>"
        End Select
    End Function

    ''' <summary>FNV-1a (32 bit) of key "|" random in hex, as the card computes it.</summary>
    Public Function Cryptogram(ByVal key As String, ByVal random As String) As String
        Dim h As ULong = 2166136261UL
        For Each b In Text.Encoding.UTF8.GetBytes(key & "|" & random)
            h = ((h Xor b) * 16777619UL) And &HFFFFFFFFUL
        Next
        Return h.ToString("X8")
    End Function

End Module
