Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' SOAP client for the CodeLibServices binding. Each operation has a blocking method that calls
''' Invoke and casts the first result. It also has two Async overloads that call InvokeAsync with a
''' callback, and that callback wraps the InvokeCompletedEventArgs in the operation's own args and
''' raises the matching event. All eight operations carry the CredentialSoapHeaderValue header. The
''' overloaded Url and UseDefaultCredentials properties let default credentials follow a localhost
''' address until a caller sets them through this class.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="CodeLibServicesSoap", [Namespace]:="http://tempuri.org/CodeLib.Web/CodeLibServices")>  _
Public Class CodeLibServices
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Holds the header sent with every call. It stays Nothing until a caller assigns it.
    ''' </summary>
    Private credentialSoapHeaderValueField As CredentialSoapHeader
    
    ''' <summary>
    ''' Each operation has one completion callback, created lazily by its Async method.
    ''' </summary>
    Private GetItemsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDBsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetItemsIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetFilesIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPicsIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetWebIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetURLIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AuthenticateOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' False means no caller has yet assigned UseDefaultCredentials through this class, so the Url
    ''' setter may still switch default credentials off. True means Url changes leave them alone.
    ''' The constructor sets it in both branches, and the UseDefaultCredentials setter sets it to
    ''' True.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' The service address comes from application settings and passes through the overloaded
    ''' Url setter below.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The address is read from the application settings each time a client is built, so a
        ' changed setting redirects new instances only. Assigning through Me.Url rather than
        ' MyBase.Url runs the overloaded setter's credential check on this first address too.
        Me.Url = Global.CodeLib2.CodeLibWS.My.MySettings.Default.CodeLib2_WebReference_CodeLibServices
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Assigning through the overloaded property marks the choice as explicit, so the
            ' next line must run after it to clear that flag. Without it, a later move to a
            ' remote URL would keep sending default credentials.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' A non-local starting URL keeps the base default and marks it as explicit, so
            ' later Url changes never touch the credentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' The SoapHeader attribute on each operation names this property, and the object it holds when
    ''' a call starts is serialized into that request. One object serves every call from this
    ''' client, so changing its UserName or Password between calls changes what later requests send.
    ''' </summary>
    Public Property CredentialSoapHeaderValue() As CredentialSoapHeader
        Get
            Return Me.credentialSoapHeaderValueField
        End Get
        Set
            Me.credentialSoapHeaderValueField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This uses Overloads and not Overrides, so it hides the base property only when the object is
    ''' reached through a CodeLibServices reference. Code that holds the client as
    ''' SoapHttpClientProtocol sets the base Url directly and skips the credential handling below.
    ''' </summary>
    Public Overloads Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' The old URL is read from MyBase before the assignment below, because checking
            ' afterwards would compare the new URL with itself. Default credentials are
            ' dropped only when leaving a localhost URL for a non-local one and no caller ever
            ' set them. For example, moving from localhost:8080 to a remote host turns them
            ' off, but not if UseDefaultCredentials was assigned first.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' MyBase is used here so the explicit flag stays unset. Going back to a
                ' localhost URL later does not turn the credentials on again.
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like Url, this hides the base property only through a CodeLibServices reference. An
    ''' assignment made through a base-typed reference changes the credentials but leaves
    ''' useDefaultCredentialsSetExplicitly as it was, so the Url setter can still override it.
    ''' </summary>
    Public Overloads Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Any assignment, even of the current value, pins the setting, and the Url setter
            ' leaves it alone from then on.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Raised by OnGetItemsOperationCompleted. The callback goes through the asynchronous operation
    ''' that InvokeAsync creates, so it is posted to the synchronization context current when
    ''' GetItemsAsync was called, such as a UI thread.
    ''' </summary>
    Public Event GetItemsCompleted As GetItemsCompletedEventHandler
    
    Public Event GetDBsCompleted As GetDBsCompletedEventHandler
    
    Public Event GetItemsIDCompleted As GetItemsIDCompletedEventHandler
    
    Public Event GetFilesIDCompleted As GetFilesIDCompletedEventHandler
    
    Public Event GetPicsIDCompleted As GetPicsIDCompletedEventHandler
    
    Public Event GetWebIDCompleted As GetWebIDCompletedEventHandler
    
    Public Event GetURLIDCompleted As GetURLIDCompletedEventHandler
    
    Public Event AuthenticateCompleted As AuthenticateCompletedEventHandler
    
    ''' <summary>
    ''' The header attribute names the property CredentialSoapHeaderValue by string, and the
    ''' value is read from that property when the request is sent. Renaming the property breaks
    ''' every call, so assign it before calling.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetItems", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetItems(ByVal strMDB As String, ByVal lastDays As Integer) As System.Data.DataSet
        ' Invoke finds the operation by this name string, and the array must list the
        ' arguments in the order of the parameters. A SOAP fault from the service surfaces
        ' here as an exception.
        Dim results() As Object = Me.Invoke("GetItems", New Object() {strMDB, lastDays})
        ' The cast passes Nothing through if the response holds no data set.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Overlapping calls started through this overload all carry Nothing as their state. Their
    ''' completion handlers cannot tell them apart, and none of them can be singled out for
    ''' CancelAsync.
    ''' </summary>
    Public Overloads Sub GetItemsAsync(ByVal strMDB As String, ByVal lastDays As Integer)
        Me.GetItemsAsync(strMDB, lastDays, Nothing)
    End Sub
    
    Public Overloads Sub GetItemsAsync(ByVal strMDB As String, ByVal lastDays As Integer, ByVal userState As Object)
        ' The callback delegate is created on first use and reused for all later GetItems
        ' calls.
        If (Me.GetItemsOperationCompleted Is Nothing) Then
            Me.GetItemsOperationCompleted = AddressOf Me.OnGetItemsOperationCompleted
        End If
        ' The userState object lets the completion handler tell overlapping calls apart, and
        ' it is the key that CancelAsync takes to cancel this call.
        Me.InvokeAsync("GetItems", New Object() {strMDB, lastDays}, Me.GetItemsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' This is the SendOrPostCallback that InvokeAsync calls when the request ends. It casts arg to
    ''' InvokeCompletedEventArgs and copies Results, Error, Cancelled and UserState into the typed
    ''' args unchanged.
    ''' </summary>
    Private Sub OnGetItemsOperationCompleted(ByVal arg As Object)
        ' This is the hidden backing field of the event. With no handler subscribed, the
        ' result is silently dropped, including any error.
        If (Not (Me.GetItemsCompletedEvent) Is Nothing) Then
            ' The whole Results array is handed over without indexing it. A failed call whose
            ' array is Nothing therefore does not fail here, and the error reaches the handler
            ' through e.Error.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetItemsCompleted(Me, New GetItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as GetItems, but with a single argument: User is the only element of the
    ''' wrapped request, and the response is read back as one DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetDBs", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDBs(ByVal User As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("GetDBs", New Object() {User})
        ' results(0) is the operation's single return value. CType yields Nothing when it is
        ' Nothing, and it throws InvalidCastException if the value is not a DataSet.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetDBsAsync(ByVal User As String)
        Me.GetDBsAsync(User, Nothing)
    End Sub
    
    Public Overloads Sub GetDBsAsync(ByVal User As String, ByVal userState As Object)
        If (Me.GetDBsOperationCompleted Is Nothing) Then
            Me.GetDBsOperationCompleted = AddressOf Me.OnGetDBsOperationCompleted
        End If
        ' InvokeAsync finds the synchronous GetDBs method of this class by this name and uses its
        ' attributes. The header, SOAP action and namespaces for async calls therefore come from
        ' the declaration of GetDBs, and a name that matches no method fails the call.
        Me.InvokeAsync("GetDBs", New Object() {User}, Me.GetDBsOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDBsOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetDBsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDBsCompleted(Me, New GetDBsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' strMDB and ID are sent in this order as the wrapped request's child elements. GetFilesID,
    ''' GetPicsID, GetWebID and GetURLID below take the same two arguments and differ only in
    ''' operation name and SOAP action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetItemsID", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetItemsID(ByVal strMDB As String, ByVal ID As Integer) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("GetItemsID", New Object() {strMDB, ID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetItemsIDAsync(ByVal strMDB As String, ByVal ID As Integer)
        Me.GetItemsIDAsync(strMDB, ID, Nothing)
    End Sub
    
    Public Overloads Sub GetItemsIDAsync(ByVal strMDB As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.GetItemsIDOperationCompleted Is Nothing) Then
            Me.GetItemsIDOperationCompleted = AddressOf Me.OnGetItemsIDOperationCompleted
        End If
        Me.InvokeAsync("GetItemsID", New Object() {strMDB, ID}, Me.GetItemsIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetItemsIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetItemsIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetItemsIDCompleted(Me, New GetItemsIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same argument pair and encoding as GetItemsID. The tables inside the returned DataSet come
    ''' from the service's response and are not checked here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetFilesID", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetFilesID(ByVal strMDB As String, ByVal ID As Integer) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("GetFilesID", New Object() {strMDB, ID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetFilesIDAsync(ByVal strMDB As String, ByVal ID As Integer)
        Me.GetFilesIDAsync(strMDB, ID, Nothing)
    End Sub
    
    Public Overloads Sub GetFilesIDAsync(ByVal strMDB As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.GetFilesIDOperationCompleted Is Nothing) Then
            Me.GetFilesIDOperationCompleted = AddressOf Me.OnGetFilesIDOperationCompleted
        End If
        Me.InvokeAsync("GetFilesID", New Object() {strMDB, ID}, Me.GetFilesIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetFilesIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetFilesIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetFilesIDCompleted(Me, New GetFilesIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetPicsID", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPicsID(ByVal strMDB As String, ByVal ID As Integer) As System.Data.DataSet
        ' A SOAP fault or a failed request throws from Invoke before results is indexed. GetPicsID
        ' therefore either returns the cast first result or throws, and never returns a partial
        ' value.
        Dim results() As Object = Me.Invoke("GetPicsID", New Object() {strMDB, ID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetPicsIDAsync(ByVal strMDB As String, ByVal ID As Integer)
        Me.GetPicsIDAsync(strMDB, ID, Nothing)
    End Sub
    
    Public Overloads Sub GetPicsIDAsync(ByVal strMDB As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.GetPicsIDOperationCompleted Is Nothing) Then
            Me.GetPicsIDOperationCompleted = AddressOf Me.OnGetPicsIDOperationCompleted
        End If
        ' userState comes back unchanged as GetPicsIDCompletedEventArgs.UserState. For example,
        ' passing the ID itself there lets a handler match each answer to the request that caused
        ' it when several are in flight.
        Me.InvokeAsync("GetPicsID", New Object() {strMDB, ID}, Me.GetPicsIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetPicsIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPicsIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetPicsIDCompleted(Me, New GetPicsIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetWebID", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetWebID(ByVal strMDB As String, ByVal ID As Integer) As System.Data.DataSet
        ' The same pattern holds here: Invoke blocks the calling thread until the response arrives
        ' or the request fails.
        Dim results() As Object = Me.Invoke("GetWebID", New Object() {strMDB, ID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetWebIDAsync(ByVal strMDB As String, ByVal ID As Integer)
        Me.GetWebIDAsync(strMDB, ID, Nothing)
    End Sub
    
    Public Overloads Sub GetWebIDAsync(ByVal strMDB As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.GetWebIDOperationCompleted Is Nothing) Then
            Me.GetWebIDOperationCompleted = AddressOf Me.OnGetWebIDOperationCompleted
        End If
        Me.InvokeAsync("GetWebID", New Object() {strMDB, ID}, Me.GetWebIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetWebIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetWebIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetWebIDCompleted(Me, New GetWebIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/GetURLID", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetURLID(ByVal strMDB As String, ByVal ID As Integer) As System.Data.DataSet
        ' The arguments are boxed into the array in parameter order. Swapping strMDB and ID here
        ' would put the values under the wrong element names.
        Dim results() As Object = Me.Invoke("GetURLID", New Object() {strMDB, ID})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub GetURLIDAsync(ByVal strMDB As String, ByVal ID As Integer)
        Me.GetURLIDAsync(strMDB, ID, Nothing)
    End Sub
    
    Public Overloads Sub GetURLIDAsync(ByVal strMDB As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.GetURLIDOperationCompleted Is Nothing) Then
            Me.GetURLIDOperationCompleted = AddressOf Me.OnGetURLIDOperationCompleted
        End If
        Me.InvokeAsync("GetURLID", New Object() {strMDB, ID}, Me.GetURLIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetURLIDOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetURLIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetURLIDCompleted(Me, New GetURLIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Authenticate sends only the credential header and has no arguments or result. Its only
    ''' outcomes are a normal return or an exception from Invoke, which the service's fault or a
    ''' failed request would cause.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("CredentialSoapHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CodeLib.Web/CodeLibServices/Authenticate", RequestNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", ResponseNamespace:="http://tempuri.org/CodeLib.Web/CodeLibServices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Authenticate()
        ' New Object(-1) {} is an empty array, because the operation takes no arguments and
        ' returns nothing.
        Me.Invoke("Authenticate", New Object(-1) {})
    End Sub
    
    Public Overloads Sub AuthenticateAsync()
        Me.AuthenticateAsync(Nothing)
    End Sub
    
    Public Overloads Sub AuthenticateAsync(ByVal userState As Object)
        If (Me.AuthenticateOperationCompleted Is Nothing) Then
            Me.AuthenticateOperationCompleted = AddressOf Me.OnAuthenticateOperationCompleted
        End If
        ' To cancel this call later with CancelAsync, pass a distinct non-Nothing userState here
        ' and give that same object to CancelAsync.
        Me.InvokeAsync("Authenticate", New Object(-1) {}, Me.AuthenticateOperationCompleted, userState)
    End Sub
    
    Private Sub OnAuthenticateOperationCompleted(ByVal arg As Object)
        If (Not (Me.AuthenticateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' There is no result value, so the plain AsyncCompletedEventArgs carries only the
            ' error, the cancelled flag and the state.
            RaiseEvent AuthenticateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' This makes the base class's CancelAsync public. The state must be the same object that
    ''' was passed to the Async call being cancelled.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A Nothing URL counts as not local and never reaches the Uri constructor.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed URL throws UriFormatException here, so this check can fail
        ' the constructor or the Url setter instead of returning false.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Port gives the scheme's default when the URL names none, such as 80 for http and 443 for
        ' https. A localhost URL without an explicit high port is therefore treated as not local.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' The caller's credentials. The service reads them from the SOAP header of every call.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/CodeLib.Web/CodeLibServices"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/CodeLib.Web/CodeLibServices", IsNullable:=false)>  _
Partial Public Class CredentialSoapHeader
    Inherits System.Web.Services.Protocols.SoapHeader
    
    ''' <summary>
    ''' Backs UserName, which the XmlSerializer writes as an element of the header. The field keeps
    ''' whatever string was assigned, including Nothing.
    ''' </summary>
    Private userNameField As String
    
    ''' <summary>
    ''' Backs Password, which goes into the SOAP header as the string assigned here. This class
    ''' applies no encoding or hashing of its own.
    ''' </summary>
    Private passwordField As String
    
    Public Property UserName() As String
        Get
            Return Me.userNameField
        End Get
        Set
            Me.userNameField = value
        End Set
    End Property
    
    Public Property Password() As String
        Get
            Return Me.passwordField
        End Get
        Set
            Me.passwordField = value
        End Set
    End Property
End Class

''' <summary>
''' Handler type for GetItemsCompleted. Read e.Result only after checking e.Error and e.Cancelled,
''' since the property throws in either case.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetItemsCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemsCompletedEventArgs)

''' <summary>
''' Completion data for GetItemsAsync. The Friend constructor means only the client builds it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The complete Results array from the invoke, stored as given. Only element 0 is ever read,
    ''' through Result.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Reading Result of a failed or cancelled call throws here, so check Error and
            ' Cancelled first. The results array is only indexed after this check passes.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

''' <summary>
''' Subscribers are checked only when the response arrives. A handler attached after GetDBsAsync
''' returns, but before the call completes, still receives the result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetDBsCompletedEventHandler(ByVal sender As Object, ByVal e As GetDBsCompletedEventArgs)

''' <summary>
''' Completion data for GetDBsAsync. Result throws for a failed or cancelled call, just as it
''' does for the other operations.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetDBsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetItemsIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemsIDCompletedEventArgs)

''' <summary>
''' Completion data for GetItemsIDAsync, built the same way as GetItemsCompletedEventArgs. Result
''' casts element 0 of the stored array to a DataSet.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetItemsIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetFilesIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetFilesIDCompletedEventArgs)

''' <summary>
''' Completion data for GetFilesIDAsync. UserState is the object passed to the three-argument
''' overload, or Nothing when the two-argument overload was used.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetFilesIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetPicsIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetPicsIDCompletedEventArgs)

''' <summary>
''' Completion data for GetPicsIDAsync. Cancelled is True when CancelAsync received this call's
''' userState before the call finished, and Result then throws instead of returning.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPicsIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetWebIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetWebIDCompletedEventArgs)

''' <summary>
''' Completion data for GetWebIDAsync. When Error is set, reading Result throws a
''' TargetInvocationException whose inner exception is that error.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetWebIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetURLIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetURLIDCompletedEventArgs)

''' <summary>
''' Completion data for GetURLIDAsync. It holds the same four values as the args of the other ID
''' operations, and its Result follows the same check-then-cast rule.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetURLIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class

''' <summary>
''' Authenticate's handlers receive the base AsyncCompletedEventArgs directly, because there is no
''' result to expose. e.Error and e.Cancelled are the only signs of how the call ended.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub AuthenticateCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
