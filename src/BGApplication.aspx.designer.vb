Partial Public Class BG_BGApplication

    '''<summary>
    '''uxLC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLC As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''uxSG control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSG As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''uxBG control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBG As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''uxValidationSummary control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxValidationSummary As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''uxlBGApplicationId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxlBGApplicationId As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBGApplicationNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBGApplicationNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxAccountNumber control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAccountNumber As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxApplicantName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxApplicantName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvApplicantName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvApplicantName As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxApplicantAddress control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxApplicantAddress As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvApplicantAddress control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvApplicantAddress As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxSanctionDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSanctionDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxExpiryDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxExpiryDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxLimitSanctioned control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLimitSanctioned As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvLimitSanctioned control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvLimitSanctioned As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxCurrency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCurrency As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxvCurrency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvCurrency As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxBeneficiaryName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBeneficiaryName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvBeneficiaryName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvBeneficiaryName As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxBGNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBGNo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvBGNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvBGNo As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxBgType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBgType As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''uxcBgType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxcBgType As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxGuranteeAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxGuranteeAmount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvGuranteeAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvGuranteeAmount As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxPurpose control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxPurpose As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxMargin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMargin As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxrvMargin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxrvMargin As Global.System.Web.UI.WebControls.RangeValidator

    '''<summary>
    '''uxCommission control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCommission As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxMarginDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMarginDetails As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxGuaranteeFromDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxGuaranteeFromDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxGuaranteeToDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxGuaranteeToDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxClaimFromDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClaimFromDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxClaimToDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClaimToDate As Global.ASP.usercontrols_tssipldatepicker_ascx

    '''<summary>
    '''uxSave control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxUpdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxUpdate As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxDelete control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxDelete As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxSearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSearch As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxCancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxMainView control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxMainView As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''uxBGApplicationGrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBGApplicationGrid As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''uxBack control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBack As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxSearchView control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSearchView As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''uxBGApplicationMV control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBGApplicationMV As Global.System.Web.UI.WebControls.MultiView
End Class
