' Client-side proxy that exposes a remote SOAP web service as ordinary methods of one class, built
' on SoapHttpClientProtocol. Every remote operation comes in three forms: a blocking function that
' calls Invoke and casts the first result, a pair of ...Async overloads that start InvokeAsync,
' and a private completion handler that turns the base class's InvokeCompletedEventArgs into a
' typed event argument and raises the matching ...Completed event. Each operation keeps its own
' SendOrPostCallback field, created on its first asynchronous call and reused afterwards. The
' shadowed Url and UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly
' flag with the constructor. Through that flag, default Windows credentials switched on
' automatically for a localhost URL are switched off again when the URL moves elsewhere, unless
' the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization


''' <summary>
''' The XmlInclude attributes tell the XmlSerializer about StatGeneralItem, StatDateTimeItem and
''' StatGeneralRegionalItem, so that instances of these types can be read from or written to
''' responses where a different declared type appears. WebServiceBinding names the SOAP binding that
''' the operations below belong to, and DebuggerStepThrough makes the debugger step over this
''' class's code instead of into it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://br.st/"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(StatGeneralItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(StatDateTimeItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(StatGeneralRegionalItem))>  _
Public Class Service
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for the asynchronous URLGenerateAlias call; it stays Nothing until
    ''' URLGenerateAliasAsync first runs, which then stores one delegate that later calls reuse.
    ''' Each of the fields below does the same for its own operation.
    ''' </summary>
    Private URLGenerateAliasOperationCompleted As System.Threading.SendOrPostCallback
    
    Private URLGenerateMyAliasOperationCompleted As System.Threading.SendOrPostCallback
    
    Private URLGetAliasDetailsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsDateTimeListBasicOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsDateTimeListCountryRegionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsDateTimeListDomainPathOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsCountrySummaryOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsDomainSummaryOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsCountryRegionSummaryOperationCompleted As System.Threading.SendOrPostCallback
    
    Private StatsDomainPathSummaryOperationCompleted As System.Threading.SendOrPostCallback
    
    Private Comment_AddOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Shared by the constructor and both shadowed properties. It is False only while default
    ''' credentials are on because the constructor found a local URL. Once it is True, for a remote
    ''' starting URL or after any assignment to UseDefaultCredentials, the Url setter no longer
    ''' changes credentials.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' The starting endpoint comes from application settings. This assignment runs this class's own
    ''' Url setter, not only the base one.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.Url = My.MySettings.Default.TwitterVB_st_br_Service
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Assigning through the shadowed property also sets the flag to True, so the next line
            ' must come after it to mark the credential choice as automatic again. If the two
            ' lines were swapped, the Url setter could never undo it.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For a non-local starting URL, the credentials keep the base class default, and the
            ' flag's True value stops later Url changes from touching them.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Declared Shadows, so this logic runs only when the proxy is used through a variable of this
    ''' class's type. A call made through a SoapHttpClientProtocol or base-type reference goes
    ''' straight to the base property.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes MyBase.UseDefaultCredentials directly rather than the shadowed property,
                ' so the flag stays False and the choice is still treated as automatic.
                MyBase.UseDefaultCredentials = false
            End If
            ' The new value is stored only after the old MyBase.Url has been examined above,
            ' because the test needs both the old and the new address.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any assignment here, even one that repeats the current value, counts as the caller's
    ''' explicit choice and permanently stops the Url setter from overriding credentials.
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
    
    ''' <summary>
    ''' Each ...Completed event is raised only from its private On...OperationCompleted handler,
    ''' after the matching ...Async call has finished, failed or been cancelled. Handlers receive
    ''' the result, error, cancellation state and userState through the operation's own event-args
    ''' type.
    ''' </summary>
    Public Event URLGenerateAliasCompleted As URLGenerateAliasCompletedEventHandler
    
    Public Event URLGenerateMyAliasCompleted As URLGenerateMyAliasCompletedEventHandler
    
    Public Event URLGetAliasDetailsCompleted As URLGetAliasDetailsCompletedEventHandler
    
    Public Event StatsDateTimeListBasicCompleted As StatsDateTimeListBasicCompletedEventHandler
    
    Public Event StatsDateTimeListCountryRegionCompleted As StatsDateTimeListCountryRegionCompletedEventHandler
    
    Public Event StatsDateTimeListDomainPathCompleted As StatsDateTimeListDomainPathCompletedEventHandler
    
    Public Event StatsCountrySummaryCompleted As StatsCountrySummaryCompletedEventHandler
    
    Public Event StatsDomainSummaryCompleted As StatsDomainSummaryCompletedEventHandler
    
    Public Event StatsCountryRegionSummaryCompleted As StatsCountryRegionSummaryCompletedEventHandler
    
    Public Event StatsDomainPathSummaryCompleted As StatsDomainPathSummaryCompletedEventHandler
    
    Public Event Comment_AddCompleted As Comment_AddCompletedEventHandler
    
    ''' <summary>
    ''' The action string in SoapDocumentMethod and the operation name passed to Invoke must match
    ''' this method. The base class reads this method's attribute and signature to build the
    ''' wrapped, literal request body.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/URLGenerateAlias", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function URLGenerateAlias(ByVal URL As String, ByVal CustomAlias As String, ByVal apiKey As String) As GenerationResult
        ' Invoke pairs the array elements with the parameters by position, so the array must list
        ' them in the signature's order. A SOAP fault or transport failure surfaces here as an
        ' exception thrown by Invoke, not as a Nothing result.
        Dim results() As Object = Me.Invoke("URLGenerateAlias", New Object() {URL, CustomAlias, apiKey})
        ' results(0) holds the return value of the response; a GenerationResult is cast from it,
        ' and Nothing comes through unchanged.
        Return CType(results(0),GenerationResult)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. Completion handlers then cannot tell
    ''' such calls apart by their state object.
    ''' </summary>
    Public Overloads Sub URLGenerateAliasAsync(ByVal URL As String, ByVal CustomAlias As String, ByVal apiKey As String)
        Me.URLGenerateAliasAsync(URL, CustomAlias, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once; the result arrives later through URLGenerateAliasCompleted. userState is
    ''' handed back unchanged in the event arguments and is also the key that CancelAsync uses.
    ''' </summary>
    Public Overloads Sub URLGenerateAliasAsync(ByVal URL As String, ByVal CustomAlias As String, ByVal apiKey As String, ByVal userState As Object)
        ' Lazy creation means the delegate is made once per proxy instance and not on every call.
        If (Me.URLGenerateAliasOperationCompleted Is Nothing) Then
            Me.URLGenerateAliasOperationCompleted = AddressOf Me.OnURLGenerateAliasOperationCompleted
        End If
        Me.InvokeAsync("URLGenerateAlias", New Object() {URL, CustomAlias, apiKey}, Me.URLGenerateAliasOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the base class when the async call ends. arg is always an InvokeCompletedEventArgs
    ''' built by InvokeAsync, which is why the CType cast is expected to succeed.
    ''' </summary>
    Private Sub OnURLGenerateAliasOperationCompleted(ByVal arg As Object)
        ' URLGenerateAliasCompletedEvent is the backing field that Visual Basic creates for the
        ' event. Checking it for Nothing skips building the argument object when no handler is
        ' attached, and the result is then discarded.
        If (Not (Me.URLGenerateAliasCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on together with Error, Cancelled and UserState.
            ' Reading the typed result is left to the event-args class.
            RaiseEvent URLGenerateAliasCompleted(Me, New URLGenerateAliasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as URLGenerateAlias, but the second value sent is sessionGUID instead of a custom
    ''' alias, and the result is again a GenerationResult.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/URLGenerateMyAlias", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function URLGenerateMyAlias(ByVal URL As String, ByVal sessionGUID As String, ByVal apiKey As String) As GenerationResult
        Dim results() As Object = Me.Invoke("URLGenerateMyAlias", New Object() {URL, sessionGUID, apiKey})
        Return CType(results(0),GenerationResult)
    End Function
    
    Public Overloads Sub URLGenerateMyAliasAsync(ByVal URL As String, ByVal sessionGUID As String, ByVal apiKey As String)
        Me.URLGenerateMyAliasAsync(URL, sessionGUID, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Each of the following asynchronous operations follows the same pattern: create the callback
    ''' once, then start InvokeAsync with the argument array in signature order.
    ''' </summary>
    Public Overloads Sub URLGenerateMyAliasAsync(ByVal URL As String, ByVal sessionGUID As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.URLGenerateMyAliasOperationCompleted Is Nothing) Then
            Me.URLGenerateMyAliasOperationCompleted = AddressOf Me.OnURLGenerateMyAliasOperationCompleted
        End If
        Me.InvokeAsync("URLGenerateMyAlias", New Object() {URL, sessionGUID, apiKey}, Me.URLGenerateMyAliasOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises URLGenerateMyAliasCompleted only if a handler is attached; otherwise the finished
    ''' call's result is dropped.
    ''' </summary>
    Private Sub OnURLGenerateMyAliasOperationCompleted(ByVal arg As Object)
        If (Not (Me.URLGenerateMyAliasCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent URLGenerateMyAliasCompleted(Me, New URLGenerateMyAliasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends only two values, aliasID and apiKey, and casts the first response element to
    ''' AliasInfo.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/URLGetAliasDetails", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function URLGetAliasDetails(ByVal aliasID As String, ByVal apiKey As String) As AliasInfo
        Dim results() As Object = Me.Invoke("URLGetAliasDetails", New Object() {aliasID, apiKey})
        Return CType(results(0),AliasInfo)
    End Function
    
    Public Overloads Sub URLGetAliasDetailsAsync(ByVal aliasID As String, ByVal apiKey As String)
        Me.URLGetAliasDetailsAsync(aliasID, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' The overload without userState forwards here with Nothing, so there is a single place where
    ''' the callback is created.
    ''' </summary>
    Public Overloads Sub URLGetAliasDetailsAsync(ByVal aliasID As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.URLGetAliasDetailsOperationCompleted Is Nothing) Then
            Me.URLGetAliasDetailsOperationCompleted = AddressOf Me.OnURLGetAliasDetailsOperationCompleted
        End If
        Me.InvokeAsync("URLGetAliasDetails", New Object() {aliasID, apiKey}, Me.URLGetAliasDetailsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base completion data into URLGetAliasDetailsCompletedEventArgs before raising
    ''' the event.
    ''' </summary>
    Private Sub OnURLGetAliasDetailsOperationCompleted(ByVal arg As Object)
        If (Not (Me.URLGetAliasDetailsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent URLGetAliasDetailsCompleted(Me, New URLGetAliasDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' timeZoneOffset is an Integer that is boxed into the Object array; the serializer writes it
    ''' using its declared Integer type from this signature.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsDateTimeListBasic", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsDateTimeListBasic(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal apiKey As String) As StatsDateTimeListResult
        Dim results() As Object = Me.Invoke("StatsDateTimeListBasic", New Object() {aliasID, interval, timeZoneOffset, apiKey})
        Return CType(results(0),StatsDateTimeListResult)
    End Function
    
    Public Overloads Sub StatsDateTimeListBasicAsync(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal apiKey As String)
        Me.StatsDateTimeListBasicAsync(aliasID, interval, timeZoneOffset, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' The array here must keep the four values in the same order as in the blocking
    ''' StatsDateTimeListBasic.
    ''' </summary>
    Public Overloads Sub StatsDateTimeListBasicAsync(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsDateTimeListBasicOperationCompleted Is Nothing) Then
            Me.StatsDateTimeListBasicOperationCompleted = AddressOf Me.OnStatsDateTimeListBasicOperationCompleted
        End If
        Me.InvokeAsync("StatsDateTimeListBasic", New Object() {aliasID, interval, timeZoneOffset, apiKey}, Me.StatsDateTimeListBasicOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handlers see the same StatsDateTimeListResult shape that the blocking call returns, wrapped
    ''' in the event arguments.
    ''' </summary>
    Private Sub OnStatsDateTimeListBasicOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsDateTimeListBasicCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsDateTimeListBasicCompleted(Me, New StatsDateTimeListBasicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds country and region after timeZoneOffset, and returns the same StatsDateTimeListResult
    ''' type as StatsDateTimeListBasic.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsDateTimeListCountryRegion", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsDateTimeListCountryRegion(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal country As String, ByVal region As String, ByVal apiKey As String) As StatsDateTimeListResult
        Dim results() As Object = Me.Invoke("StatsDateTimeListCountryRegion", New Object() {aliasID, interval, timeZoneOffset, country, region, apiKey})
        Return CType(results(0),StatsDateTimeListResult)
    End Function
    
    Public Overloads Sub StatsDateTimeListCountryRegionAsync(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal country As String, ByVal region As String, ByVal apiKey As String)
        Me.StatsDateTimeListCountryRegionAsync(aliasID, interval, timeZoneOffset, country, region, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Six values plus userState; a mistake in the array order would send values under the wrong
    ''' parameter names without any compile-time error, since the array is typed as Object.
    ''' </summary>
    Public Overloads Sub StatsDateTimeListCountryRegionAsync(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal country As String, ByVal region As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsDateTimeListCountryRegionOperationCompleted Is Nothing) Then
            Me.StatsDateTimeListCountryRegionOperationCompleted = AddressOf Me.OnStatsDateTimeListCountryRegionOperationCompleted
        End If
        Me.InvokeAsync("StatsDateTimeListCountryRegion", New Object() {aliasID, interval, timeZoneOffset, country, region, apiKey}, Me.StatsDateTimeListCountryRegionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised on completion only when StatsDateTimeListCountryRegionCompleted has a subscriber.
    ''' </summary>
    Private Sub OnStatsDateTimeListCountryRegionOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsDateTimeListCountryRegionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsDateTimeListCountryRegionCompleted(Me, New StatsDateTimeListCountryRegionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same layout as the country and region variant, with domain and path in the fourth and fifth
    ''' positions.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsDateTimeListDomainPath", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsDateTimeListDomainPath(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal domain As String, ByVal path As String, ByVal apiKey As String) As StatsDateTimeListResult
        Dim results() As Object = Me.Invoke("StatsDateTimeListDomainPath", New Object() {aliasID, interval, timeZoneOffset, domain, path, apiKey})
        Return CType(results(0),StatsDateTimeListResult)
    End Function
    
    Public Overloads Sub StatsDateTimeListDomainPathAsync(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal domain As String, ByVal path As String, ByVal apiKey As String)
        Me.StatsDateTimeListDomainPathAsync(aliasID, interval, timeZoneOffset, domain, path, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Reuses the StatsDateTimeListDomainPathOperationCompleted delegate after the first call on
    ''' this proxy.
    ''' </summary>
    Public Overloads Sub StatsDateTimeListDomainPathAsync(ByVal aliasID As String, ByVal interval As String, ByVal timeZoneOffset As Integer, ByVal domain As String, ByVal path As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsDateTimeListDomainPathOperationCompleted Is Nothing) Then
            Me.StatsDateTimeListDomainPathOperationCompleted = AddressOf Me.OnStatsDateTimeListDomainPathOperationCompleted
        End If
        Me.InvokeAsync("StatsDateTimeListDomainPath", New Object() {aliasID, interval, timeZoneOffset, domain, path, apiKey}, Me.StatsDateTimeListDomainPathOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the results in StatsDateTimeListDomainPathCompletedEventArgs before raising the event.
    ''' </summary>
    Private Sub OnStatsDateTimeListDomainPathOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsDateTimeListDomainPathCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsDateTimeListDomainPathCompleted(Me, New StatsDateTimeListDomainPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes no time-zone offset, unlike the date-time list calls, and returns a
    ''' StatsGeneralListResult.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsCountrySummary", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsCountrySummary(ByVal aliasID As String, ByVal interval As String, ByVal apiKey As String) As StatsGeneralListResult
        Dim results() As Object = Me.Invoke("StatsCountrySummary", New Object() {aliasID, interval, apiKey})
        Return CType(results(0),StatsGeneralListResult)
    End Function
    
    Public Overloads Sub StatsCountrySummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal apiKey As String)
        Me.StatsCountrySummaryAsync(aliasID, interval, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the country summary request; the outcome comes back only through
    ''' StatsCountrySummaryCompleted.
    ''' </summary>
    Public Overloads Sub StatsCountrySummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsCountrySummaryOperationCompleted Is Nothing) Then
            Me.StatsCountrySummaryOperationCompleted = AddressOf Me.OnStatsCountrySummaryOperationCompleted
        End If
        Me.InvokeAsync("StatsCountrySummary", New Object() {aliasID, interval, apiKey}, Me.StatsCountrySummaryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for StatsCountrySummary completion; it does nothing when no event subscriber exists.
    ''' </summary>
    Private Sub OnStatsCountrySummaryOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsCountrySummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsCountrySummaryCompleted(Me, New StatsCountrySummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same arguments and result type as StatsCountrySummary; only the operation name and action
    ''' differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsDomainSummary", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsDomainSummary(ByVal aliasID As String, ByVal interval As String, ByVal apiKey As String) As StatsGeneralListResult
        Dim results() As Object = Me.Invoke("StatsDomainSummary", New Object() {aliasID, interval, apiKey})
        Return CType(results(0),StatsGeneralListResult)
    End Function
    
    Public Overloads Sub StatsDomainSummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal apiKey As String)
        Me.StatsDomainSummaryAsync(aliasID, interval, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the StatsDomainSummaryOperationCompleted delegate and then starts the call.
    ''' </summary>
    Public Overloads Sub StatsDomainSummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsDomainSummaryOperationCompleted Is Nothing) Then
            Me.StatsDomainSummaryOperationCompleted = AddressOf Me.OnStatsDomainSummaryOperationCompleted
        End If
        Me.InvokeAsync("StatsDomainSummary", New Object() {aliasID, interval, apiKey}, Me.StatsDomainSummaryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts InvokeCompletedEventArgs into StatsDomainSummaryCompletedEventArgs for subscribers.
    ''' </summary>
    Private Sub OnStatsDomainSummaryOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsDomainSummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsDomainSummaryCompleted(Me, New StatsDomainSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' countryList is sent as one string exactly as given; this method neither splits nor checks
    ''' it. The result type is StatsGeneralRegionalListResult.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsCountryRegionSummary", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsCountryRegionSummary(ByVal aliasID As String, ByVal interval As String, ByVal countryList As String, ByVal apiKey As String) As StatsGeneralRegionalListResult
        Dim results() As Object = Me.Invoke("StatsCountryRegionSummary", New Object() {aliasID, interval, countryList, apiKey})
        Return CType(results(0),StatsGeneralRegionalListResult)
    End Function
    
    Public Overloads Sub StatsCountryRegionSummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal countryList As String, ByVal apiKey As String)
        Me.StatsCountryRegionSummaryAsync(aliasID, interval, countryList, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Keeps countryList in third position to match the blocking method's parameter order.
    ''' </summary>
    Public Overloads Sub StatsCountryRegionSummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal countryList As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsCountryRegionSummaryOperationCompleted Is Nothing) Then
            Me.StatsCountryRegionSummaryOperationCompleted = AddressOf Me.OnStatsCountryRegionSummaryOperationCompleted
        End If
        Me.InvokeAsync("StatsCountryRegionSummary", New Object() {aliasID, interval, countryList, apiKey}, Me.StatsCountryRegionSummaryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises StatsCountryRegionSummaryCompleted only if a handler is attached.
    ''' </summary>
    Private Sub OnStatsCountryRegionSummaryOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsCountryRegionSummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsCountryRegionSummaryCompleted(Me, New StatsCountryRegionSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' DomainList is passed as a single string, like countryList above, and the result is the same
    ''' regional list type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/StatsDomainPathSummary", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function StatsDomainPathSummary(ByVal aliasID As String, ByVal interval As String, ByVal DomainList As String, ByVal apiKey As String) As StatsGeneralRegionalListResult
        Dim results() As Object = Me.Invoke("StatsDomainPathSummary", New Object() {aliasID, interval, DomainList, apiKey})
        Return CType(results(0),StatsGeneralRegionalListResult)
    End Function
    
    Public Overloads Sub StatsDomainPathSummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal DomainList As String, ByVal apiKey As String)
        Me.StatsDomainPathSummaryAsync(aliasID, interval, DomainList, apiKey, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the domain-path summary request and returns immediately.
    ''' </summary>
    Public Overloads Sub StatsDomainPathSummaryAsync(ByVal aliasID As String, ByVal interval As String, ByVal DomainList As String, ByVal apiKey As String, ByVal userState As Object)
        If (Me.StatsDomainPathSummaryOperationCompleted Is Nothing) Then
            Me.StatsDomainPathSummaryOperationCompleted = AddressOf Me.OnStatsDomainPathSummaryOperationCompleted
        End If
        Me.InvokeAsync("StatsDomainPathSummary", New Object() {aliasID, interval, DomainList, apiKey}, Me.StatsDomainPathSummaryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for StatsDomainPathSummary; with no subscriber, the response is ignored.
    ''' </summary>
    Private Sub OnStatsDomainPathSummaryOperationCompleted(ByVal arg As Object)
        If (Not (Me.StatsDomainPathSummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent StatsDomainPathSummaryCompleted(Me, New StatsDomainPathSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the other operations, apiKey is fifth here, before ReplyToTweetID, so the argument
    ''' array below follows that position. tweetThisComment is sent as a String, not a Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://br.st/Comment_Add", RequestNamespace:="http://br.st/", ResponseNamespace:="http://br.st/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Comment_Add(ByVal aliasID As String, ByVal sessionGUID As String, ByVal tweetThisComment As String, ByVal comment As String, ByVal apiKey As String, ByVal ReplyToTweetID As String) As PushCommentResult
        Dim results() As Object = Me.Invoke("Comment_Add", New Object() {aliasID, sessionGUID, tweetThisComment, comment, apiKey, ReplyToTweetID})
        Return CType(results(0),PushCommentResult)
    End Function
    
    Public Overloads Sub Comment_AddAsync(ByVal aliasID As String, ByVal sessionGUID As String, ByVal tweetThisComment As String, ByVal comment As String, ByVal apiKey As String, ByVal ReplyToTweetID As String)
        Me.Comment_AddAsync(aliasID, sessionGUID, tweetThisComment, comment, apiKey, ReplyToTweetID, Nothing)
    End Sub
    
    ''' <summary>
    ''' All six values plus userState; the array must mirror the Comment_Add signature exactly.
    ''' </summary>
    Public Overloads Sub Comment_AddAsync(ByVal aliasID As String, ByVal sessionGUID As String, ByVal tweetThisComment As String, ByVal comment As String, ByVal apiKey As String, ByVal ReplyToTweetID As String, ByVal userState As Object)
        If (Me.Comment_AddOperationCompleted Is Nothing) Then
            Me.Comment_AddOperationCompleted = AddressOf Me.OnComment_AddOperationCompleted
        End If
        Me.InvokeAsync("Comment_Add", New Object() {aliasID, sessionGUID, tweetThisComment, comment, apiKey, ReplyToTweetID}, Me.Comment_AddOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds Comment_AddCompletedEventArgs from the base completion data and raises
    ''' Comment_AddCompleted.
    ''' </summary>
    Private Sub OnComment_AddOperationCompleted(ByVal arg As Object)
        If (Not (Me.Comment_AddCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Comment_AddCompleted(Me, New Comment_AddCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Forwards to the base class, which looks for a pending asynchronous call started with this
    ''' same userState. Calls started through the overloads that pass Nothing can only be matched by
    ''' passing Nothing here.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing, or the String.Empty instance, returns False before any Uri is built, so an
        ' unset URL never counts as local.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed string makes the Uri constructor throw UriFormatException.
        ' Because both the constructor and the Url setter call this method, such an exception
        ' propagates out of them.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class
