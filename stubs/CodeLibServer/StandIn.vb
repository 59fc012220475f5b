' Stand-in for the code-library web service that CodeLibServices calls. It answers the
' SOAP 1.1 document/literal requests on an HttpListener, and reads DataSet XML files in
' data/ in place of the service's Access databases.
Public Module StandIn
    
    Public Const ServiceNamespace As String = "http://tempuri.org/CodeLib.Web/CodeLibServices"
    
    Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"
    
    Private ReadOnly DataFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    
    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        Start(port)
        Console.WriteLine("CodeLib stand-in listening on http://localhost:{0}/", port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
    
    ''' <summary>
    ''' Listens on localhost at the port and answers each request on a pool thread.
    ''' </summary>
    Public Sub Start(ByVal port As Integer)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Dim loopThread As New Thread(
            Sub()
                While listener.IsListening
                    Dim context As HttpListenerContext = listener.GetContext()
                    ThreadPool.QueueUserWorkItem(Sub() Answer(context))
                End While
            End Sub)
        loopThread.IsBackground = True
        loopThread.Start()
    End Sub
    
    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim response As HttpListenerResponse = context.Response
        response.ContentType = "text/xml; charset=utf-8"
        Dim body As New MemoryStream()
        Using writer As XmlWriter = XmlWriter.Create(body, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            writer.WriteStartElement("soap", "Envelope", SoapNamespace)
            writer.WriteStartElement("soap", "Body", SoapNamespace)
            Try
                Dim request As New XmlDocument()
                request.Load(context.Request.InputStream)
                Dim names As New XmlNamespaceManager(request.NameTable)
                names.AddNamespace("soap", SoapNamespace)
                names.AddNamespace("c", ServiceNamespace)
                Dim operation As XmlElement = CType(request.SelectSingleNode("/soap:Envelope/soap:Body/c:*", names), XmlElement)
                Dim header As XmlNode = request.SelectSingleNode("/soap:Envelope/soap:Header/c:CredentialSoapHeader", names)
                Dim result As DataSet = Run(operation, header)
                writer.WriteStartElement(operation.LocalName & "Response", ServiceNamespace)
                If result IsNot Nothing Then
                    writer.WriteStartElement(operation.LocalName & "Result", ServiceNamespace)
                    result.WriteXmlSchema(writer)
                    result.WriteXml(writer, XmlWriteMode.DiffGram)
                End If
            Catch ex As Exception
                response.StatusCode = 500
                writer.WriteStartElement("soap", "Fault", SoapNamespace)
                writer.WriteElementString("faultcode", "soap:Server")
                writer.WriteElementString("faultstring", ex.Message)
                ' A fault without detail would reach the client as a SoapHeaderException.
                writer.WriteElementString("detail", "")
            End Try
            writer.WriteEndDocument()
        End Using
        response.ContentLength64 = body.Length
        body.WriteTo(response.OutputStream)
        response.Close()
    End Sub
    
    ''' <summary>
    ''' Checks the credentials of the header against Users, then runs the operation.
    ''' </summary>
    Private Function Run(ByVal operation As XmlElement, ByVal header As XmlNode) As DataSet
        Dim users As DataSet = Load("Users.xml")
        Dim userName As String = If(header Is Nothing, Nothing, header("UserName", ServiceNamespace)?.InnerText)
        Dim password As String = If(header Is Nothing, Nothing, header("Password", ServiceNamespace)?.InnerText)
        If Filter(users.Tables("Users"), Function(row) CStr(row("UserName")) = userName AndAlso CStr(row("Password")) = password).Tables(0).Rows.Count = 0 Then
            Throw New UnauthorizedAccessException("Unknown user name or wrong password.")
        End If
        Dim name As String = operation.LocalName
        Dim arg As Func(Of String, String) = Function(parameter) operation(parameter, ServiceNamespace)?.InnerText
        Select Case name
            Case "Authenticate"
                Return Nothing
            Case "GetDBs"
                Return Filter(users.Tables("DBs"), Function(row) CStr(row("User")) = arg("User"))
            Case "GetItems"
                Dim since As DateTime = DateTime.Today.AddDays(-CInt(arg("lastDays")))
                Return Filter(Database(arg("strMDB")).Tables("Items"), Function(row) DateTime.Parse(CStr(row("Changed")), CultureInfo.InvariantCulture) >= since)
            Case "GetItemsID"
                Return Filter(Database(arg("strMDB")).Tables("Items"), Function(row) CStr(row("ID")) = arg("ID"))
            Case "GetFilesID", "GetPicsID", "GetWebID", "GetURLID"
                ' GetFilesID reads table Files, GetURLID table URL.
                Dim table As String = name.Substring(3, name.Length - 5)
                Return Filter(Database(arg("strMDB")).Tables(table), Function(row) CStr(row("ItemID")) = arg("ID"))
        End Select
        Throw New InvalidOperationException("Unknown operation " & name & ".")
    End Function
    
    ''' <summary>
    ''' A database name such as Sample.mdb is read from Sample.xml in the data folder.
    ''' </summary>
    Private Function Database(ByVal strMDB As String) As DataSet
        Dim file As String = Path.ChangeExtension(Path.GetFileName(strMDB), ".xml")
        If Not IO.File.Exists(Path.Combine(DataFolder, file)) Then
            Throw New FileNotFoundException("No database " & strMDB & ".")
        End If
        Return Load(file)
    End Function
    
    Private Function Load(ByVal file As String) As DataSet
        Dim data As New DataSet()
        data.ReadXml(Path.Combine(DataFolder, file))
        Return data
    End Function
    
    ''' <summary>
    ''' A data set that holds the rows of the table that keep accepts.
    ''' </summary>
    Private Function Filter(ByVal table As DataTable, ByVal keep As Func(Of DataRow, Boolean)) As DataSet
        Dim result As New DataSet(table.DataSet.DataSetName)
        result.Tables.Add(table.Clone())
        For Each row As DataRow In table.Rows
            If keep(row) Then result.Tables(0).ImportRow(row)
        Next
        result.AcceptChanges()
        Return result
    End Function
End Module
