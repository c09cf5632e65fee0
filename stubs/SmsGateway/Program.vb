' Stand-in for the SMS gateway that SOAPSend calls, which cannot be reached from here. It listens
' on 127.0.0.1 alone; the program reaches it as its HTTP proxy (http_proxy), with SOAPSend's Url
' unchanged: each call's CONNECT opens a tunnel, in which the stand-in speaks TLS with the
' certificate CERTIFICATE (a PKCS#12 file with no password, made by certificate.sh). A request
' that is not a tunnel is refused. It serves sendMessage and nothing else: a message is appended
' to the outbox file (number, from, note and text, tab-separated) and answered with its running
' number, or answered -1 when the password is not the pin, the number is not 10 to 15 digits or
' the text is empty.
' Usage: mono SmsGateway.exe PORT PIN OUTBOX CERTIFICATE
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.RegularExpressions
Imports System.Xml

Module Program
    Sub Main(ByVal args() As String)
        Dim pin As String = args(1), outbox As String = args(2), certificate As New X509Certificate2(args(3), "")
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        Dim sent As Integer = 0
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), tunnel As NetworkStream = client.GetStream()
                If Not ReadHead(tunnel).StartsWith("CONNECT ") Then
                    Write(tunnel, "HTTP/1.1 403 Forbidden" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    Continue Do
                End If
                Write(tunnel, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                Dim stream As New SslStream(tunnel)
                stream.AuthenticateAsServer(certificate)
                Dim request As New XmlDocument
                request.LoadXml(ReadBody(stream))
                Dim field = Function(name As String) request.GetElementsByTagName(name)(0).InnerText
                If request.GetElementsByTagName("sendMessage", "urn:SOAPSend").Count = 0 Then
                    Write(stream, "HTTP/1.1 404 Not Found" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    Continue Do
                End If
                Dim result As Integer = -1
                If field("password") = pin AndAlso Regex.IsMatch(field("toNumber"), "^[0-9]{10,15}$") AndAlso field("smsText") <> "" Then
                    sent += 1
                    File.AppendAllText(outbox, String.Join(vbTab, field("toNumber"), field("from"), field("note"), field("smsText")) & vbLf)
                    result = sent
                End If
                Dim answer As String = "<?xml version=""1.0"" encoding=""UTF-8""?><SOAP-ENV:Envelope xmlns:SOAP-ENV=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance""><SOAP-ENV:Body><ns1:sendMessageResponse xmlns:ns1=""urn:SOAPSend""><return xsi:type=""xsd:int"">" & result & "</return></ns1:sendMessageResponse></SOAP-ENV:Body></SOAP-ENV:Envelope>"
                Write(stream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf & "Content-Length: " & Encoding.UTF8.GetByteCount(answer) & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & answer)
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Reads one request's headers.
    ''' </summary>
    Private Function ReadHead(ByVal stream As Stream) As String
        Dim head As New StringBuilder
        Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
            head.Append(ChrW(stream.ReadByte()))
        Loop
        Return head.ToString()
    End Function

    ''' <summary>
    ''' Reads one request's headers, answers an Expect: 100-continue, and returns its body.
    ''' </summary>
    Private Function ReadBody(ByVal stream As Stream) As String
        Dim head As String = ReadHead(stream)
        If head.ToLowerInvariant().Contains("expect: 100-continue") Then Write(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
        Dim body(CInt(Regex.Match(head, "Content-Length: *([0-9]+)", RegexOptions.IgnoreCase).Groups(1).Value) - 1) As Byte
        Dim count As Integer = 0
        Do While count < body.Length
            count += stream.Read(body, count, body.Length - count)
        Loop
        Return Encoding.UTF8.GetString(body)
    End Function

    Private Sub Write(ByVal stream As Stream, ByVal text As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
