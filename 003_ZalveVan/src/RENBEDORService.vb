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
''' Client for the licensing and update service, based on SoapHttpClientProtocol. Every
''' operation is SOAP document/literal with wrapped parameters in one namespace. Each operation
''' has a blocking call, a Begin/End pair, and an event-based XxxAsync whose result arrives in
''' the matching XxxCompleted event. Because of the wrapped style, each parameter name becomes
''' an element name in the request. Renaming a parameter changes what the service receives. The
''' name string passed to Invoke, BeginInvoke and InvokeAsync must be the name of the method
''' that carries the SoapDocumentMethod attribute. The base class looks that method up to find
''' the action and the parameter layout. So Begin, End and Async forms pass the blocking
''' method's name, not their own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="RENBEDORServiceSoap", [Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class RENBEDORService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' One completion delegate per operation. It is created on the first XxxAsync call of that
    ''' operation and reused for later calls on the same instance.
    ''' </summary>
    Private CheckSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for CheckReaderVersionAsync. It stays Nothing until that method first
    ''' runs and then points at OnCheckReaderVersionOperationCompleted. Nothing in this class sets
    ''' it back to Nothing.
    ''' </summary>
    Private CheckReaderVersionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for CheckKnotenVersionAsync. The blocking and Begin/End forms of
    ''' CheckKnotenVersion never read it, so it is set only once the event-based form is used.
    ''' </summary>
    Private CheckKnotenVersionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for ShowLicenseAsync, kept per instance. Two client instances each build
    ''' their own delegate on their first ShowLicenseAsync call.
    ''' </summary>
    Private ShowLicenseOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for AktivateLicenseAsync. It is separate from the ReAktivateLicense
    ''' delegate, so both operations can be pending at once and each completion reaches its own
    ''' event.
    ''' </summary>
    Private AktivateLicenseOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for ReAktivateLicenseAsync. It points at
    ''' OnReAktivateLicenseOperationCompleted once the first such call has been made.
    ''' </summary>
    Private ReAktivateLicenseOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for CheckLicenseZusatzAsync. Like every field in this group, it is
    ''' written only inside the matching XxxAsync method.
    ''' </summary>
    Private CheckLicenseZusatzOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for CheckLizenzAsync. All pending CheckLizenzAsync calls on this
    ''' instance share it and are told apart by their userState.
    ''' </summary>
    Private CheckLizenzOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for AktivateAppLicenseAsync. It is separate from the one for
    ''' AktivateLicenseAsync, even though both operations take four strings.
    ''' </summary>
    Private AktivateAppLicenseOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for DeAktivateAppLicenseAsync. It leads to
    ''' OnDeAktivateAppLicenseOperationCompleted, which hands the results array, holding the Boolean
    ''' answer, to the typed event args.
    ''' </summary>
    Private DeAktivateAppLicenseOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for CheckAppLizenzAsync. It is created lazily on the first call, like
    ''' the others.
    ''' </summary>
    Private CheckAppLizenzOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateStartAsync. It holds no request data: the DataSet for each
    ''' call travels in that call's own argument array.
    ''' </summary>
    Private UpdateStartOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateEndeAsync. Every UpdateEndeAsync call on this instance reuses
    ''' it.
    ''' </summary>
    Private UpdateEndeOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateProduktgruppenDatenAsync. Its own event keeps these results
    ''' apart from those of UpdateServerDaten and UpdateWBDaten, which return the same type.
    ''' </summary>
    Private UpdateProduktgruppenDatenOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateServerDatenAsync. It points at
    ''' OnUpdateServerDatenOperationCompleted once set.
    ''' </summary>
    Private UpdateServerDatenOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateWBDatenAsync. It is set on first use and never cleared.
    ''' </summary>
    Private UpdateWBDatenOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateGetFileDatenAsync. It is distinct from the UpdateGetFile
    ''' delegate, although the two field names differ only by a suffix.
    ''' </summary>
    Private UpdateGetFileDatenOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateGetFileAsync. It reaches OnUpdateGetFileOperationCompleted.
    ''' </summary>
    Private UpdateGetFileOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for UpdateGetFileIndexAsync, whose operation sends a file ID and nothing
    ''' else.
    ''' </summary>
    Private UpdateGetFileIndexOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for AppProblemMeldungAsync. It is separate from the AppABSDruckMeldung
    ''' delegate, so each report's completion raises its own event.
    ''' </summary>
    Private AppProblemMeldungOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for AppABSDruckMeldungAsync. It is created on the first call of that
    ''' method.
    ''' </summary>
    Private AppABSDruckMeldungOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for AppGetAngebotAsync. Keeping it apart from the AppBuyAngebot delegate
    ''' is what routes the completion of an offer request and of a purchase to different events.
    ''' </summary>
    Private AppGetAngebotOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion delegate for AppBuyAngebotAsync, the last of the per-operation delegates. Each of
    ''' the 23 operations has exactly one such field.
    ''' </summary>
    Private AppBuyAngebotOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Every instance starts at the fixed service address. Set Url after construction to reach
    ''' another endpoint. Each call uses whatever Url holds when it starts.
    ''' </summary>
    Public Sub New()
        ' The base constructor has to run before Url is set. The assignment below then replaces
        ' whatever starting value the base class left in Url.
        MyBase.New
        ' All operations go to this one endpoint. What tells them apart on the wire is the SOAP
        ' action and the wrapper element taken from each method's SoapDocumentMethod attribute.
        Me.Url = "http://www.lizenz.example/RENBEDORService3/RENBEDORService3.asmx"
    End Sub
    
    ''' <summary>
    ''' Every call form (blocking, Begin and XxxAsync) gets its request through here. The proxy
    ''' settings are therefore read again for each call, and a changed setting applies from the
    ''' next call on.
    ''' </summary>
    Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
        ' The cast expects an http or https address in Url. Any other scheme gives a different
        ' request type, and the cast throws.
        Dim VSNETWebRequest As System.Net.HttpWebRequest = CType(MyBase.GetWebRequest(uri),System.Net.HttpWebRequest)
        
        ' In VB a setting of Nothing compares equal to "", so an unset proxy address also
        ' takes the default-proxy branch below.
        If strSYSProxyServer <> "" Then
            If InStr(LCase(strSYSProxyServer), "https://") = 0 Then
                strSYSProxyServer = Replace(strSYSProxyServer, "http://", "", 1, -1, Microsoft.VisualBasic.CompareMethod.Text)
                strSYSProxyServer = "http://" & strSYSProxyServer
            End If
            ' A new WebProxy is built for every request, so proxy objects and their credentials
            ' are never shared between calls.
            Dim VSNETWebProxy As system.Net.WebProxy
            ' Declared inside the proxy branch, so the scheme number is read only when a proxy
            ' address is set.
            Dim strAuth As String = ""
            ' Turns the stored number 0 to 9 into the scheme name that the credential cache is
            ' keyed on. Any other number leaves strAuth empty. Reordering these cases changes
            ' which scheme an already stored number selects.
            Select Case strSYSProxyAuthType
                ' Numbers map to scheme names in the listed order. Example: a stored 3 reaches
                ' Case 3 and files the credential under "Ntlm".
                Case 0
                    strAuth = "Anonymous"
                Case 1
                    strAuth = "Basic"
                Case 2
                    strAuth = "Negotiate"
                Case 3
                    strAuth = "Ntlm"
                Case 4
                    strAuth = "Digest"
                Case 5
                    strAuth = "Sicily"
                Case 6
                    strAuth = "Dpa"
                Case 7
                    strAuth = "Msn"
                Case 8
                    strAuth = "External"
                Case 9
                    strAuth = "Kerberos"
            End Select

            ' The second argument makes local addresses bypass the proxy, so intranet hosts
            ' are reached directly even while a proxy is set.
            VSNETWebProxy = New system.Net.WebProxy(strSYSProxyServer, True)
            ' Trim of Nothing gives "" in VB, so a missing domain and a domain of spaces both
            ' count as no domain.
            If Trim(strSYSProxyDomain) <> "" Then
                Dim VSNETCredentialCache As New System.Net.CredentialCache
                ' The credential is filed under the proxy address and the one chosen scheme
                ' only. It is offered when the proxy asks for that scheme and for no other.
                ' New Uri throws UriFormatException if the address is still not a valid
                ' absolute URI. That exception leaves GetWebRequest before anything is sent.
                VSNETCredentialCache.Add(New Uri(strSYSProxyServer), strAuth, New System.Net.NetworkCredential(Trim(strSYSProxyDomain) & "\" & strSYSProxyUser, strSYSProxyPassword))
                ' Each request gets a fresh cache holding this single entry, so an entry filed for
                ' an earlier request is never offered.
                VSNETWebProxy.Credentials = VSNETCredentialCache
            Else
                ' Same one-entry cache as the domain branch, filed under the same address and
                ' scheme. Only the user name differs.
                Dim VSNETCredentialCache As New System.Net.CredentialCache
                ' Without a domain the user name goes in as stored, with no trimming.
                VSNETCredentialCache.Add(New Uri(strSYSProxyServer), strAuth, New System.Net.NetworkCredential(strSYSProxyUser, strSYSProxyPassword))
                ' Either branch leaves the proxy holding a credential cache rather than a single
                ' credential.
                VSNETWebProxy.Credentials = VSNETCredentialCache
            End If
            ' The proxy is set on this one request only. The class's own Proxy property is not
            ' changed by this setting.
            VSNETWebRequest.Proxy = VSNETWebProxy
            
            ' Only requests sent through the configured proxy drop keep-alive and use
            ' HTTP/1.0. Each such call opens and closes its own connection. Requests without a
            ' configured proxy keep the request defaults.
            VSNETWebRequest.KeepAlive = False
            VSNETWebRequest.ProtocolVersion = System.Net.HttpVersion.Version10
        Else
            ' With no proxy configured, the request keeps the proxy it got by default, and
            ' that proxy is given the logged-on Windows user's credentials. This writes to
            ' that proxy object itself.
            VSNETWebRequest.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
        End If
            
        ' The returned request carries either the configured proxy with its credential cache,
        ' or the default proxy with the user's default credentials.
        Return VSNETWebRequest
    End Function

    ''' <summary>
    ''' These events are raised when an XxxAsync call finishes. They are delivered through the
    ''' synchronization context that was current when the call started, which in a Windows Forms
    ''' program is the UI thread that started it. If no handler is attached when the call
    ''' finishes, its result and any error are dropped without notice.
    ''' </summary>
    Public Event CheckSoftwareCompleted As CheckSoftwareCompletedEventHandler
    
    ''' <summary>
    ''' Raised by OnCheckReaderVersionOperationCompleted for calls started with
    ''' CheckReaderVersionAsync. Blocking and Begin/End calls of the same operation never raise it.
    ''' </summary>
    Public Event CheckReaderVersionCompleted As CheckReaderVersionCompletedEventHandler
    
    ''' <summary>
    ''' Kept apart from CheckReaderVersionCompleted, even though both operations return a
    ''' ReaderVersion, so a handler on one never receives the other's results.
    ''' </summary>
    Public Event CheckKnotenVersionCompleted As CheckKnotenVersionCompletedEventHandler
    
    ''' <summary>
    ''' Raised once per ShowLicenseAsync call, whether the call succeeded, failed or was cancelled.
    ''' Handlers should check Error and Cancelled before reading the result.
    ''' </summary>
    Public Event ShowLicenseCompleted As ShowLicenseCompletedEventHandler
    
    ''' <summary>
    ''' Distinct from ReAktivateLicenseCompleted. Both operations have identical parameters, so the
    ''' event a handler is attached to is its only sign of which one finished.
    ''' </summary>
    Public Event AktivateLicenseCompleted As AktivateLicenseCompletedEventHandler
    
    ''' <summary>
    ''' Raised for ReAktivateLicenseAsync calls only.
    ''' </summary>
    Public Event ReAktivateLicenseCompleted As ReAktivateLicenseCompletedEventHandler
    
    ''' <summary>
    ''' Raised for CheckLicenseZusatzAsync calls. The userState given to that call comes back in the
    ''' event args.
    ''' </summary>
    Public Event CheckLicenseZusatzCompleted As CheckLicenseZusatzCompletedEventHandler
    
    ''' <summary>
    ''' Raised once per CheckLizenzAsync call, including failed and cancelled calls.
    ''' </summary>
    Public Event CheckLizenzCompleted As CheckLizenzCompletedEventHandler
    
    ''' <summary>
    ''' Separate from AktivateLicenseCompleted. App licence activations finish here.
    ''' </summary>
    Public Event AktivateAppLicenseCompleted As AktivateAppLicenseCompletedEventHandler
    
    ''' <summary>
    ''' Carries the Boolean answer of DeAktivateAppLicenseAsync. A False answer arrives with no
    ''' Error, while a fault or transport failure arrives with Error set.
    ''' </summary>
    Public Event DeAktivateAppLicenseCompleted As DeAktivateAppLicenseCompletedEventHandler
    
    ''' <summary>
    ''' Raised for CheckAppLizenzAsync calls.
    ''' </summary>
    Public Event CheckAppLizenzCompleted As CheckAppLizenzCompletedEventHandler
    
    ''' <summary>
    ''' Raised when an UpdateStartAsync call finishes, either after the whole request with its
    ''' DataSet has been sent and the answer read, or when that fails.
    ''' </summary>
    Public Event UpdateStartCompleted As UpdateStartCompletedEventHandler
    
    ''' <summary>
    ''' Raised for UpdateEndeAsync calls.
    ''' </summary>
    Public Event UpdateEndeCompleted As UpdateEndeCompletedEventHandler
    
    ''' <summary>
    ''' One of three events whose operations return UpdateWebDetail. Which event fires tells the
    ''' handler which of the three operations answered.
    ''' </summary>
    Public Event UpdateProduktgruppenDatenCompleted As UpdateProduktgruppenDatenCompletedEventHandler
    
    ''' <summary>
    ''' Raised for UpdateServerDatenAsync calls.
    ''' </summary>
    Public Event UpdateServerDatenCompleted As UpdateServerDatenCompletedEventHandler
    
    ''' <summary>
    ''' Raised for UpdateWBDatenAsync calls, whatever bolSmall was sent.
    ''' </summary>
    Public Event UpdateWBDatenCompleted As UpdateWBDatenCompletedEventHandler
    
    ''' <summary>
    ''' Separate from UpdateGetFileCompleted, so a handler for the file data answer never sees a
    ''' file detail answer.
    ''' </summary>
    Public Event UpdateGetFileDatenCompleted As UpdateGetFileDatenCompletedEventHandler
    
    ''' <summary>
    ''' Raised for UpdateGetFileAsync calls.
    ''' </summary>
    Public Event UpdateGetFileCompleted As UpdateGetFileCompletedEventHandler
    
    ''' <summary>
    ''' Raised for UpdateGetFileIndexAsync calls.
    ''' </summary>
    Public Event UpdateGetFileIndexCompleted As UpdateGetFileIndexCompletedEventHandler
    
    ''' <summary>
    ''' Separate from AppABSDruckMeldungCompleted, although both operations take the same arguments
    ''' and return the same type.
    ''' </summary>
    Public Event AppProblemMeldungCompleted As AppProblemMeldungCompletedEventHandler
    
    ''' <summary>
    ''' Raised for AppABSDruckMeldungAsync calls.
    ''' </summary>
    Public Event AppABSDruckMeldungCompleted As AppABSDruckMeldungCompletedEventHandler
    
    ''' <summary>
    ''' Raised when an AppGetAngebotAsync call ends. A handler attached here does not hear about
    ''' calls made through AppBuyAngebotAsync.
    ''' </summary>
    Public Event AppGetAngebotCompleted As AppGetAngebotCompletedEventHandler
    
    ''' <summary>
    ''' Raised when an AppBuyAngebotAsync call ends, and only then.
    ''' </summary>
    Public Event AppBuyAngebotCompleted As AppBuyAngebotCompletedEventHandler
    
    ''' <summary>
    ''' Sends the program kind as a 16-bit value and returns the service's Double. A SOAP fault
    ''' from the service is thrown from Invoke as a SoapException, and a transport failure as a
    ''' WebException.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckSoftware", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckSoftware(ByVal intProgrammart As Short) As Double
        ' The values in the object array are matched by position to the parameters of this
        ' method, and each one is written under that parameter's name. Reordering the array
        ' sends values under the wrong element names.
        Dim results() As Object = Me.Invoke("CheckSoftware", New Object() {intProgrammart})
        ' results(0) holds the single return value. No operation of this service has
        ' out-parameters, so the array has one entry.
        Return CType(results(0),Double)
    End Function
    
    ''' <summary>
    ''' The callback may run on a worker thread, not on the thread that called Begin. Update UI
    ''' controls from it only by marshalling back to their thread.
    ''' </summary>
    Public Function BeginCheckSoftware(ByVal intProgrammart As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' asyncState is never sent to the service. It comes back only as the AsyncState of the
        ' returned IAsyncResult, which the callback can read.
        Return Me.BeginInvoke("CheckSoftware", New Object() {intProgrammart}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult returned by BeginCheckSoftware. Any failure of the call is thrown
    ''' here, not from Begin.
    ''' </summary>
    Public Function EndCheckSoftware(ByVal asyncResult As System.IAsyncResult) As Double
        ' If the call is still running, this waits for it to finish. Call it once for every
        ' BeginCheckSoftware, passing that call's own IAsyncResult.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Reads the single return value exactly as the blocking form does.
        Return CType(results(0),Double)
    End Function
    
    ''' <summary>
    ''' Starts the call with a Nothing userState. Calls started this way can only be told apart
    ''' by the order in which they finish.
    ''' </summary>
    Public Overloads Sub CheckSoftwareAsync(ByVal intProgrammart As Short)
        ' Forwards to the two-argument form, so both overloads share one delegate and one event.
        Me.CheckSoftwareAsync(intProgrammart, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState tags this call. CancelAsync(userState) can then cancel it, and the completed
    ''' event hands it back. Calls pending at the same time should carry different userState
    ''' objects so each can be cancelled on its own.
    ''' </summary>
    Public Overloads Sub CheckSoftwareAsync(ByVal intProgrammart As Short, ByVal userState As Object)
        ' Tested on every call, so the delegate is built once per instance. If two threads pass
        ' this test together, each stores a delegate to the same method, and either one works.
        If (Me.CheckSoftwareOperationCompleted Is Nothing) Then
            Me.CheckSoftwareOperationCompleted = AddressOf Me.OnCheckSoftwareOperationCompleted
        End If
        ' Passing the cached delegate lets the base class call
        ' OnCheckSoftwareOperationCompleted on the captured context once the answer or an
        ' error arrives.
        Me.InvokeAsync("CheckSoftware", New Object() {intProgrammart}, Me.CheckSoftwareOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' arg is the InvokeCompletedEventArgs built by the base class. Results, Error, Cancelled
    ''' and UserState go unchanged into the typed event args.
    ''' </summary>
    Private Sub OnCheckSoftwareOperationCompleted(ByVal arg As Object)
        ' CheckSoftwareCompletedEvent is the hidden field VB creates behind the event. Nothing
        ' means no handler is attached, and then no args are built.
        If (Not (Me.CheckSoftwareCompletedEvent) Is Nothing) Then
            ' arg always has this type here. This method is handed only to InvokeAsync, which
            ' calls it with the base class's completion args.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Me goes in as the sender, so one handler attached to several client instances can
            ' tell which instance finished.
            RaiseEvent CheckSoftwareCompleted(Me, New CheckSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the ReaderVersion read from the answer. A reference result like this can be
    ''' Nothing if the answer carries no result element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckReaderVersion", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckReaderVersion(ByVal intProgrammart As Short) As ReaderVersion
        ' Same single Short argument as CheckSoftware, but a different operation and result
        ' type.
        Dim results() As Object = Me.Invoke("CheckReaderVersion", New Object() {intProgrammart})
        Return CType(results(0),ReaderVersion)
    End Function
    
    ''' <summary>
    ''' callback may be Nothing when the caller intends to wait in EndCheckReaderVersion instead.
    ''' </summary>
    Public Function BeginCheckReaderVersion(ByVal intProgrammart As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckReaderVersion", New Object() {intProgrammart}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Give it only an IAsyncResult from BeginCheckReaderVersion. One from another Begin method
    ''' holds that operation's answer, and the cast below would get a value of the wrong type.
    ''' </summary>
    Public Function EndCheckReaderVersion(ByVal asyncResult As System.IAsyncResult) As ReaderVersion
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The result is returned as read. Test it for Nothing before use, as with the blocking
        ' form.
        Return CType(results(0),ReaderVersion)
    End Function
    
    Public Overloads Sub CheckReaderVersionAsync(ByVal intProgrammart As Short)
        ' Nothing as userState leaves the call without a tag.
        Me.CheckReaderVersionAsync(intProgrammart, Nothing)
    End Sub
    
    Public Overloads Sub CheckReaderVersionAsync(ByVal intProgrammart As Short, ByVal userState As Object)
        ' Same lazy creation as in every other XxxAsync method of this class.
        If (Me.CheckReaderVersionOperationCompleted Is Nothing) Then
            Me.CheckReaderVersionOperationCompleted = AddressOf Me.OnCheckReaderVersionOperationCompleted
        End If
        ' intProgrammart is copied into a new array for this call, so a later call cannot change
        ' what an earlier one sends.
        Me.InvokeAsync("CheckReaderVersion", New Object() {intProgrammart}, Me.CheckReaderVersionOperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckReaderVersionOperationCompleted(ByVal arg As Object)
        ' The backing field is read when the call finishes, not when it starts. A handler attached
        ' while the call was pending still receives the result.
        If (Not (Me.CheckReaderVersionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed on as the whole array, with the ReaderVersion at index 0, as in
            ' the blocking form.
            RaiseEvent CheckReaderVersionCompleted(Me, New CheckReaderVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same argument and result type as CheckReaderVersion, but a separate operation. Changing
    ''' only the name string would call the other operation without any compile error.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckKnotenVersion", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckKnotenVersion(ByVal intProgrammart As Short) As ReaderVersion
        Dim results() As Object = Me.Invoke("CheckKnotenVersion", New Object() {intProgrammart})
        ' The answer is read as a ReaderVersion, the same type CheckReaderVersion returns, so code
        ' that handles one result can handle the other.
        Return CType(results(0),ReaderVersion)
    End Function
    
    Public Function BeginCheckKnotenVersion(ByVal intProgrammart As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckKnotenVersion", New Object() {intProgrammart}, callback, asyncState)
    End Function
    
    Public Function EndCheckKnotenVersion(ByVal asyncResult As System.IAsyncResult) As ReaderVersion
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),ReaderVersion)
    End Function
    
    Public Overloads Sub CheckKnotenVersionAsync(ByVal intProgrammart As Short)
        Me.CheckKnotenVersionAsync(intProgrammart, Nothing)
    End Sub
    
    Public Overloads Sub CheckKnotenVersionAsync(ByVal intProgrammart As Short, ByVal userState As Object)
        If (Me.CheckKnotenVersionOperationCompleted Is Nothing) Then
            Me.CheckKnotenVersionOperationCompleted = AddressOf Me.OnCheckKnotenVersionOperationCompleted
        End If
        ' The Short goes into a fresh argument array for each call, with the cached delegate and
        ' userState passed alongside it.
        Me.InvokeAsync("CheckKnotenVersion", New Object() {intProgrammart}, Me.CheckKnotenVersionOperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckKnotenVersionOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckKnotenVersionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args keep this call's userState, so a handler can match the result to the
            ' call that started it.
            RaiseEvent CheckKnotenVersionCompleted(Me, New CheckKnotenVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up a licence by its key alone. No customer, place or machine data is sent with
    ''' this call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/ShowLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ShowLicense(ByVal strLizenzkey As String) As LizenzWebDetail
        ' This method does not check the key. Any rejection of an empty or Nothing key can come
        ' only from serialization or from the service.
        Dim results() As Object = Me.Invoke("ShowLicense", New Object() {strLizenzkey})
        ' LizenzWebDetail is also what AktivateLicense, ReAktivateLicense and CheckLicenseZusatz
        ' return, so one display path can serve all four.
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    ''' <summary>
    ''' The key is placed in the argument array when Begin runs. Assigning a new string to the
    ''' caller's variable afterwards does not alter the request.
    ''' </summary>
    Public Function BeginShowLicense(ByVal strLizenzkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("ShowLicense", New Object() {strLizenzkey}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the same LizenzWebDetail as the blocking form, or throws the failure of the call.
    ''' </summary>
    Public Function EndShowLicense(ByVal asyncResult As System.IAsyncResult) As LizenzWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    Public Overloads Sub ShowLicenseAsync(ByVal strLizenzkey As String)
        Me.ShowLicenseAsync(strLizenzkey, Nothing)
    End Sub
    
    Public Overloads Sub ShowLicenseAsync(ByVal strLizenzkey As String, ByVal userState As Object)
        If (Me.ShowLicenseOperationCompleted Is Nothing) Then
            Me.ShowLicenseOperationCompleted = AddressOf Me.OnShowLicenseOperationCompleted
        End If
        ' Only the key goes into the argument array. The completion delegate and userState travel
        ' separately.
        Me.InvokeAsync("ShowLicense", New Object() {strLizenzkey}, Me.ShowLicenseOperationCompleted, userState)
    End Sub
    
    Private Sub OnShowLicenseOperationCompleted(ByVal arg As Object)
        If (Not (Me.ShowLicenseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ShowLicenseCompleted(Me, New ShowLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Four strings in this order: customer, place, licence key, registration key. The same
    ''' order recurs in ReAktivateLicense and the app licence calls, so a swapped argument
    ''' compiles but sends a value under the wrong element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AktivateLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AktivateLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String) As LizenzWebDetail
        ' None of the four strings is checked here. They are sent as passed, and the answer is
        ' read as a LizenzWebDetail.
        Dim results() As Object = Me.Invoke("AktivateLicense", New Object() {strKunde, strOrt, strLizenzkey, strRegistrierkey})
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    ''' <summary>
    ''' Same four strings in the same order, followed by callback and asyncState.
    ''' </summary>
    Public Function BeginAktivateLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AktivateLicense", New Object() {strKunde, strOrt, strLizenzkey, strRegistrierkey}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the LizenzWebDetail of the finished call. The failure of an activation that faulted is
    ''' thrown here.
    ''' </summary>
    Public Function EndAktivateLicense(ByVal asyncResult As System.IAsyncResult) As LizenzWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    Public Overloads Sub AktivateLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String)
        Me.AktivateLicenseAsync(strKunde, strOrt, strLizenzkey, strRegistrierkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starting point for event-based activation. The result arrives in AktivateLicenseCompleted,
    ''' not as a return value.
    ''' </summary>
    Public Overloads Sub AktivateLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal userState As Object)
        If (Me.AktivateLicenseOperationCompleted Is Nothing) Then
            Me.AktivateLicenseOperationCompleted = AddressOf Me.OnAktivateLicenseOperationCompleted
        End If
        ' The four strings are copied into a new array in parameter order, the same order the
        ' blocking form uses.
        Me.InvokeAsync("AktivateLicense", New Object() {strKunde, strOrt, strLizenzkey, strRegistrierkey}, Me.AktivateLicenseOperationCompleted, userState)
    End Sub
    
    Private Sub OnAktivateLicenseOperationCompleted(ByVal arg As Object)
        If (Not (Me.AktivateLicenseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AktivateLicenseCompleted(Me, New AktivateLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same parameters and result type as AktivateLicense. Only the operation name differs, so
    ''' mixing the two up compiles without error.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/ReAktivateLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReAktivateLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String) As LizenzWebDetail
        ' Sends the same four elements as AktivateLicense, under this operation's own wrapper
        ' element and action.
        Dim results() As Object = Me.Invoke("ReAktivateLicense", New Object() {strKunde, strOrt, strLizenzkey, strRegistrierkey})
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    ''' <summary>
    ''' Begin form of the reactivation, with the four strings in the same order as the activation
    ''' calls.
    ''' </summary>
    Public Function BeginReAktivateLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("ReAktivateLicense", New Object() {strKunde, strOrt, strLizenzkey, strRegistrierkey}, callback, asyncState)
    End Function
    
    Public Function EndReAktivateLicense(ByVal asyncResult As System.IAsyncResult) As LizenzWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    Public Overloads Sub ReAktivateLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String)
        Me.ReAktivateLicenseAsync(strKunde, strOrt, strLizenzkey, strRegistrierkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' The result of a reactivation started here arrives in ReAktivateLicenseCompleted, never in
    ''' AktivateLicenseCompleted.
    ''' </summary>
    Public Overloads Sub ReAktivateLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal userState As Object)
        If (Me.ReAktivateLicenseOperationCompleted Is Nothing) Then
            Me.ReAktivateLicenseOperationCompleted = AddressOf Me.OnReAktivateLicenseOperationCompleted
        End If
        Me.InvokeAsync("ReAktivateLicense", New Object() {strKunde, strOrt, strLizenzkey, strRegistrierkey}, Me.ReAktivateLicenseOperationCompleted, userState)
    End Sub
    
    Private Sub OnReAktivateLicenseOperationCompleted(ByVal arg As Object)
        If (Not (Me.ReAktivateLicenseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ReAktivateLicenseCompleted(Me, New ReAktivateLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same first three arguments as AktivateLicense, without the registration key. Returns the
    ''' same LizenzWebDetail type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckLicenseZusatz", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckLicenseZusatz(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String) As LizenzWebDetail
        Dim results() As Object = Me.Invoke("CheckLicenseZusatz", New Object() {strKunde, strOrt, strLizenzkey})
        ' The result is a LizenzWebDetail, like the activation calls, so the same handling of a
        ' Nothing result applies.
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    ''' <summary>
    ''' callback and asyncState follow the three strings. The array passed to BeginInvoke holds only
    ''' the three strings.
    ''' </summary>
    Public Function BeginCheckLicenseZusatz(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckLicenseZusatz", New Object() {strKunde, strOrt, strLizenzkey}, callback, asyncState)
    End Function
    
    Public Function EndCheckLicenseZusatz(ByVal asyncResult As System.IAsyncResult) As LizenzWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),LizenzWebDetail)
    End Function
    
    Public Overloads Sub CheckLicenseZusatzAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String)
        Me.CheckLicenseZusatzAsync(strKunde, strOrt, strLizenzkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form. Completion goes to CheckLicenseZusatzCompleted with the userState given
    ''' here.
    ''' </summary>
    Public Overloads Sub CheckLicenseZusatzAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strLizenzkey As String, ByVal userState As Object)
        If (Me.CheckLicenseZusatzOperationCompleted Is Nothing) Then
            Me.CheckLicenseZusatzOperationCompleted = AddressOf Me.OnCheckLicenseZusatzOperationCompleted
        End If
        Me.InvokeAsync("CheckLicenseZusatz", New Object() {strKunde, strOrt, strLizenzkey}, Me.CheckLicenseZusatzOperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckLicenseZusatzOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckLicenseZusatzCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckLicenseZusatzCompleted(Me, New CheckLicenseZusatzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The two Date values go on the wire as xs:dateTime, so each value's Kind decides whether
    ''' a time-zone offset is sent. After the dates come name, place, machine ID and the
    ''' licence, registration and unlock keys. This block of six identity strings recurs in most
    ''' update and app calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckLizenz", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckLizenz(ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As CheckLizenzDetail
        ' The array order must match the parameter list exactly: the two dates first, then the
        ' six identity strings.
        Dim results() As Object = Me.Invoke("CheckLizenz", New Object() {datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        ' CheckLizenzDetail is returned by this operation only, among the operations in this
        ' class.
        Return CType(results(0),CheckLizenzDetail)
    End Function
    
    ''' <summary>
    ''' The dates are boxed into the argument array, so their values at the time of this call are
    ''' what is sent.
    ''' </summary>
    Public Function BeginCheckLizenz(ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckLizenz", New Object() {datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass it the IAsyncResult of BeginCheckLizenz. The CheckLizenzDetail is read from results(0).
    ''' </summary>
    Public Function EndCheckLizenz(ByVal asyncResult As System.IAsyncResult) As CheckLizenzDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),CheckLizenzDetail)
    End Function
    
    Public Overloads Sub CheckLizenzAsync(ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String)
        Me.CheckLizenzAsync(datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' The two Date values pass through unchanged, Kind included, so the xs:dateTime rule of the
    ''' blocking form applies here too.
    ''' </summary>
    Public Overloads Sub CheckLizenzAsync(ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal userState As Object)
        If (Me.CheckLizenzOperationCompleted Is Nothing) Then
            Me.CheckLizenzOperationCompleted = AddressOf Me.OnCheckLizenzOperationCompleted
        End If
        Me.InvokeAsync("CheckLizenz", New Object() {datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, Me.CheckLizenzOperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckLizenzOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckLizenzCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckLizenzCompleted(Me, New CheckLizenzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' App licence counterpart of AktivateLicense. It takes the app key pair and returns an
    ''' AppLizenzWebDetail instead of a LizenzWebDetail.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AktivateAppLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String) As AppLizenzWebDetail
        ' The element names come from these parameter names, so the two key elements are named
        ' differently from those of AktivateLicense, although the layout of four strings is the
        ' same.
        Dim results() As Object = Me.Invoke("AktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey})
        ' AppLizenzWebDetail is returned by this operation only, among the operations in this
        ' class.
        Return CType(results(0),AppLizenzWebDetail)
    End Function
    
    Public Function BeginAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the AppLizenzWebDetail of the finished call, or throws its failure.
    ''' </summary>
    Public Function EndAktivateAppLicense(ByVal asyncResult As System.IAsyncResult) As AppLizenzWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),AppLizenzWebDetail)
    End Function
    
    Public Overloads Sub AktivateAppLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String)
        Me.AktivateAppLicenseAsync(strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion is reported through AktivateAppLicenseCompleted.
    ''' </summary>
    Public Overloads Sub AktivateAppLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal userState As Object)
        If (Me.AktivateAppLicenseOperationCompleted Is Nothing) Then
            Me.AktivateAppLicenseOperationCompleted = AddressOf Me.OnAktivateAppLicenseOperationCompleted
        End If
        Me.InvokeAsync("AktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey}, Me.AktivateAppLicenseOperationCompleted, userState)
    End Sub
    
    Private Sub OnAktivateAppLicenseOperationCompleted(ByVal arg As Object)
        If (Not (Me.AktivateAppLicenseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AktivateAppLicenseCompleted(Me, New AktivateAppLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the service's Boolean. A False answer and a thrown exception are separate
    ''' outcomes: only SOAP faults and transport failures throw.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/DeAktivateAppLicense", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String) As Boolean
        ' Five strings: the four of AktivateAppLicense, in the same order, plus the app unlock key
        ' as the last element.
        Dim results() As Object = Me.Invoke("DeAktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, strAppFreischaltkey})
        ' A Boolean result comes back as a value in results(0), and the cast unboxes it.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form with the five strings in the same order, then callback and asyncState.
    ''' </summary>
    Public Function BeginDeAktivateAppLicense(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeAktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, strAppFreischaltkey}, callback, asyncState)
    End Function
    
    Public Function EndDeAktivateAppLicense(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same unboxing of the Boolean as the blocking form.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub DeAktivateAppLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String)
        Me.DeAktivateAppLicenseAsync(strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, strAppFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' In the event-based form the Boolean arrives in DeAktivateAppLicenseCompleted. A cancelled or
    ''' failed call has no usable answer, so handlers check Cancelled and Error first.
    ''' </summary>
    Public Overloads Sub DeAktivateAppLicenseAsync(ByVal strKunde As String, ByVal strOrt As String, ByVal strAppLizenzkey As String, ByVal strAppRegistrierkey As String, ByVal strAppFreischaltkey As String, ByVal userState As Object)
        If (Me.DeAktivateAppLicenseOperationCompleted Is Nothing) Then
            Me.DeAktivateAppLicenseOperationCompleted = AddressOf Me.OnDeAktivateAppLicenseOperationCompleted
        End If
        Me.InvokeAsync("DeAktivateAppLicense", New Object() {strKunde, strOrt, strAppLizenzkey, strAppRegistrierkey, strAppFreischaltkey}, Me.DeAktivateAppLicenseOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeAktivateAppLicenseOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeAktivateAppLicenseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeAktivateAppLicenseCompleted(Me, New DeAktivateAppLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six identity strings as CheckLizenz but without the date pair. The result type is
    ''' CheckAppLizenzDetail.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/CheckAppLizenz", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckAppLizenz(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As CheckAppLizenzDetail
        ' Element order is name, place, machine ID, licence key, registration key, unlock key. The
        ' keys carry the general key names, not the app key names that the app activation calls
        ' use.
        Dim results() As Object = Me.Invoke("CheckAppLizenz", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        ' CheckAppLizenzDetail comes back from this operation only.
        Return CType(results(0),CheckAppLizenzDetail)
    End Function
    
    Public Function BeginCheckAppLizenz(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckAppLizenz", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function
    
    Public Function EndCheckAppLizenz(ByVal asyncResult As System.IAsyncResult) As CheckAppLizenzDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),CheckAppLizenzDetail)
    End Function
    
    Public Overloads Sub CheckAppLizenzAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String)
        Me.CheckAppLizenzAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form. The six strings go into a new array exactly as in the blocking form.
    ''' </summary>
    Public Overloads Sub CheckAppLizenzAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal userState As Object)
        If (Me.CheckAppLizenzOperationCompleted Is Nothing) Then
            Me.CheckAppLizenzOperationCompleted = AddressOf Me.OnCheckAppLizenzOperationCompleted
        End If
        Me.InvokeAsync("CheckAppLizenz", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, Me.CheckAppLizenzOperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckAppLizenzOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckAppLizenzCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckAppLizenzCompleted(Me, New CheckAppLizenzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Besides the six identity strings, the whole DataSet is written into the request body,
    ''' schema included, so its size sets the size of the request. The answer is an
    ''' UpdateWebServStart.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateStart", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateStart(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As UpdateWebServStart
        ' dsClientDaten is the seventh and last element of the array, after the identity
        ' strings.
        Dim results() As Object = Me.Invoke("UpdateStart", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        ' The answer is an UpdateWebServStart, a type no other operation in this class returns.
        Return CType(results(0),UpdateWebServStart)
    End Function
    
    ''' <summary>
    ''' dsClientDaten goes into the array as a reference, not a copy. Leave the DataSet unchanged
    ''' until the call has finished.
    ''' </summary>
    Public Function BeginUpdateStart(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateStart", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult from BeginUpdateStart. The UpdateWebServStart is read from results(0).
    ''' </summary>
    Public Function EndUpdateStart(ByVal asyncResult As System.IAsyncResult) As UpdateWebServStart
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebServStart)
    End Function
    
    Public Overloads Sub UpdateStartAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet)
        Me.UpdateStartAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten, Nothing)
    End Sub
    
    ''' <summary>
    ''' The DataSet is held by reference in the argument array for as long as the call runs, as in
    ''' BeginUpdateStart.
    ''' </summary>
    Public Overloads Sub UpdateStartAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal userState As Object)
        If (Me.UpdateStartOperationCompleted Is Nothing) Then
            Me.UpdateStartOperationCompleted = AddressOf Me.OnUpdateStartOperationCompleted
        End If
        Me.InvokeAsync("UpdateStart", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, Me.UpdateStartOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateStartOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateStartCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateStartCompleted(Me, New UpdateStartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes three plain strings and no licence keys. Returns the service's Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateEnde", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateEnde(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String) As Boolean
        ' strIntern, strStatus and strMeldung go out in that order. Nothing here checks them.
        Dim results() As Object = Me.Invoke("UpdateEnde", New Object() {strIntern, strStatus, strMeldung})
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form with the three strings, followed by callback and asyncState.
    ''' </summary>
    Public Function BeginUpdateEnde(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateEnde", New Object() {strIntern, strStatus, strMeldung}, callback, asyncState)
    End Function
    
    Public Function EndUpdateEnde(ByVal asyncResult As System.IAsyncResult) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub UpdateEndeAsync(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String)
        Me.UpdateEndeAsync(strIntern, strStatus, strMeldung, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion of an UpdateEndeAsync call reaches UpdateEndeCompleted.
    ''' </summary>
    Public Overloads Sub UpdateEndeAsync(ByVal strIntern As String, ByVal strStatus As String, ByVal strMeldung As String, ByVal userState As Object)
        If (Me.UpdateEndeOperationCompleted Is Nothing) Then
            Me.UpdateEndeOperationCompleted = AddressOf Me.OnUpdateEndeOperationCompleted
        End If
        Me.InvokeAsync("UpdateEnde", New Object() {strIntern, strStatus, strMeldung}, Me.UpdateEndeOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateEndeOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateEndeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateEndeCompleted(Me, New UpdateEndeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the six identity strings. Returns an UpdateWebDetail, the same type that
    ''' UpdateServerDaten and UpdateWBDaten return.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateProduktgruppenDaten", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateProduktgruppenDaten(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As UpdateWebDetail
        Dim results() As Object = Me.Invoke("UpdateProduktgruppenDaten", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        Return CType(results(0),UpdateWebDetail)
    End Function
    
    ''' <summary>
    ''' Begin form. Its IAsyncResult goes to EndUpdateProduktgruppenDaten, whose cast matches this
    ''' operation's UpdateWebDetail.
    ''' </summary>
    Public Function BeginUpdateProduktgruppenDaten(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateProduktgruppenDaten", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function
    
    Public Function EndUpdateProduktgruppenDaten(ByVal asyncResult As System.IAsyncResult) As UpdateWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebDetail)
    End Function
    
    Public Overloads Sub UpdateProduktgruppenDatenAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String)
        Me.UpdateProduktgruppenDatenAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form, reporting through UpdateProduktgruppenDatenCompleted.
    ''' </summary>
    Public Overloads Sub UpdateProduktgruppenDatenAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal userState As Object)
        If (Me.UpdateProduktgruppenDatenOperationCompleted Is Nothing) Then
            Me.UpdateProduktgruppenDatenOperationCompleted = AddressOf Me.OnUpdateProduktgruppenDatenOperationCompleted
        End If
        Me.InvokeAsync("UpdateProduktgruppenDaten", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, Me.UpdateProduktgruppenDatenOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateProduktgruppenDatenOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateProduktgruppenDatenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateProduktgruppenDatenCompleted(Me, New UpdateProduktgruppenDatenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The product group ID comes first, then the date pair, then the six identity strings.
    ''' Dates follow the same xs:dateTime rule as in CheckLizenz.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateServerDaten", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateServerDaten(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As UpdateWebDetail
        ' strIDProduktgruppe sits at index 0, the dates at 1 and 2, and the identity strings at 3
        ' to 8: nine elements in all.
        Dim results() As Object = Me.Invoke("UpdateServerDaten", New Object() {strIDProduktgruppe, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        Return CType(results(0),UpdateWebDetail)
    End Function
    
    Public Function BeginUpdateServerDaten(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateServerDaten", New Object() {strIDProduktgruppe, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the UpdateWebDetail of a BeginUpdateServerDaten call.
    ''' </summary>
    Public Function EndUpdateServerDaten(ByVal asyncResult As System.IAsyncResult) As UpdateWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebDetail)
    End Function
    
    Public Overloads Sub UpdateServerDatenAsync(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String)
        Me.UpdateServerDatenAsync(strIDProduktgruppe, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' The dates are boxed into the array with their Kind, as in the blocking form.
    ''' </summary>
    Public Overloads Sub UpdateServerDatenAsync(ByVal strIDProduktgruppe As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal userState As Object)
        If (Me.UpdateServerDatenOperationCompleted Is Nothing) Then
            Me.UpdateServerDatenOperationCompleted = AddressOf Me.OnUpdateServerDatenOperationCompleted
        End If
        Me.InvokeAsync("UpdateServerDaten", New Object() {strIDProduktgruppe, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, Me.UpdateServerDatenOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateServerDatenOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateServerDatenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateServerDatenCompleted(Me, New UpdateServerDatenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Like UpdateServerDaten but keyed by strIDWBProdukt, with bolSmall as the last argument.
    ''' Inserting a parameter elsewhere would shift every later element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateWBDaten", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateWBDaten(ByVal strIDWBProdukt As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal bolSmall As Boolean) As UpdateWebDetail
        ' bolSmall travels as an xs:boolean element after the unlock key.
        Dim results() As Object = Me.Invoke("UpdateWBDaten", New Object() {strIDWBProdukt, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, bolSmall})
        Return CType(results(0),UpdateWebDetail)
    End Function
    
    ''' <summary>
    ''' Begin form with ten values. bolSmall is the last one before callback and asyncState, so an
    ''' edit to this list can easily shift it out of place.
    ''' </summary>
    Public Function BeginUpdateWBDaten(ByVal strIDWBProdukt As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal bolSmall As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateWBDaten", New Object() {strIDWBProdukt, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, bolSmall}, callback, asyncState)
    End Function
    
    Public Function EndUpdateWBDaten(ByVal asyncResult As System.IAsyncResult) As UpdateWebDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebDetail)
    End Function
    
    ''' <summary>
    ''' bolSmall has no default value, so every caller chooses it.
    ''' </summary>
    Public Overloads Sub UpdateWBDatenAsync(ByVal strIDWBProdukt As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal bolSmall As Boolean)
        Me.UpdateWBDatenAsync(strIDWBProdukt, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, bolSmall, Nothing)
    End Sub
    
    Public Overloads Sub UpdateWBDatenAsync(ByVal strIDWBProdukt As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal bolSmall As Boolean, ByVal userState As Object)
        If (Me.UpdateWBDatenOperationCompleted Is Nothing) Then
            Me.UpdateWBDatenOperationCompleted = AddressOf Me.OnUpdateWBDatenOperationCompleted
        End If
        ' Ten values, at index 0 to 9, with bolSmall boxed at index 9.
        Me.InvokeAsync("UpdateWBDaten", New Object() {strIDWBProdukt, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, bolSmall}, Me.UpdateWBDatenOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateWBDatenOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateWBDatenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateWBDatenCompleted(Me, New UpdateWBDatenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The data table name and the file ID lead, followed by the six identity strings. No date
    ''' pair is sent. Returns an UpdateWebFileDaten.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateGetFileDaten", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateGetFileDaten(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As UpdateWebFileDaten
        ' Eight elements: table name at index 0, file ID at 1, identity strings at 2 to 7.
        Dim results() As Object = Me.Invoke("UpdateGetFileDaten", New Object() {strDatatableName, strIDFilename, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        ' Returns UpdateWebFileDaten, not the UpdateWebFileDetail of UpdateGetFile. The two type
        ' names differ in one word.
        Return CType(results(0),UpdateWebFileDaten)
    End Function
    
    Public Function BeginUpdateGetFileDaten(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateGetFileDaten", New Object() {strDatatableName, strIDFilename, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function
    
    Public Function EndUpdateGetFileDaten(ByVal asyncResult As System.IAsyncResult) As UpdateWebFileDaten
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebFileDaten)
    End Function
    
    Public Overloads Sub UpdateGetFileDatenAsync(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String)
        Me.UpdateGetFileDatenAsync(strDatatableName, strIDFilename, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion goes to UpdateGetFileDatenCompleted, which is separate from
    ''' UpdateGetFileCompleted.
    ''' </summary>
    Public Overloads Sub UpdateGetFileDatenAsync(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal userState As Object)
        If (Me.UpdateGetFileDatenOperationCompleted Is Nothing) Then
            Me.UpdateGetFileDatenOperationCompleted = AddressOf Me.OnUpdateGetFileDatenOperationCompleted
        End If
        Me.InvokeAsync("UpdateGetFileDaten", New Object() {strDatatableName, strIDFilename, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, Me.UpdateGetFileDatenOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateGetFileDatenOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateGetFileDatenCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateGetFileDatenCompleted(Me, New UpdateGetFileDatenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same leading pair as UpdateGetFileDaten, with the date pair inserted between it and the
    ''' identity strings. Returns an UpdateWebFileDetail.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateGetFile", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateGetFile(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String) As UpdateWebFileDetail
        ' Array order: table name, file ID, the two dates, then the six identity strings.
        Dim results() As Object = Me.Invoke("UpdateGetFile", New Object() {strDatatableName, strIDFilename, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey})
        ' The cast is to UpdateWebFileDetail. EndUpdateGetFile uses the same cast, so both forms
        ' return the same type.
        Return CType(results(0),UpdateWebFileDetail)
    End Function
    
    ''' <summary>
    ''' Ten values before callback and asyncState, with the date pair at index 2 and 3.
    ''' </summary>
    Public Function BeginUpdateGetFile(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateGetFile", New Object() {strDatatableName, strIDFilename, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, callback, asyncState)
    End Function
    
    Public Function EndUpdateGetFile(ByVal asyncResult As System.IAsyncResult) As UpdateWebFileDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebFileDetail)
    End Function
    
    Public Overloads Sub UpdateGetFileAsync(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String)
        Me.UpdateGetFileAsync(strDatatableName, strIDFilename, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form with the same ten values.
    ''' </summary>
    Public Overloads Sub UpdateGetFileAsync(ByVal strDatatableName As String, ByVal strIDFilename As String, ByVal datStichdatum As Date, ByVal datLetztesStichdatum As Date, ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal userState As Object)
        If (Me.UpdateGetFileOperationCompleted Is Nothing) Then
            Me.UpdateGetFileOperationCompleted = AddressOf Me.OnUpdateGetFileOperationCompleted
        End If
        Me.InvokeAsync("UpdateGetFile", New Object() {strDatatableName, strIDFilename, datStichdatum, datLetztesStichdatum, strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey}, Me.UpdateGetFileOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateGetFileOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateGetFileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateGetFileCompleted(Me, New UpdateGetFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends only the file ID, with no licence or machine data.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/UpdateGetFileIndex", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateGetFileIndex(ByVal strIDFilename As String) As UpdateWebFileIndexDetail
        ' The answer is read as an UpdateWebFileIndexDetail, which only this operation returns.
        Dim results() As Object = Me.Invoke("UpdateGetFileIndex", New Object() {strIDFilename})
        Return CType(results(0),UpdateWebFileIndexDetail)
    End Function
    
    Public Function BeginUpdateGetFileIndex(ByVal strIDFilename As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateGetFileIndex", New Object() {strIDFilename}, callback, asyncState)
    End Function
    
    Public Function EndUpdateGetFileIndex(ByVal asyncResult As System.IAsyncResult) As UpdateWebFileIndexDetail
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebFileIndexDetail)
    End Function
    
    Public Overloads Sub UpdateGetFileIndexAsync(ByVal strIDFilename As String)
        Me.UpdateGetFileIndexAsync(strIDFilename, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion goes to UpdateGetFileIndexCompleted.
    ''' </summary>
    Public Overloads Sub UpdateGetFileIndexAsync(ByVal strIDFilename As String, ByVal userState As Object)
        If (Me.UpdateGetFileIndexOperationCompleted Is Nothing) Then
            Me.UpdateGetFileIndexOperationCompleted = AddressOf Me.OnUpdateGetFileIndexOperationCompleted
        End If
        Me.InvokeAsync("UpdateGetFileIndex", New Object() {strIDFilename}, Me.UpdateGetFileIndexOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateGetFileIndexOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateGetFileIndexCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateGetFileIndexCompleted(Me, New UpdateGetFileIndexCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the six identity strings and a whole DataSet with its schema. Returns an
    ''' UpdateWebBegin, the same type AppABSDruckMeldung returns.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AppProblemMeldung", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AppProblemMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As UpdateWebBegin
        ' Seven elements: identity strings at index 0 to 5, the DataSet at 6.
        Dim results() As Object = Me.Invoke("AppProblemMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        Return CType(results(0),UpdateWebBegin)
    End Function
    
    ''' <summary>
    ''' As with BeginUpdateStart, the DataSet is held in the array by reference until the call is
    ''' done.
    ''' </summary>
    Public Function BeginAppProblemMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AppProblemMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function
    
    Public Function EndAppProblemMeldung(ByVal asyncResult As System.IAsyncResult) As UpdateWebBegin
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebBegin)
    End Function
    
    Public Overloads Sub AppProblemMeldungAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet)
        Me.AppProblemMeldungAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten, Nothing)
    End Sub
    
    Public Overloads Sub AppProblemMeldungAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal userState As Object)
        If (Me.AppProblemMeldungOperationCompleted Is Nothing) Then
            Me.AppProblemMeldungOperationCompleted = AddressOf Me.OnAppProblemMeldungOperationCompleted
        End If
        Me.InvokeAsync("AppProblemMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, Me.AppProblemMeldungOperationCompleted, userState)
    End Sub
    
    Private Sub OnAppProblemMeldungOperationCompleted(ByVal arg As Object)
        If (Not (Me.AppProblemMeldungCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AppProblemMeldungCompleted(Me, New AppProblemMeldungCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same parameters and result type as AppProblemMeldung. Only the operation name decides
    ''' which report the service receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AppABSDruckMeldung", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AppABSDruckMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As UpdateWebBegin
        ' Same seven-element layout as AppProblemMeldung, sent under this operation's own action.
        Dim results() As Object = Me.Invoke("AppABSDruckMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        Return CType(results(0),UpdateWebBegin)
    End Function
    
    Public Function BeginAppABSDruckMeldung(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AppABSDruckMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads an UpdateWebBegin from the finished call.
    ''' </summary>
    Public Function EndAppABSDruckMeldung(ByVal asyncResult As System.IAsyncResult) As UpdateWebBegin
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),UpdateWebBegin)
    End Function
    
    Public Overloads Sub AppABSDruckMeldungAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet)
        Me.AppABSDruckMeldungAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion arrives in AppABSDruckMeldungCompleted, never in AppProblemMeldungCompleted.
    ''' </summary>
    Public Overloads Sub AppABSDruckMeldungAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal userState As Object)
        If (Me.AppABSDruckMeldungOperationCompleted Is Nothing) Then
            Me.AppABSDruckMeldungOperationCompleted = AddressOf Me.OnAppABSDruckMeldungOperationCompleted
        End If
        Me.InvokeAsync("AppABSDruckMeldung", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, Me.AppABSDruckMeldungOperationCompleted, userState)
    End Sub
    
    Private Sub OnAppABSDruckMeldungOperationCompleted(ByVal arg As Object)
        If (Not (Me.AppABSDruckMeldungCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AppABSDruckMeldungCompleted(Me, New AppABSDruckMeldungCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same parameters as AppBuyAngebot and the same AppAngebot result. Only the operation name
    ''' separates asking for an offer from buying it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AppGetAngebot", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AppGetAngebot(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As AppAngebot
        ' Seven elements with the DataSet last. The answer is read as an AppAngebot.
        Dim results() As Object = Me.Invoke("AppGetAngebot", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        Return CType(results(0),AppAngebot)
    End Function
    
    Public Function BeginAppGetAngebot(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AppGetAngebot", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function
    
    Public Function EndAppGetAngebot(ByVal asyncResult As System.IAsyncResult) As AppAngebot
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),AppAngebot)
    End Function
    
    Public Overloads Sub AppGetAngebotAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet)
        Me.AppGetAngebotAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten, Nothing)
    End Sub
    
    ''' <summary>
    ''' Results arrive in AppGetAngebotCompleted.
    ''' </summary>
    Public Overloads Sub AppGetAngebotAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal userState As Object)
        If (Me.AppGetAngebotOperationCompleted Is Nothing) Then
            Me.AppGetAngebotOperationCompleted = AddressOf Me.OnAppGetAngebotOperationCompleted
        End If
        Me.InvokeAsync("AppGetAngebot", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, Me.AppGetAngebotOperationCompleted, userState)
    End Sub
    
    Private Sub OnAppGetAngebotOperationCompleted(ByVal arg As Object)
        If (Not (Me.AppGetAngebotCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AppGetAngebotCompleted(Me, New AppGetAngebotCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Identical in signature to AppGetAngebot. A wrong name string here would request instead
    ''' of buy, or the other way round, without any compile error.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://msdn.microsoft.com/vbasic/AppBuyAngebot", RequestNamespace:="http://msdn.microsoft.com/vbasic/", ResponseNamespace:="http://msdn.microsoft.com/vbasic/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AppBuyAngebot(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet) As AppAngebot
        ' Sends the same seven elements as AppGetAngebot. The name string selects this method's
        ' SOAP action, and that action is what separates the two operations on the wire.
        Dim results() As Object = Me.Invoke("AppBuyAngebot", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten})
        Return CType(results(0),AppAngebot)
    End Function
    
    ''' <summary>
    ''' Begin form. Its IAsyncResult belongs with EndAppBuyAngebot.
    ''' </summary>
    Public Function BeginAppBuyAngebot(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AppBuyAngebot", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, callback, asyncState)
    End Function
    
    Public Function EndAppBuyAngebot(ByVal asyncResult As System.IAsyncResult) As AppAngebot
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),AppAngebot)
    End Function
    
    Public Overloads Sub AppBuyAngebotAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet)
        Me.AppBuyAngebotAsync(strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion arrives in AppBuyAngebotCompleted.
    ''' </summary>
    Public Overloads Sub AppBuyAngebotAsync(ByVal strName As String, ByVal strOrt As String, ByVal strMachineID As String, ByVal strLizenzkey As String, ByVal strRegistrierkey As String, ByVal strFreischaltkey As String, ByVal dsClientDaten As DataSet, ByVal userState As Object)
        If (Me.AppBuyAngebotOperationCompleted Is Nothing) Then
            Me.AppBuyAngebotOperationCompleted = AddressOf Me.OnAppBuyAngebotOperationCompleted
        End If
        Me.InvokeAsync("AppBuyAngebot", New Object() {strName, strOrt, strMachineID, strLizenzkey, strRegistrierkey, strFreischaltkey, dsClientDaten}, Me.AppBuyAngebotOperationCompleted, userState)
    End Sub
    
    Private Sub OnAppBuyAngebotOperationCompleted(ByVal arg As Object)
        If (Not (Me.AppBuyAngebotCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AppBuyAngebotCompleted(Me, New AppBuyAngebotCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The base method is protected. This Public Shadows version makes cancelling reachable for
    ''' callers of this class. A cancelled call still raises its Completed event, with Cancelled
    ''' set to True.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' userState must be the same object that was passed to the XxxAsync call being
        ' cancelled.
        MyBase.CancelAsync(userState)
    End Sub
End Class
