' Acts as a client for a SOAP web service, with one group of members for each remote operation. A
' blocking method calls Invoke and casts the first result. Async overloads call InvokeAsync and
' pass a callback delegate that is created once and then reused. When the call finishes, that
' callback wraps the results in typed event args and raises the matching Completed event. The
' endpoint URL comes from application settings. The shadowed Url and UseDefaultCredentials
' properties share a flag that records whether the caller chose the credentials, so leaving a
' localhost endpoint can switch off credentials the constructor turned on. HeaderSettingsValue
' supplies the SOAP header for operations marked with SoapHeaderAttribute.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DataService
    
    ''' <summary>
    ''' WebServiceBinding names the SOAP binding and namespace that every SoapDocumentMethod below
    ''' belongs to. DebuggerStepThrough makes the debugger step over these members instead of into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5420"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DataServiceSoap", [Namespace]:="http://www.jalnoro.hr/")>  _
    Public Class DataService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field holds a delegate to the matching On...OperationCompleted
        ''' handler. The field stays Nothing until the first async call of that operation creates
        ''' it. Later calls reuse the same delegate instead of allocating a new one each time.
        ''' InvokeAsync calls it with an InvokeCompletedEventArgs once the request ends, whether it
        ''' succeeded, failed or was cancelled.
        ''' </summary>
        Private Interest_GetCountryListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Interest_GetCountryInterestListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Backing store for HeaderSettingsValue. Several operations carry
        ''' SoapHeaderAttribute("HeaderSettingsValue"), and that attribute names the property, not
        ''' this field. On those calls, whatever object the property holds is serialized into the
        ''' request header.
        ''' </summary>
        Private headerSettingsValueField As HeaderSettings
        
        Private Interest_GetInterestListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Interest_GetUpdateListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUpdateSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUpdateContentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUpdateVersionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsSubscriptedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSubscriptionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only in one case: the constructor itself turned on default credentials because the
        ''' configured URL was a localhost endpoint. Every assignment through the shadowed
        ''' UseDefaultCredentials sets it to true. Only the Url setter reads it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter below. That setter's credential
            ' check therefore runs against whatever URL the base class holds before this first
            ' assignment.
            Me.Url = My.MySettings.Default.ObdaBexUpdate_DataService_DataService
            ' A localhost URL on a port of 1024 or higher gets default credentials automatically.
            ' Changing the setting's value changes the endpoint, and this outcome, for every
            ' instance created afterwards.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, which sets the flag to true. The next
                ' line must come after it to put the flag back to false, so the credentials still
                ' count as automatic. Reversing the two lines would stop the Url setter from ever
                ' undoing them.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other URL, the flag is marked true even though nothing was set. From
                ' then on the Url setter never touches credentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Read by the SOAP infrastructure on each call to an operation with
        ''' SoapHeaderAttribute("HeaderSettingsValue"). Assign it before calling those operations so
        ''' the header goes out with the request.
        ''' </summary>
        Public Property HeaderSettingsValue() As HeaderSettings
            Get
                Return Me.headerSettingsValueField
            End Get
            Set
                Me.headerSettingsValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows rather than Overrides: code that holds this object as a SoapHttpClientProtocol
        ''' reference reaches the base Url directly and skips the credential logic below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL (MyBase.Url, read before the
                ' assignment) is a localhost one, the constructor set the credentials
                ' automatically, and the new URL is not a localhost one. For example, going from
                ' localhost on port 8080 to a remote host turns default credentials off. Going
                ' from localhost on port 8080 to localhost on port 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase so the flag stays false. After this, the stored URL
                    ' is no longer localhost, so later Url assignments no longer meet the first
                    ' condition.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value or of false, marks the choice as the caller's.
        ''' After that, changing Url never alters credentials again.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event Interest_GetCountryListCompleted As Interest_GetCountryListCompletedEventHandler
        
        '''<remarks/>
        Public Event Interest_GetCountryInterestListCompleted As Interest_GetCountryInterestListCompletedEventHandler
        
        '''<remarks/>
        Public Event Interest_GetInterestListCompleted As Interest_GetInterestListCompletedEventHandler
        
        '''<remarks/>
        Public Event Interest_GetUpdateListCompleted As Interest_GetUpdateListCompletedEventHandler
        
        '''<remarks/>
        Public Event HasUpdateCompleted As HasUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUpdateSizeCompleted As GetUpdateSizeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUpdateContentCompleted As GetUpdateContentCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUpdateVersionInfoCompleted As GetUpdateVersionInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event PingCompleted As PingCompletedEventHandler
        
        '''<remarks/>
        Public Event IsSubscriptedCompleted As IsSubscriptedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSubscriptionInfoCompleted As GetSubscriptionInfoCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/Interest_GetCountryList", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Interest_GetCountryList() As System.Data.DataTable
            ' Invoke finds the SOAP action and namespaces from the attributes on this method,
            ' using the name passed here. The empty array means the request has no body
            ' parameters. The call blocks until the response arrives. results(0) is the
            ' deserialized return value, and a SOAP fault comes back from Invoke as an exception
            ' instead.
            Dim results() As Object = Me.Invoke("Interest_GetCountryList", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Interest_GetCountryListAsync()
            ' Passes Nothing as the user state. The completion event then reports Nothing in
            ' UserState, and the call cannot be told apart from other calls made without a state.
            Me.Interest_GetCountryListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Interest_GetCountryListAsync(ByVal userState As Object)
            ' The delegate is created lazily on the first async call and then kept in the field.
            If (Me.Interest_GetCountryListOperationCompleted Is Nothing) Then
                Me.Interest_GetCountryListOperationCompleted = AddressOf Me.OnInterest_GetCountryListOperationCompleted
            End If
            ' Returns at once. The userState travels with the request and comes back in the event
            ' args, and CancelAsync uses the same object to find this call.
            Me.InvokeAsync("Interest_GetCountryList", New Object(-1) {}, Me.Interest_GetCountryListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async request ends. Results, Error and Cancelled come from the base
        ''' class's InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnInterest_GetCountryListOperationCompleted(ByVal arg As Object)
            ' Interest_GetCountryListCompletedEvent is the backing delegate Visual Basic creates
            ' for the event. If no handler is attached, the result is dropped without building
            ' event args.
            If (Not (Me.Interest_GetCountryListCompletedEvent) Is Nothing) Then
                ' The base class always passes an InvokeCompletedEventArgs as the Object argument,
                ' so this cast relies on that contract.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Interest_GetCountryListCompleted(Me, New Interest_GetCountryListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/Interest_GetCountryInterestList", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Interest_GetCountryInterestList() As System.Data.DataTable
            ' Follows the same request pattern as Interest_GetCountryList, including no parameters
            ' and no SOAP header. Only the operation name and the returned table differ.
            Dim results() As Object = Me.Invoke("Interest_GetCountryInterestList", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Interest_GetCountryInterestListAsync()
            ' Convenience overload that forwards a Nothing user state.
            Me.Interest_GetCountryInterestListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Interest_GetCountryInterestListAsync(ByVal userState As Object)
            If (Me.Interest_GetCountryInterestListOperationCompleted Is Nothing) Then
                Me.Interest_GetCountryInterestListOperationCompleted = AddressOf Me.OnInterest_GetCountryInterestListOperationCompleted
            End If
            ' Uses the callback created just above. A handler attached to
            ' Interest_GetCountryInterestListCompleted receives the table or the error.
            Me.InvokeAsync("Interest_GetCountryInterestList", New Object(-1) {}, Me.Interest_GetCountryInterestListOperationCompleted, userState)
        End Sub
        
        Private Sub OnInterest_GetCountryInterestListOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is attached to Interest_GetCountryInterestListCompleted.
            If (Not (Me.Interest_GetCountryInterestListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Interest_GetCountryInterestListCompleted(Me, New Interest_GetCountryInterestListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/Interest_GetInterestList", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Interest_GetInterestList(ByVal HeadGuid As String) As System.Data.DataTable
            ' HeadGuid is the only body parameter, and its position in the array must match the
            ' parameter order declared on this method. Because of SoapHeaderAttribute, the current
            ' HeaderSettingsValue is also sent with this request.
            Dim results() As Object = Me.Invoke("Interest_GetInterestList", New Object() {HeadGuid})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Interest_GetInterestListAsync(ByVal HeadGuid As String)
            ' Keeps the HeadGuid argument and supplies Nothing as the user state.
            Me.Interest_GetInterestListAsync(HeadGuid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Interest_GetInterestListAsync(ByVal HeadGuid As String, ByVal userState As Object)
            If (Me.Interest_GetInterestListOperationCompleted Is Nothing) Then
                Me.Interest_GetInterestListOperationCompleted = AddressOf Me.OnInterest_GetInterestListOperationCompleted
            End If
            ' The array is built per call, so each pending request carries its own HeadGuid value.
            Me.InvokeAsync("Interest_GetInterestList", New Object() {HeadGuid}, Me.Interest_GetInterestListOperationCompleted, userState)
        End Sub
        
        Private Sub OnInterest_GetInterestListOperationCompleted(ByVal arg As Object)
            ' Raises Interest_GetInterestListCompleted only when a handler is attached. Callers
            ' should check Error and Cancelled before reading the result.
            If (Not (Me.Interest_GetInterestListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Interest_GetInterestListCompleted(Me, New Interest_GetInterestListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/Interest_GetUpdateList", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Interest_GetUpdateList() As System.Data.DataTable
            ' Has no body parameters but still sends the HeaderSettingsValue header, unlike
            ' Interest_GetCountryList.
            Dim results() As Object = Me.Invoke("Interest_GetUpdateList", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Interest_GetUpdateListAsync()
            ' Delegates with a Nothing user state.
            Me.Interest_GetUpdateListAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Interest_GetUpdateListAsync(ByVal userState As Object)
            If (Me.Interest_GetUpdateListOperationCompleted Is Nothing) Then
                Me.Interest_GetUpdateListOperationCompleted = AddressOf Me.OnInterest_GetUpdateListOperationCompleted
            End If
            ' The completion for this request goes through
            ' OnInterest_GetUpdateListOperationCompleted.
            Me.InvokeAsync("Interest_GetUpdateList", New Object(-1) {}, Me.Interest_GetUpdateListOperationCompleted, userState)
        End Sub
        
        Private Sub OnInterest_GetUpdateListOperationCompleted(ByVal arg As Object)
            ' The event args are built only when Interest_GetUpdateListCompleted has a handler.
            If (Not (Me.Interest_GetUpdateListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Interest_GetUpdateListCompleted(Me, New Interest_GetUpdateListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/HasUpdate", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasUpdate() As Boolean
            ' Sends the HeaderSettingsValue header. If results(0) were Nothing, CType to Boolean
            ' would give False, so a missing value reads the same as a negative answer.
            Dim results() As Object = Me.Invoke("HasUpdate", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasUpdateAsync()
            ' Forwards a Nothing user state.
            Me.HasUpdateAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasUpdateAsync(ByVal userState As Object)
            If (Me.HasUpdateOperationCompleted Is Nothing) Then
                Me.HasUpdateOperationCompleted = AddressOf Me.OnHasUpdateOperationCompleted
            End If
            ' Starts the request without waiting. The Boolean result arrives through
            ' HasUpdateCompleted.
            Me.InvokeAsync("HasUpdate", New Object(-1) {}, Me.HasUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasUpdateOperationCompleted(ByVal arg As Object)
            ' Nothing happens on completion unless HasUpdateCompleted has a handler.
            If (Not (Me.HasUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HasUpdateCompleted(Me, New HasUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/GetUpdateSize", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpdateSize(ByVal Compressed As Boolean) As Long
            ' The Boolean argument is sent as the request's single parameter, and the header goes
            ' with it. CType to Long turns a Nothing result into 0.
            Dim results() As Object = Me.Invoke("GetUpdateSize", New Object() {Compressed})
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUpdateSizeAsync(ByVal Compressed As Boolean)
            ' Passes the Compressed flag through unchanged, with a Nothing user state.
            Me.GetUpdateSizeAsync(Compressed, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUpdateSizeAsync(ByVal Compressed As Boolean, ByVal userState As Object)
            If (Me.GetUpdateSizeOperationCompleted Is Nothing) Then
                Me.GetUpdateSizeOperationCompleted = AddressOf Me.OnGetUpdateSizeOperationCompleted
            End If
            ' The Compressed value is captured in the array when this line runs. Changing the
            ' caller's variable afterwards does not affect the pending request.
            Me.InvokeAsync("GetUpdateSize", New Object() {Compressed}, Me.GetUpdateSizeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUpdateSizeOperationCompleted(ByVal arg As Object)
            ' Raises GetUpdateSizeCompleted only if a handler is attached.
            If (Not (Me.GetUpdateSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUpdateSizeCompleted(Me, New GetUpdateSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/GetUpdateContent", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue")>  _
        Public Function GetUpdateContent(ByVal Compressed As Boolean) As System.Xml.XmlNode
            ' Returns raw XML as an XmlNode rather than a typed object, so the caller must read
            ' the node's contents itself. The same Compressed argument as in GetUpdateSize is
            ' sent, along with the header.
            Dim results() As Object = Me.Invoke("GetUpdateContent", New Object() {Compressed})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUpdateContentAsync(ByVal Compressed As Boolean)
            ' Forwards to the two-argument overload with a Nothing user state.
            Me.GetUpdateContentAsync(Compressed, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUpdateContentAsync(ByVal Compressed As Boolean, ByVal userState As Object)
            If (Me.GetUpdateContentOperationCompleted Is Nothing) Then
                Me.GetUpdateContentOperationCompleted = AddressOf Me.OnGetUpdateContentOperationCompleted
            End If
            ' Starts a GetUpdateContent request whose result is delivered through
            ' GetUpdateContentCompleted.
            Me.InvokeAsync("GetUpdateContent", New Object() {Compressed}, Me.GetUpdateContentOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUpdateContentOperationCompleted(ByVal arg As Object)
            ' When nobody is listening on GetUpdateContentCompleted, the completed result is
            ' discarded.
            If (Not (Me.GetUpdateContentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUpdateContentCompleted(Me, New GetUpdateContentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/GetUpdateVersionInfo", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpdateVersionInfo() As System.Xml.XmlNode
            ' Sends only the header and returns the response as an XmlNode for the caller to read.
            Dim results() As Object = Me.Invoke("GetUpdateVersionInfo", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUpdateVersionInfoAsync()
            ' Supplies a Nothing user state.
            Me.GetUpdateVersionInfoAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUpdateVersionInfoAsync(ByVal userState As Object)
            If (Me.GetUpdateVersionInfoOperationCompleted Is Nothing) Then
                Me.GetUpdateVersionInfoOperationCompleted = AddressOf Me.OnGetUpdateVersionInfoOperationCompleted
            End If
            ' Runs the GetUpdateVersionInfo request in the background with the lazily created
            ' callback.
            Me.InvokeAsync("GetUpdateVersionInfo", New Object(-1) {}, Me.GetUpdateVersionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUpdateVersionInfoOperationCompleted(ByVal arg As Object)
            ' Event args are built only when GetUpdateVersionInfoCompleted has a handler.
            If (Not (Me.GetUpdateVersionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUpdateVersionInfoCompleted(Me, New GetUpdateVersionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/Ping", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Ping() As Boolean
            ' Ping has no SoapHeaderAttribute, so it is sent without HeaderSettingsValue and does
            ' not depend on it being set. A Nothing result would convert to False.
            Dim results() As Object = Me.Invoke("Ping", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PingAsync()
            ' Forwards a Nothing user state.
            Me.PingAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PingAsync(ByVal userState As Object)
            If (Me.PingOperationCompleted Is Nothing) Then
                Me.PingOperationCompleted = AddressOf Me.OnPingOperationCompleted
            End If
            ' Starts Ping asynchronously. Its Boolean result comes back through PingCompleted.
            Me.InvokeAsync("Ping", New Object(-1) {}, Me.PingOperationCompleted, userState)
        End Sub
        
        Private Sub OnPingOperationCompleted(ByVal arg As Object)
            ' Does nothing if PingCompleted has no handler.
            If (Not (Me.PingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PingCompleted(Me, New PingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/IsSubscripted", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue")>  _
        Public Function IsSubscripted() As Boolean
            ' Sends the header with no body parameters and converts the reply to Boolean, where
            ' Nothing becomes False.
            Dim results() As Object = Me.Invoke("IsSubscripted", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsSubscriptedAsync()
            ' Passes Nothing as the user state.
            Me.IsSubscriptedAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsSubscriptedAsync(ByVal userState As Object)
            If (Me.IsSubscriptedOperationCompleted Is Nothing) Then
                Me.IsSubscriptedOperationCompleted = AddressOf Me.OnIsSubscriptedOperationCompleted
            End If
            ' Starts IsSubscripted in the background. Its completion goes through
            ' OnIsSubscriptedOperationCompleted.
            Me.InvokeAsync("IsSubscripted", New Object(-1) {}, Me.IsSubscriptedOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsSubscriptedOperationCompleted(ByVal arg As Object)
            ' IsSubscriptedCompleted is raised only when a handler is attached.
            If (Not (Me.IsSubscriptedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsSubscriptedCompleted(Me, New IsSubscriptedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HeaderSettingsValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.jalnoro.hr/GetSubscriptionInfo", RequestNamespace:="http://www.jalnoro.hr/", ResponseNamespace:="http://www.jalnoro.hr/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubscriptionInfo() As System.Xml.XmlNode
            ' Sends the header and returns the subscription data as an XmlNode rather than a typed
            ' object.
            Dim results() As Object = Me.Invoke("GetSubscriptionInfo", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSubscriptionInfoAsync()
            ' Forwards with a Nothing user state.
            Me.GetSubscriptionInfoAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSubscriptionInfoAsync(ByVal userState As Object)
            If (Me.GetSubscriptionInfoOperationCompleted Is Nothing) Then
                Me.GetSubscriptionInfoOperationCompleted = AddressOf Me.OnGetSubscriptionInfoOperationCompleted
            End If
            ' Starts GetSubscriptionInfo asynchronously, with the same lazily created callback
            ' pattern as the other operations.
            Me.InvokeAsync("GetSubscriptionInfo", New Object(-1) {}, Me.GetSubscriptionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSubscriptionInfoOperationCompleted(ByVal arg As Object)
            ' Raises GetSubscriptionInfoCompleted only when it has a handler.
            If (Not (Me.GetSubscriptionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSubscriptionInfoCompleted(Me, New GetSubscriptionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes straight to the base class, which looks up the pending call by the same
            ' userState object given to the Async method. Calls started through the one-argument
            ' overloads were given Nothing as their state.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port falls back to the scheme's default port when none is written, so an address
            ' without a port is compared using 80 for http or 443 for https.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
