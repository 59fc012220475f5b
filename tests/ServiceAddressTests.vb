''' <summary>
''' Checks three things about a new client. It starts at the local URL from its settings with
''' default credentials on. Moving it to another host turns default credentials off unless they were
''' set explicitly. A malformed URL is rejected with UriFormatException.
''' </summary>
Public Class ServiceAddressTests
    
    Private Const RemoteUrl As String = "http://codelib.example/CodeLib.Web/CodeLibServices.asmx"
    
    <Fact>
    Public Sub UrlFromSettingDrivesDefaultCredentials()
        Dim client As New CodeLibServices()
        Assert.Equal("http://localhost:8080/CodeLib.Web/CodeLibServices.asmx", client.Url)
        Assert.True(client.UseDefaultCredentials)
        client.Url = RemoteUrl
        Assert.False(client.UseDefaultCredentials)
        
        Dim pinned As New CodeLibServices()
        pinned.UseDefaultCredentials = True
        pinned.Url = RemoteUrl
        Assert.True(pinned.UseDefaultCredentials)
        
        Dim fresh As New CodeLibServices()
        Assert.Throws(Of UriFormatException)(Sub() fresh.Url = "no url")
    End Sub
End Class
