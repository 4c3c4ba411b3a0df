' Stand-in for the licence web service of the program's maker: the SOAP 1.1 service (document/
' literal wrapped, namespace http://www.Calletix.com/webservices) that src/com/calletix/WebServices.vb
' calls. Run as `mono LicenceServer.exe PORT VERSION`; it answers on http://127.0.0.1:PORT/ and always
' refuses: ActivateLicenseV3, ActivateLicenseConfirmV3 and DeActivateLicenseV3 answer Succeeded False,
' KeyCheckV3 never confirms (it answers 0), ConnectionTestV3 succeeds and VersionCheck answers VERSION.
' Any other request gets a SOAP fault.
Module LicenceServer

    ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly Ns As XNamespace = "http://www.Calletix.com/webservices"

    Sub Main(ByVal args() As String)
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        Listener.Start()
        Console.WriteLine("Licence stand-in listening on http://127.0.0.1:" & args(0) & "/")
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Body As XElement
            Try
                Dim Operation As XElement = XDocument.Load(Context.Request.InputStream).Root.Element(Soap.GetName("Body")).Elements().First()
                Dim Name As String = Operation.Name.LocalName
                Body = New XElement(Ns.GetName(Name & "Response"), New XElement(Ns.GetName(Name & "Result"), Answer(Operation, args(1))))
                Context.Response.StatusCode = 200
            Catch ex As Exception
                Body = New XElement(Soap.GetName("Fault"), New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
                Context.Response.StatusCode = 500
            End Try
            Dim Envelope As New XElement(Soap.GetName("Envelope"), New XAttribute(XNamespace.Xmlns.GetName("soap"), Soap), New XElement(Soap.GetName("Body"), Body))
            Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes(Envelope.ToString(SaveOptions.DisableFormatting))
            Context.Response.ContentType = "text/xml; charset=utf-8"
            Context.Response.ContentLength64 = Bytes.Length
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' The content of the operation's Result element, from the request's own values.
    ''' </summary>
    Function Answer(ByVal Operation As XElement, ByVal Version As String) As Object
        Dim Name As String = Operation.Name.LocalName
        Dim KeyName As String = CStr(Operation.Descendants(Ns.GetName("KeyName")).FirstOrDefault())
        Dim ComputerName As String = CStr(Operation.Descendants(Ns.GetName("ComputerName")).FirstOrDefault())
        Select Case Name
            Case "VersionCheck"
                Return New XElement(Ns.GetName("Version"), Version)
            Case "KeyCheckV3"
                Return 0
            Case "ConnectionTestV3"
                Return ReturnMessage(True, "Connected to the licence stand-in.")
            Case "ActivateLicenseV3", "ActivateLicenseConfirmV3", "DeActivateLicenseV3"
                Return ReturnMessage(False, Name & " refused for " & KeyName & " on " & ComputerName & ": the licence stand-in holds no licences.")
        End Select
        Throw New Exception("The licence stand-in does not answer " & Operation.Name.ToString)
    End Function

    Function ReturnMessage(ByVal Succeeded As Boolean, ByVal Message As String) As XElement()
        Return {New XElement(Ns.GetName("Succeeded"), Succeeded), New XElement(Ns.GetName("Message"), Message), New XElement(Ns.GetName("ExpDateBin"), 0)}
    End Function

End Module
