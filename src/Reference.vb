' A SOAP client for a single web service binding: each remote operation gets a blocking call plus
' an event-based asynchronous pair. The blocking calls send their arguments through the inherited
' Invoke and cast the first returned value to the declared type. The asynchronous calls go through
' InvokeAsync with a per-operation callback that turns the base completion arguments into an
' operation-specific event. The endpoint URL comes from application settings at construction. The
' Url and UseDefaultCredentials properties are shadowed so that moving from a localhost high-port
' endpoint to any other endpoint turns off default credentials, unless the caller chose
' credentials explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The binding attribute gives the binding name and namespace that the SOAP method attributes below
''' rely on. DebuggerStepThrough stops the debugger from stepping into these members. The designer
''' category keeps the class opening in the code view rather than a designer surface.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="wsbookSoap", [Namespace]:="http://thenewws.org/")>  _
Public Class wsbook
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each OperationCompleted field caches the delegate handed to InvokeAsync for one operation.
    ''' It is created the first time that operation's asynchronous overload runs and reused for
    ''' every later call, so there is at most one delegate instance per operation for the life of
    ''' this object.
    ''' </summary>
    Private GD0OperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNew3OperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNew4OperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNew5OperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNew6OperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNFOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNFListOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GDNew2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private clsGetTheMCOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTheMarketCatelogeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private gtd1OperationCompleted As System.Threading.SendOrPostCallback
    
    Private GD4OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' False only while default credentials were switched on automatically because the constructor
    ''' saw a local high-port URL. Any assignment through the shadowed UseDefaultCredentials setter,
    ''' or a non-local URL at construction, makes it True. Once True, later URL changes leave the
    ''' credential setting alone.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' This assignment goes through the shadowed Url setter below, not straight to the base
        ' property, so the local-to-remote credential check runs here too, comparing against
        ' whatever URL the base class held before.
        Me.Url = Global.clsBMS.wrBMS.My.MySettings.Default.clsBMS_wrBMS_wsbook
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Going through the shadowed property here also sets the explicit flag to True as a
            ' side effect. That is why the next line must come after it and put the flag back to
            ' False, marking this choice as automatic.
            Me.UseDefaultCredentials = true
            ' Leaving the flag False lets a later switch to a non-local URL undo this automatic
            ' setting.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' A non-local starting URL counts as an explicit decision, so the Url setter will
            ' never change credentials for this instance afterwards.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that every assignment through this class first checks whether
    ''' default credentials should be dropped.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current URL is local, the credentials were set
            ' automatically, and the new URL is not local. Example: starting from a localhost URL
            ' on port 8080 after the constructor enabled credentials, assigning a localhost URL on
            ' port 80 fails the local test (80 is below 1024), so credentials are turned off.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writing to the base property rather than the shadowed one keeps the explicit
                ' flag False, so the automatic state is kept as it is.
                MyBase.UseDefaultCredentials = false
            End If
            ' The base URL is updated after the check, because the check has to read the old value
            ' through MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to record that the caller chose a value. A read simply
    ''' returns the base value.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Setting the flag after any caller assignment, even one that repeats the current
            ' value, makes all later Url changes leave credentials untouched.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event GD0Completed As GD0CompletedEventHandler
    
    '''<remarks/>
    Public Event GDNew3Completed As GDNew3CompletedEventHandler
    
    '''<remarks/>
    Public Event GDNew4Completed As GDNew4CompletedEventHandler
    
    '''<remarks/>
    Public Event GDNew5Completed As GDNew5CompletedEventHandler
    
    '''<remarks/>
    Public Event GDNew6Completed As GDNew6CompletedEventHandler
    
    '''<remarks/>
    Public Event GDNFCompleted As GDNFCompletedEventHandler
    
    '''<remarks/>
    Public Event GDNFListCompleted As GDNFListCompletedEventHandler
    
    '''<remarks/>
    Public Event GDNew2Completed As GDNew2CompletedEventHandler
    
    '''<remarks/>
    Public Event clsGetTheMCCompleted As clsGetTheMCCompletedEventHandler
    
    '''<remarks/>
    Public Event GetTheMarketCatelogeCompleted As GetTheMarketCatelogeCompletedEventHandler
    
    '''<remarks/>
    Public Event gtd1Completed As gtd1CompletedEventHandler
    
    '''<remarks/>
    Public Event GD4Completed As GD4CompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GD0", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GD0(ByVal scd As Integer, ByVal n As String) As MarketBook
        ' Invoke takes the operation name, matched to this method's SOAP attribute, and the
        ' arguments. It serializes the arguments in array order as child elements of the wrapped
        ' request, sends the request and blocks until the response is parsed. A SOAP fault or
        ' transport failure is thrown here as an exception, not returned.
        Dim results() As Object = Me.Invoke("GD0", New Object() {scd, n})
        ' Element zero of the returned array holds the operation's return value. The cast to
        ' MarketBook needs the response to deserialize to that type, and gives Nothing if the
        ' response carried no value.
        Return CType(results(0),MarketBook)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GD0Async(ByVal scd As Integer, ByVal n As String)
        ' Passing Nothing as user state means this call cannot be told apart from other state-less
        ' calls, either in the completion event or when calling CancelAsync.
        Me.GD0Async(scd, n, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GD0Async(ByVal scd As Integer, ByVal n As String, ByVal userState As Object)
        ' The delegate is created lazily and cached in its field, so repeated asynchronous calls
        ' reuse one instance.
        If (Me.GD0OperationCompleted Is Nothing) Then
            Me.GD0OperationCompleted = AddressOf Me.OnGD0OperationCompleted
        End If
        ' InvokeAsync returns at once. The callback is later invoked through the synchronization
        ' context captured at the time of this call, so in a UI application the completion event
        ' arrives on the calling UI thread.
        Me.InvokeAsync("GD0", New Object() {scd, n}, Me.GD0OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's InvokeCompletedEventArgs as a plain Object, which is why it is
    ''' cast before use.
    ''' </summary>
    Private Sub OnGD0OperationCompleted(ByVal arg As Object)
        ' GD0CompletedEvent is the backing field Visual Basic creates for the GD0Completed event.
        ' When no handler is attached the result is dropped and nothing is raised.
        If (Not (Me.GD0CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied unchanged into the typed
            ' arguments. When Error is set, handlers must check it before reading the result.
            RaiseEvent GD0Completed(Me, New GD0CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNew3", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNew3(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String) As MarketBook
        ' Six string arguments are sent in the order declared here, and the response is cast to a
        ' single MarketBook.
        Dim results() As Object = Me.Invoke("GDNew3", New Object() {Scd, s1, s2, s3, s4, s5})
        Return CType(results(0),MarketBook)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNew3Async(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String)
        Me.GDNew3Async(Scd, s1, s2, s3, s4, s5, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNew3Async(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal userState As Object)
        If (Me.GDNew3OperationCompleted Is Nothing) Then
            Me.GDNew3OperationCompleted = AddressOf Me.OnGDNew3OperationCompleted
        End If
        ' The array passed here must list the same values in the same order as the blocking call,
        ' because the request is built by position.
        Me.InvokeAsync("GDNew3", New Object() {Scd, s1, s2, s3, s4, s5}, Me.GDNew3OperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNew3OperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNew3CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNew3Completed(Me, New GDNew3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNew4", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNew4(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String) As String
        ' Same eight-string shape as GDNew5, but the response is read as one String.
        Dim results() As Object = Me.Invoke("GDNew4", New Object() {Scd, s1, s2, s3, s4, s5, s6, s7})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNew4Async(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String)
        Me.GDNew4Async(Scd, s1, s2, s3, s4, s5, s6, s7, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNew4Async(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String, ByVal userState As Object)
        If (Me.GDNew4OperationCompleted Is Nothing) Then
            Me.GDNew4OperationCompleted = AddressOf Me.OnGDNew4OperationCompleted
        End If
        Me.InvokeAsync("GDNew4", New Object() {Scd, s1, s2, s3, s4, s5, s6, s7}, Me.GDNew4OperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNew4OperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNew4CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNew4Completed(Me, New GDNew4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNew5", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNew5(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String) As clsSessionData()
        ' The response is cast to an array of clsSessionData, so an empty array and Nothing are
        ' both possible results, and callers should allow for each.
        Dim results() As Object = Me.Invoke("GDNew5", New Object() {Scd, s1, s2, s3, s4, s5, s6, s7})
        Return CType(results(0),clsSessionData())
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNew5Async(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String)
        Me.GDNew5Async(Scd, s1, s2, s3, s4, s5, s6, s7, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNew5Async(ByVal Scd As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String, ByVal userState As Object)
        If (Me.GDNew5OperationCompleted Is Nothing) Then
            Me.GDNew5OperationCompleted = AddressOf Me.OnGDNew5OperationCompleted
        End If
        Me.InvokeAsync("GDNew5", New Object() {Scd, s1, s2, s3, s4, s5, s6, s7}, Me.GDNew5OperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNew5OperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNew5CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNew5Completed(Me, New GDNew5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNew6", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNew6(ByVal C As String, ByVal O As Integer, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String, ByVal s10 As String) As String
        ' The Integer argument is boxed into the object array along with the eleven strings and is
        ' serialized as an integer element in its position.
        Dim results() As Object = Me.Invoke("GDNew6", New Object() {C, O, s1, s2, s3, s4, s5, s6, s7, s8, s9, s10})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNew6Async(ByVal C As String, ByVal O As Integer, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String, ByVal s10 As String)
        Me.GDNew6Async(C, O, s1, s2, s3, s4, s5, s6, s7, s8, s9, s10, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNew6Async(ByVal C As String, ByVal O As Integer, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String, ByVal s10 As String, ByVal userState As Object)
        If (Me.GDNew6OperationCompleted Is Nothing) Then
            Me.GDNew6OperationCompleted = AddressOf Me.OnGDNew6OperationCompleted
        End If
        Me.InvokeAsync("GDNew6", New Object() {C, O, s1, s2, s3, s4, s5, s6, s7, s8, s9, s10}, Me.GDNew6OperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNew6OperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNew6CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNew6Completed(Me, New GDNew6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNF", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNF(ByVal Scd As String, ByVal strBFMarketId As String, ByVal strLineMarketIds As String, ByVal sType As String) As String
        ' Four strings are sent. The returned value is a String, and any parsing of it is left to
        ' the caller.
        Dim results() As Object = Me.Invoke("GDNF", New Object() {Scd, strBFMarketId, strLineMarketIds, sType})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNFAsync(ByVal Scd As String, ByVal strBFMarketId As String, ByVal strLineMarketIds As String, ByVal sType As String)
        Me.GDNFAsync(Scd, strBFMarketId, strLineMarketIds, sType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNFAsync(ByVal Scd As String, ByVal strBFMarketId As String, ByVal strLineMarketIds As String, ByVal sType As String, ByVal userState As Object)
        If (Me.GDNFOperationCompleted Is Nothing) Then
            Me.GDNFOperationCompleted = AddressOf Me.OnGDNFOperationCompleted
        End If
        Me.InvokeAsync("GDNF", New Object() {Scd, strBFMarketId, strLineMarketIds, sType}, Me.GDNFOperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNFOperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNFCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNFCompleted(Me, New GDNFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNFList", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNFList(ByVal Scd As String) As clsLineMarketsData()
        ' A single string argument returns an array of clsLineMarketsData, cast from element zero
        ' of the results.
        Dim results() As Object = Me.Invoke("GDNFList", New Object() {Scd})
        Return CType(results(0),clsLineMarketsData())
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNFListAsync(ByVal Scd As String)
        Me.GDNFListAsync(Scd, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNFListAsync(ByVal Scd As String, ByVal userState As Object)
        If (Me.GDNFListOperationCompleted Is Nothing) Then
            Me.GDNFListOperationCompleted = AddressOf Me.OnGDNFListOperationCompleted
        End If
        Me.InvokeAsync("GDNFList", New Object() {Scd}, Me.GDNFListOperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNFListOperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNFListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNFListCompleted(Me, New GDNFListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GDNew2", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GDNew2(ByVal Scd As String, ByVal marketIds() As String, ByVal intEventTypeId As Integer, ByVal sVendor As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String) As MarketBook()
        ' marketIds travels as a string array inside the wrapped request. The result is an array
        ' of MarketBook rather than the single book the other MarketBook operations return.
        Dim results() As Object = Me.Invoke("GDNew2", New Object() {Scd, marketIds, intEventTypeId, sVendor, s1, s2, s3})
        Return CType(results(0),MarketBook())
    End Function
    
    '''<remarks/>
    Public Overloads Sub GDNew2Async(ByVal Scd As String, ByVal marketIds() As String, ByVal intEventTypeId As Integer, ByVal sVendor As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String)
        Me.GDNew2Async(Scd, marketIds, intEventTypeId, sVendor, s1, s2, s3, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GDNew2Async(ByVal Scd As String, ByVal marketIds() As String, ByVal intEventTypeId As Integer, ByVal sVendor As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal userState As Object)
        If (Me.GDNew2OperationCompleted Is Nothing) Then
            Me.GDNew2OperationCompleted = AddressOf Me.OnGDNew2OperationCompleted
        End If
        Me.InvokeAsync("GDNew2", New Object() {Scd, marketIds, intEventTypeId, sVendor, s1, s2, s3}, Me.GDNew2OperationCompleted, userState)
    End Sub
    
    Private Sub OnGDNew2OperationCompleted(ByVal arg As Object)
        If (Not (Me.GDNew2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GDNew2Completed(Me, New GDNew2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/clsGetTheMC", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function clsGetTheMC(ByVal strData As String, ByVal intEventTypeId As Integer) As String
        ' A string and an integer go in and one String comes back. GetTheMarketCateloge takes the
        ' same two parameters but returns a clsVisitedEvents object.
        Dim results() As Object = Me.Invoke("clsGetTheMC", New Object() {strData, intEventTypeId})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub clsGetTheMCAsync(ByVal strData As String, ByVal intEventTypeId As Integer)
        Me.clsGetTheMCAsync(strData, intEventTypeId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub clsGetTheMCAsync(ByVal strData As String, ByVal intEventTypeId As Integer, ByVal userState As Object)
        If (Me.clsGetTheMCOperationCompleted Is Nothing) Then
            Me.clsGetTheMCOperationCompleted = AddressOf Me.OnclsGetTheMCOperationCompleted
        End If
        Me.InvokeAsync("clsGetTheMC", New Object() {strData, intEventTypeId}, Me.clsGetTheMCOperationCompleted, userState)
    End Sub
    
    Private Sub OnclsGetTheMCOperationCompleted(ByVal arg As Object)
        If (Not (Me.clsGetTheMCCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent clsGetTheMCCompleted(Me, New clsGetTheMCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GetTheMarketCateloge", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetTheMarketCateloge(ByVal strData As String, ByVal intEventTypeId As Integer) As clsVisitedEvents
        ' The response must deserialize to clsVisitedEvents for this cast to succeed.
        Dim results() As Object = Me.Invoke("GetTheMarketCateloge", New Object() {strData, intEventTypeId})
        Return CType(results(0),clsVisitedEvents)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetTheMarketCatelogeAsync(ByVal strData As String, ByVal intEventTypeId As Integer)
        Me.GetTheMarketCatelogeAsync(strData, intEventTypeId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetTheMarketCatelogeAsync(ByVal strData As String, ByVal intEventTypeId As Integer, ByVal userState As Object)
        If (Me.GetTheMarketCatelogeOperationCompleted Is Nothing) Then
            Me.GetTheMarketCatelogeOperationCompleted = AddressOf Me.OnGetTheMarketCatelogeOperationCompleted
        End If
        Me.InvokeAsync("GetTheMarketCateloge", New Object() {strData, intEventTypeId}, Me.GetTheMarketCatelogeOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetTheMarketCatelogeOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetTheMarketCatelogeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetTheMarketCatelogeCompleted(Me, New GetTheMarketCatelogeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/gtd1", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function gtd1(ByVal s As String) As String
        ' The smallest operation here: one string in and one string out, through the same Invoke
        ' path as the rest.
        Dim results() As Object = Me.Invoke("gtd1", New Object() {s})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub gtd1Async(ByVal s As String)
        Me.gtd1Async(s, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub gtd1Async(ByVal s As String, ByVal userState As Object)
        If (Me.gtd1OperationCompleted Is Nothing) Then
            Me.gtd1OperationCompleted = AddressOf Me.Ongtd1OperationCompleted
        End If
        Me.InvokeAsync("gtd1", New Object() {s}, Me.gtd1OperationCompleted, userState)
    End Sub
    
    Private Sub Ongtd1OperationCompleted(ByVal arg As Object)
        If (Not (Me.gtd1CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent gtd1Completed(Me, New gtd1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://thenewws.org/GD4", RequestNamespace:="http://thenewws.org/", ResponseNamespace:="http://thenewws.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GD4(ByVal o As Integer, ByVal c As String, ByVal s1 As String) As MarketBook
        ' The integer comes first in this argument array, unlike GDNew6, where the string comes
        ' first. Callers must keep each operation's own order.
        Dim results() As Object = Me.Invoke("GD4", New Object() {o, c, s1})
        Return CType(results(0),MarketBook)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GD4Async(ByVal o As Integer, ByVal c As String, ByVal s1 As String)
        Me.GD4Async(o, c, s1, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GD4Async(ByVal o As Integer, ByVal c As String, ByVal s1 As String, ByVal userState As Object)
        If (Me.GD4OperationCompleted Is Nothing) Then
            Me.GD4OperationCompleted = AddressOf Me.OnGD4OperationCompleted
        End If
        Me.InvokeAsync("GD4", New Object() {o, c, s1}, Me.GD4OperationCompleted, userState)
    End Sub
    
    Private Sub OnGD4OperationCompleted(ByVal arg As Object)
        If (Not (Me.GD4CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GD4Completed(Me, New GD4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Cancels pending asynchronous calls started with a matching userState. Their completion
        ' events still fire, with Cancelled set to True. Calls started with a Nothing state can
        ' only be matched by passing Nothing.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Treats a URL as local only when its host is localhost, compared without regard to case, and
    ''' its port is 1024 or above. Both the constructor and the Url setter use this to decide on
    ''' default credentials.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing and empty input count as not local, which also covers the first Url assignment,
        ' when the base URL may not be set yet.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' The Uri constructor throws a UriFormatException for a relative or malformed string, so a
        ' bad URL in settings fails the constructor or the setter here.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        ' Every other URL counts as remote, so the setter may turn off automatic default
        ' credentials when switching to it.
        Return false
    End Function
End Class
