' Stand-in for the larger help desk site's sign-in, which this repository does not hold. It signs each
' new session in as the user and customer named by the HelpDesk.UserId and HelpDesk.CustomerId settings
' in web.config, with that customer's accounts from HelpDeskData.xml.
Imports System.Configuration
Imports System.Web
Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank

Namespace Stubs

    Public Class SignInModule
        Implements IHttpModule

        Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
            AddHandler application.PostAcquireRequestState, AddressOf SignIn
        End Sub

        Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
            Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
            If session Is Nothing OrElse session("HelpDesk_AccountList") IsNot Nothing Then Return
            Dim customerId As String = ConfigurationManager.AppSettings("HelpDesk.CustomerId")
            Dim accountList As New DataSet()
            accountList.Tables.Add(New DataView(RequestClient.Data.Tables("Customer"), "CustomerId = '" & customerId & "'", "", DataViewRowState.CurrentRows).ToTable("Customer"))
            accountList.Tables.Add(New DataView(RequestClient.Data.Tables("Account"), "CustomerId = '" & customerId & "'", "", DataViewRowState.CurrentRows).ToTable("Account"))
            Dim customer As DataRow = accountList.Tables("Customer").Rows(0)
            SessionHelper.User = New SessionUser With {.UserId = CInt(ConfigurationManager.AppSettings("HelpDesk.UserId"))}
            SessionHelper.SelectedAccountOrgElementId = CInt(customer("OrgElementId"))
            session("HelpDesk_AccountId") = CInt(customer("HostAccountId"))
            session("HelpDesk_AccountList") = accountList
        End Sub

        Public Sub Dispose() Implements IHttpModule.Dispose
        End Sub

    End Class

End Namespace
