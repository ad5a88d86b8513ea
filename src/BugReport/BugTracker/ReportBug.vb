Option Strict On
Option Explicit On


Namespace BugTracker

    'Client proxy of the bug tracker's ReportBug web service; the address is the setting BugReport_BugTracker_ReportBug.
    <System.Web.Services.WebServiceBindingAttribute(Name:="ReportBugSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class ReportBug
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Url is copied from the setting only here, so a later change to the setting reaches only
        ''' proxies created after this one.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = My.Settings.BugReport_BugTracker_ReportBug
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Report", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function Report(ByVal domain As String, ByVal login As String, ByVal computer As String, ByVal application As String, ByVal message As String, ByVal stack As String) As Boolean
            ' Invoke blocks until the reply arrives and throws on a transport error or SOAP fault;
            ' the six values are sent in this order as child elements of Report, and results(0)
            ' holds ReportResult.
            Dim results() As Object = Me.Invoke("Report", New Object() {domain, login, computer, application, message, stack})
            Return CType(results(0), Boolean)
        End Function
    End Class
End Namespace
