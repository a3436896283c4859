' Event handler delegate types for completion of the Report and ReportEx web service calls; each
' receives the sender and its own completed-event arguments.
Namespace ValmelorServices
    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "2.0.50727.1318")> _
    Public Delegate Sub ReportCompletedEventHandler(ByVal sender As Object, ByVal e As ReportCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "2.0.50727.1318")> _
    Public Delegate Sub ReportExCompletedEventHandler(ByVal sender As Object, ByVal e As ReportExCompletedEventArgs)
End Namespace
