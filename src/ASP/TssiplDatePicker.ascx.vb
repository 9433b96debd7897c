Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' The site's date picker user control, ~/UserControls/PelraviaDatePicker.ascx: a text box for the
    ''' date and a required-field validator whose message shows in the page's validation summary.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_tssipldatepicker_ascx
        Inherits UserControl

        Private uxDate As TextBox
        Private uxvDate As RequiredFieldValidator

        ''' <summary>The date as typed, day first.</summary>
        Public Property Text() As String
            Get
                Return uxDate.Text
            End Get
            Set(ByVal value As String)
                uxDate.Text = value
            End Set
        End Property

        ''' <summary>When True, an empty date fails validation.</summary>
        Public Property RequiredField() As Boolean
            Get
                Return uxvDate.Enabled
            End Get
            Set(ByVal value As Boolean)
                uxvDate.Enabled = value
            End Set
        End Property

        Public Property ErrorMessage() As String
            Get
                Return uxvDate.ErrorMessage
            End Get
            Set(ByVal value As String)
                uxvDate.ErrorMessage = value
            End Set
        End Property

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            uxDate = New TextBox()
            uxDate.ID = "uxDate"
            uxDate.CssClass = "input"
            uxDate.Width = New Unit(170.0, UnitType.Pixel)
            uxvDate = New RequiredFieldValidator()
            uxvDate.ID = "uxvDate"
            uxvDate.ControlToValidate = "uxDate"
            uxvDate.Display = ValidatorDisplay.None
            uxvDate.Enabled = False
            Controls.Add(uxDate)
            Controls.Add(uxvDate)
        End Sub
    End Class
End Namespace
