Imports System.Web

Namespace Pelravia.Bank

    ''' <summary>
    ''' The signed-in user, as the session keeps it.
    ''' </summary>
    Public Class SessionUser
        Public Property UserId As Integer
    End Class

    ''' <summary>
    ''' The signed-in user and the selected account's org element, kept in the ASP.NET session.
    ''' </summary>
    Public NotInheritable Class SessionHelper

        Public Shared Property User As SessionUser
            Get
                Return CType(HttpContext.Current.Session("SessionHelper_User"), SessionUser)
            End Get
            Set(ByVal value As SessionUser)
                HttpContext.Current.Session("SessionHelper_User") = value
            End Set
        End Property

        Public Shared Property SelectedAccountOrgElementId As Integer
            Get
                Return CInt(HttpContext.Current.Session("SessionHelper_SelectedAccountOrgElementId"))
            End Get
            Set(ByVal value As Integer)
                HttpContext.Current.Session("SessionHelper_SelectedAccountOrgElementId") = value
            End Set
        End Property

    End Class

End Namespace
