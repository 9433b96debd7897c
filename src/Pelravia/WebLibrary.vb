Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Pelravia.WebLibrary

    ''' <summary>
    ''' States a page puts its controls in with PageHelper.ResetControls.
    ''' </summary>
    Public Enum eControlState
        Disabled
        Enabled
        DisplayOnly
        ViewOnly
        Empty
    End Enum

    ''' <summary>
    ''' Browser message boxes for the page that handles the current request.
    ''' </summary>
    Public NotInheritable Class MessageBox

        ''' <summary>
        ''' Shows the message in a browser alert when the page has loaded. An empty message shows nothing.
        ''' </summary>
        Public Shared Sub Show(ByVal message As String)
            Dim page As Page = TryCast(HttpContext.Current.Handler, Page)
            If page Is Nothing OrElse String.IsNullOrEmpty(message) Then Return
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), "MessageBox", "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
        End Sub

        ''' <summary>
        ''' Makes the browser ask for confirmation before the button posts back.
        ''' </summary>
        Public Shared Sub AddDeleteConfirmation(ByVal button As Button)
            button.OnClientClick = "return confirm('Are you sure you want to delete this record?');"
        End Sub

    End Class

    Public NotInheritable Class PageHelper

        ''' <summary>
        ''' Puts each control in the given state: Disabled and Enabled set Enabled, DisplayOnly shows the
        ''' control, ViewOnly hides it, and Empty clears a text box.
        ''' </summary>
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As Control)
            For Each ctrl As Control In controls
                Select Case state
                    Case eControlState.Disabled, eControlState.Enabled
                        CType(ctrl, WebControl).Enabled = (state = eControlState.Enabled)
                    Case eControlState.DisplayOnly, eControlState.ViewOnly
                        ctrl.Visible = (state = eControlState.DisplayOnly)
                    Case eControlState.Empty
                        CType(ctrl, TextBox).Text = String.Empty
                End Select
            Next
        End Sub

    End Class

End Namespace
