''' <summary>
''' Starts the stand-in once, on a free local port, and makes clients that call it.
''' </summary>
Friend Module Service
    
    Friend ReadOnly Url As String = Start()
    
    Private Function Start() As String
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        CodeLibServer.StandIn.Start(port)
        Return "http://localhost:" & port & "/CodeLib.Web/CodeLibServices.asmx"
    End Function
    
    Friend Function Client(Optional ByVal password As String = "anna-pw") As CodeLibServices
        Dim result As New CodeLibServices()
        result.Url = Url
        ' Tests pass "wrong" as the password to get a refusal.
        result.CredentialSoapHeaderValue = New CredentialSoapHeader() With {.UserName = "anna", .Password = password}
        Return result
    End Function
    
    Friend Function Column(ByVal data As DataSet, ByVal name As String) As String()
        Return data.Tables(0).Rows.Cast(Of DataRow)().Select(Function(row) CStr(row(name))).ToArray()
    End Function
End Module
