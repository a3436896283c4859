' Wraps a SOAP web service that accepts error reports, with two operations, Report and the longer
' ReportEx, each offered as a blocking call and as an event-based asynchronous call. Blocking
' calls pass their arguments as an ordered object array to the base Invoke and cast the first
' returned element to Boolean. Asynchronous calls hand the same array to InvokeAsync along with a
' callback created on first use. That callback wraps the base completion data in a typed
' event-args class and raises the matching Completed event. The constructor and the Url and
' UseDefaultCredentials setters share one flag, so credentials switched on automatically for a
' localhost endpoint are switched off again when the URL moves elsewhere, unless a caller chose
' them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValmelorServices
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1318"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BugReportSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class BugReport
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback for ReportEx completions; Nothing until the first ReportExAsync call creates
        ''' it, then reused by every later call.
        ''' </summary>
        Private ReportExOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for Report completions, created on first use in the same way as the ReportEx
        ''' one.
        ''' </summary>
        Private ReportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials or the starting URL is not a
        ''' localhost one; while it is False, the Url setter may turn default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The URL comes from application settings and is assigned through the shadowing Url
            ' setter below.
            Me.Url = Global.Valmelor.Settings.Default.Biorhythms_Plus__ValmelorServices_BugReport
            ' A localhost endpoint on port 1024 or above is given the current user's credentials
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The property setter just set the flag to True; resetting it marks these
                ' credentials as automatic, so a later move to a remote URL can withdraw them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other URL counts as an explicit choice, so later URL changes leave
                ' UseDefaultCredentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that leaving a localhost endpoint can also withdraw default
        ''' credentials that were turned on automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three hold: the current URL is localhost,
                ' no caller set them, and the new URL is not localhost. For example, moving from
                ' localhost port 8080 to a remote host clears them, while moving between two
                ' localhost ports keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment marks the choice as explicit, which stops the Url setter from overriding
        ''' it; the constructor resets the flag afterwards for its own automatic assignment.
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
        Public Event ReportExCompleted As ReportExCompletedEventHandler
        
        '''<remarks/>
        Public Event ReportCompleted As ReportCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReportEx", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReportEx(ByVal aPID As Integer, ByVal aED As Integer, ByVal aVMaj As Integer, ByVal aVMin As Integer, ByVal aVBuild As Integer, ByVal aVRevision As Integer, ByVal aType As String, ByVal aMessage As String, ByVal aTargetSite As String, ByVal aSource As String, ByVal aStackTrace As String, ByVal aInType As String, ByVal aInMessage As String, ByVal aInTargetSite As String, ByVal aInSource As String, ByVal aInStackTrace As String, ByVal aCID As String, ByVal aOS As String, ByVal aOSVersion As String, ByVal aFreeRAM As Long, ByVal aNETVersion As String) As Boolean
            ' The array order must match this method's parameter list, since values are matched by
            ' position to the parameters the SOAP attribute describes; the service's Boolean
            ' answer is the first result element.
            Dim results() As Object = Me.Invoke("ReportEx", New Object() {aPID, aED, aVMaj, aVMin, aVBuild, aVRevision, aType, aMessage, aTargetSite, aSource, aStackTrace, aInType, aInMessage, aInTargetSite, aInSource, aInStackTrace, aCID, aOS, aOSVersion, aFreeRAM, aNETVersion})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReportExAsync(ByVal aPID As Integer, ByVal aED As Integer, ByVal aVMaj As Integer, ByVal aVMin As Integer, ByVal aVBuild As Integer, ByVal aVRevision As Integer, ByVal aType As String, ByVal aMessage As String, ByVal aTargetSite As String, ByVal aSource As String, ByVal aStackTrace As String, ByVal aInType As String, ByVal aInMessage As String, ByVal aInTargetSite As String, ByVal aInSource As String, ByVal aInStackTrace As String, ByVal aCID As String, ByVal aOS As String, ByVal aOSVersion As String, ByVal aFreeRAM As Long, ByVal aNETVersion As String)
            ' Overload without user state; with Nothing as the state, completions cannot be told
            ' apart by UserState.
            Me.ReportExAsync(aPID, aED, aVMaj, aVMin, aVBuild, aVRevision, aType, aMessage, aTargetSite, aSource, aStackTrace, aInType, aInMessage, aInTargetSite, aInSource, aInStackTrace, aCID, aOS, aOSVersion, aFreeRAM, aNETVersion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReportExAsync(ByVal aPID As Integer, ByVal aED As Integer, ByVal aVMaj As Integer, ByVal aVMin As Integer, ByVal aVBuild As Integer, ByVal aVRevision As Integer, ByVal aType As String, ByVal aMessage As String, ByVal aTargetSite As String, ByVal aSource As String, ByVal aStackTrace As String, ByVal aInType As String, ByVal aInMessage As String, ByVal aInTargetSite As String, ByVal aInSource As String, ByVal aInStackTrace As String, ByVal aCID As String, ByVal aOS As String, ByVal aOSVersion As String, ByVal aFreeRAM As Long, ByVal aNETVersion As String, ByVal userState As Object)
            ' The delegate is built once and cached in the field, so repeated calls share one
            ' callback.
            If (Me.ReportExOperationCompleted Is Nothing) Then
                Me.ReportExOperationCompleted = AddressOf Me.OnReportExOperationCompleted
            End If
            ' Returns at once, and the result later arrives through OnReportExOperationCompleted;
            ' userState identifies this call to CancelAsync and comes back in the event args.
            Me.InvokeAsync("ReportEx", New Object() {aPID, aED, aVMaj, aVMin, aVBuild, aVRevision, aType, aMessage, aTargetSite, aSource, aStackTrace, aInType, aInMessage, aInTargetSite, aInSource, aInStackTrace, aCID, aOS, aOSVersion, aFreeRAM, aNETVersion}, Me.ReportExOperationCompleted, userState)
        End Sub
        
        Private Sub OnReportExOperationCompleted(ByVal arg As Object)
            ' ReportExCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' ReportExCompleted event; with no handler attached, the completion is dropped.
            If (Not (Me.ReportExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed on from the base args so a handler can
                ' check them before reading Result.
                RaiseEvent ReportExCompleted(Me, New ReportExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Report", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Report(ByVal aPID As Integer, ByVal aED As Integer, ByVal aVMaj As Integer, ByVal aVMin As Integer, ByVal aVBuild As Integer, ByVal aVRevision As Integer, ByVal aType As String, ByVal aMessage As String, ByVal aTargetSite As String, ByVal aSource As String, ByVal aStackTrace As String, ByVal aInType As String, ByVal aInMessage As String, ByVal aInTargetSite As String, ByVal aInSource As String, ByVal aInStackTrace As String) As Boolean
            ' Same call shape as ReportEx, but with only the first sixteen values.
            Dim results() As Object = Me.Invoke("Report", New Object() {aPID, aED, aVMaj, aVMin, aVBuild, aVRevision, aType, aMessage, aTargetSite, aSource, aStackTrace, aInType, aInMessage, aInTargetSite, aInSource, aInStackTrace})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReportAsync(ByVal aPID As Integer, ByVal aED As Integer, ByVal aVMaj As Integer, ByVal aVMin As Integer, ByVal aVBuild As Integer, ByVal aVRevision As Integer, ByVal aType As String, ByVal aMessage As String, ByVal aTargetSite As String, ByVal aSource As String, ByVal aStackTrace As String, ByVal aInType As String, ByVal aInMessage As String, ByVal aInTargetSite As String, ByVal aInSource As String, ByVal aInStackTrace As String)
            ' Overload without user state, forwarding Nothing as the state.
            Me.ReportAsync(aPID, aED, aVMaj, aVMin, aVBuild, aVRevision, aType, aMessage, aTargetSite, aSource, aStackTrace, aInType, aInMessage, aInTargetSite, aInSource, aInStackTrace, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReportAsync(ByVal aPID As Integer, ByVal aED As Integer, ByVal aVMaj As Integer, ByVal aVMin As Integer, ByVal aVBuild As Integer, ByVal aVRevision As Integer, ByVal aType As String, ByVal aMessage As String, ByVal aTargetSite As String, ByVal aSource As String, ByVal aStackTrace As String, ByVal aInType As String, ByVal aInMessage As String, ByVal aInTargetSite As String, ByVal aInSource As String, ByVal aInStackTrace As String, ByVal userState As Object)
            ' Creates the Report callback once and caches it, as ReportExAsync does for its own.
            If (Me.ReportOperationCompleted Is Nothing) Then
                Me.ReportOperationCompleted = AddressOf Me.OnReportOperationCompleted
            End If
            Me.InvokeAsync("Report", New Object() {aPID, aED, aVMaj, aVMin, aVBuild, aVRevision, aType, aMessage, aTargetSite, aSource, aStackTrace, aInType, aInMessage, aInTargetSite, aInSource, aInStackTrace}, Me.ReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous Report call finishes and raises ReportCompleted only if a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnReportOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReportCompleted(Me, New ReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call that was started with the same userState
            ' object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for host localhost, compared without regard to case, on port 1024 or
        ''' higher. A URL with no explicit port uses the scheme default (80 for http), so it returns
        ''' False, as does a host written as an IP address.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string
            ' rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1318"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReportExCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from the base completion; element 0 holds the service's Boolean answer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws InvalidOperationException if the call was cancelled and
                ' TargetInvocationException wrapping Error if it failed, so results is read only
                ' after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1318"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for Report completions, laid out like the ReportEx one.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The same cancellation and error checks guard the read of element 0 here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
