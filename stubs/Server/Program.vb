' Stand-in for the Calletix and PriteTro web services, which can't be had here: one small SOAP 1.1
' server on this machine only (http://127.0.0.1:PORT/), answering the operations the program calls.
' Run: mono StandInServer.exe [port, default 8731] [data folder, default the folder of this exe]
Imports System.IO
Imports System.Net

Module Program

    Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>
    ''' The folder of VersionInfo.xml and Accounts.txt, where each customer's songs are written.
    ''' </summary>
    Friend DataFolder As String

    Function Main(args As String()) As Integer
        Dim Port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        DataFolder = Path.GetFullPath(If(args.Length > 1, args(1), AppDomain.CurrentDomain.BaseDirectory))
        Accounts.Load()

        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Console.WriteLine("Stand-in server listening on http://127.0.0.1:" & Port & "/ (data in " & DataFolder & ")")
        Do
            Dim Context = Listener.GetContext()
            Try
                Answer(Context)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Reads the SOAPAction header ("namespace/Operation") and the operation's element in the body,
    ''' runs the operation and answers &lt;OperationResponse&gt;&lt;OperationResult&gt; in the same namespace,
    ''' or a SOAP fault.
    ''' </summary>
    Sub Answer(Context As HttpListenerContext)
        Dim Action = If(Context.Request.Headers("SOAPAction"), "").Trim(""""c)
        Dim Body As XElement = Nothing
        Dim Reply As XElement
        Context.Response.ContentType = "text/xml; charset=utf-8"
        Try
            If Context.Request.HttpMethod <> "POST" OrElse Action = "" Then
                Throw New ApplicationException("Stand-in web service: send a SOAP 1.1 POST with a SOAPAction header.")
            End If
            Body = XDocument.Load(Context.Request.InputStream).Root.Element(XName.Get("Body", SoapNs)).Elements().First()
            Dim Op = Action.Substring(Action.LastIndexOf("/"c) + 1)
            Dim Result As Object
            Select Case Body.Name.NamespaceName
                Case Calletix.Ns : Result = Calletix.Run(Op, Body)
                Case PriteTro.Ns : Result = PriteTro.Run(Op, Body)
                Case Else : Throw New ApplicationException("Unknown service " & Body.Name.NamespaceName)
            End Select
            Reply = New XElement(XName.Get(Op & "Response", Body.Name.NamespaceName))
            If Result IsNot Nothing Then Reply.Add(New XElement(XName.Get(Op & "Result", Body.Name.NamespaceName), ToXml(Result, Body.Name.Namespace)))
            Console.WriteLine(Action)
        Catch ex As Exception
            Context.Response.StatusCode = 500
            Reply = New XElement(XName.Get("Fault", SoapNs),
                                 New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            Console.WriteLine(Action & ": fault: " & ex.Message)
        End Try

        Dim Envelope = New XElement(XName.Get("Envelope", SoapNs), New XAttribute(XNamespace.Xmlns + "soap", SoapNs),
                                    New XElement(XName.Get("Body", SoapNs), Reply))
        Dim Bytes = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & Envelope.ToString(SaveOptions.DisableFormatting))
        Context.Response.ContentLength64 = Bytes.Length
        Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Context.Response.Close()
    End Sub

    ''' <summary>
    ''' A result as XML text: True/False as true/false, a Date as xsd:dateTime, an element list as
    ''' itself moved into the service's namespace.
    ''' </summary>
    Function ToXml(Value As Object, Ns As XNamespace) As Object
        If TypeOf Value Is Boolean Then Return If(CBool(Value), "true", "false")
        If TypeOf Value Is Date Then Return CDate(Value).ToString("yyyy-MM-ddTHH:mm:ss")
        If TypeOf Value Is IEnumerable(Of XElement) Then
            Return CType(Value, IEnumerable(Of XElement)).Select(Function(x) New XElement(Ns + x.Name.LocalName, x.Value))
        End If
        Return Value.ToString()
    End Function

    ''' <summary>
    ''' The text of a parameter element of the operation, or "" when it was left out.
    ''' </summary>
    Function Param(Body As XElement, Name As String) As String
        Dim E = Body.Elements().FirstOrDefault(Function(x) x.Name.LocalName = Name)
        Return If(E Is Nothing, "", E.Value)
    End Function

End Module
