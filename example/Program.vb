' Example: signs in to the code-library service through CodeLibServices and prints a user's
' databases, the items of the first one changed within a number of days, and the details of
' the first item. Arguments: user name, password, number of days.
Module Program
    
    Sub Main(ByVal args() As String)
        If args.Length < 3 Then
            Console.WriteLine("Usage: CodeLibExample.exe USER PASSWORD DAYS")
            Return
        End If
        Dim service As New CodeLibServices()
        service.CredentialSoapHeaderValue = New CredentialSoapHeader() With {.UserName = args(0), .Password = args(1)}
        Try
            service.Authenticate()
            Dim dbs As DataSet = service.GetDBs(args(0))
            Show("Databases of " & args(0), dbs)
            Dim mdb As String = CStr(dbs.Tables(0).Rows(0)("MDB"))
            Dim items As DataSet = service.GetItems(mdb, CInt(args(2)))
            Show("Items of " & mdb & " changed within " & args(2) & " days", items)
            If items.Tables(0).Rows.Count = 0 Then Return
            Dim id As Integer = CInt(items.Tables(0).Rows(0)("ID"))
            Show("Item " & id, service.GetItemsID(mdb, id))
            Show("Files", service.GetFilesID(mdb, id))
            Show("Pictures", service.GetPicsID(mdb, id))
            Show("Web entries", service.GetWebID(mdb, id))
            Show("Links", service.GetURLID(mdb, id))
        Catch ex As SoapException
            Console.WriteLine("The service refused: " & ex.Message)
            Environment.ExitCode = 1
        End Try
    End Sub
    
    Private Sub Show(ByVal title As String, ByVal data As DataSet)
        Console.WriteLine(title & ":")
        For Each row As DataRow In data.Tables(0).Rows
            Console.WriteLine("  " & String.Join(", ", row.ItemArray))
        Next
    End Sub
End Module
