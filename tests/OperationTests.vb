Public Class OperationTests
    
    <Fact>
    Public Sub AuthenticateAcceptsKnownCredentialsOnly()
        Client().Authenticate()
        Assert.Throws(Of SoapException)(Sub() Client("wrong").Authenticate())
        Dim anonymous As CodeLibServices = Client()
        anonymous.CredentialSoapHeaderValue = Nothing
        Assert.Throws(Of SoapException)(Sub() anonymous.Authenticate())
    End Sub
    
    <Fact>
    Public Sub GetDBsListsThatUsersDatabasesOnly()
        Assert.Equal({"Sample.mdb"}, Column(Client().GetDBs("anna"), "MDB"))
    End Sub
    
    <Fact>
    Public Sub GetItemsKeepsItemsChangedWithinLastDays()
        ' Counts the days back to a fixed day, so the expected result is item 1 only.
        Dim lastDays As Integer = (DateTime.Today - New DateTime(2026, 11, 1)).Days
        Assert.Equal({"1"}, Column(Client().GetItems("Sample.mdb", lastDays), "ID"))
    End Sub
    
    <Fact>
    Public Sub GetItemsIDReturnsThatItem()
        Assert.Equal({"Send a mail"}, Column(Client().GetItemsID("Sample.mdb", 2), "Name"))
    End Sub
    
    <Fact>
    Public Sub ItemDetailsHoldThatItemsRowsOnly()
        Dim details As CodeLibServices = Client()
        Assert.Equal({"SendMail.vb"}, Column(details.GetFilesID("Sample.mdb", 2), "FileName"))
        Assert.Equal({"SendMail.png"}, Column(details.GetPicsID("Sample.mdb", 2), "PicName"))
        Assert.Equal({"Sending mail"}, Column(details.GetWebID("Sample.mdb", 2), "Title"))
        Assert.Equal({"http://example.org/send-mail"}, Column(details.GetURLID("Sample.mdb", 2), "Link"))
    End Sub
    
    <Fact>
    Public Sub UnknownDatabaseIsRefused()
        Assert.Throws(Of SoapException)(Sub() Client().GetItems("Missing.mdb", 7))
    End Sub
End Class
