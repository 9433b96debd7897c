' Builds the control tree of a bank-guarantee application page in code: three product radio
' buttons, a validation summary, and a MultiView that holds an entry form and a search grid.
' FrameworkInitialize drives the build. It first points the page at a shared string resource. It
' then calls __BuildControlTree, which registers __BuildControlContent1 as the content for the
' master page's CPH_HelpDesk placeholder, and that builder nests every other control. Each builder
' function creates one control, stores it in the matching page field, sets its properties and
' returns it for its parent to add. The static markup between controls comes from inline literals
' or from slices of the resource. The first instance constructed fills the shared fields, and
' every later instance reuses them.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' BG_BGApplication provides the ux fields assigned below, since this class declares none of
    ''' them. Implementing IRequiresSessionState gives each request read-write session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class bg_bgapplication_aspx
        Inherits Global.BG_BGApplication
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Becomes True once the first constructed instance has filled __stringResource and
        ''' __fileDependencies. Because the flag is Shared, it stays True for the life of the
        ''' application domain, and later instances skip the setup.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource. The constructor reads it once, and FrameworkInitialize
        ''' hands it to SetStringResourcePointer; every CreateResourceBasedLiteralControl call then
        ''' slices markup out of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped form of the ten paths in the constructor's array. Each request
        ''' attaches it in FrameworkInitialize through AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' The constructor sets the page's virtual path on every instance, but it does the shared
        ''' resource and dependency setup only while __initialized is False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Identifies this page to the framework as ~/BG/BGApplication.aspx. This runs on every
            ' instance, outside the one-time block.
            Me.AppRelativeVirtualPath = "~/BG/BGApplication.aspx"
            ' Only an instance that finds the flag False enters this block. Once the flag is set,
            ' every later instance goes straight to the ScriptTimeout line.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(9) declares indices 0 through 9, so the array holds ten paths:
                ' the page and its code file, the master and its code file, and the two menu and
                ' date-picker controls with their code files.
                Dim dependencies(9) As String
                dependencies(0) = "~/BG/BGApplication.aspx"
                dependencies(1) = "~/UserControls/VerticalMenu.ascx"
                dependencies(2) = "~/HelpDesk.master"
                dependencies(3) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(5) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(6) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
                dependencies(7) = "~/BG/BGApplication.aspx.vb"
                dependencies(8) = "~/UserControls/PelraviaDatePicker.ascx"
                dependencies(9) = "~/HelpDesk.master.vb"
                ' GetWrappedFileDependencies packages the array once, so requests attach the
                ' shared result instead of rebuilding the list each time.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after both shared fields are assigned, so any instance that
                ' skips the block finds them filled.
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds and belongs to the server context, not the
            ' page. Since it sits outside the block, every constructed instance sets it again.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops the page from attaching handlers by name, such as Page_Load. The
        ''' code-behind must therefore wire its own events, for example with Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Creates the "Letter Of Credit" radio button. It is stored in uxLC before any property is
        ''' set, so the code-behind works with the same instance that joins the tree.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxLC() As RadioButton
            Dim __ctrl As New RadioButton()
            Me.uxLC = __ctrl
            ' Setting TemplateControl makes this page the owning template of the control.
            __ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin runs before the explicit settings below. Any stylesheet-theme
            ' skin values it applies are therefore overwritten by those settings.
            __ctrl.ApplyStyleSheetSkin(Me)
            ' With AutoPostBack on, choosing this product submits the form immediately, so the
            ' server can react to the change.
            __ctrl.AutoPostBack = True
            ' All three radio buttons share GroupName "Product", so the browser allows only one of
            ' them to be checked at a time.
            __ctrl.GroupName = "Product"
            __ctrl.ID = "uxLC"
            __ctrl.Text = "Letter Of Credit"
            __ctrl.Font.Bold = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the "Shipping Guarantee" button in the same "Product" group, with the same
        ''' postback and bold settings as uxLC.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSG() As RadioButton
            Dim __ctrl As New RadioButton()
            Me.uxSG = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = True
            __ctrl.GroupName = "Product"
            __ctrl.ID = "uxSG"
            __ctrl.Font.Bold = True
            __ctrl.Text = "Shipping Guarantee"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the "Bank Guarantee" button in the same group.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBG() As RadioButton
            Dim __ctrl As New RadioButton()
            Me.uxBG = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = True
            __ctrl.GroupName = "Product"
            __ctrl.ID = "uxBG"
            ' This is the only button built with Checked True, so a first request shows "Bank
            ' Guarantee" selected.
            __ctrl.Checked = True
            __ctrl.Font.Bold = True
            __ctrl.Text = "Bank Guarantee"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The summary gathers the ErrorMessage of each failing validator. Every validator built
        ''' here sets Display to None, so this list is the only place their messages appear.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxValidationSummary() As ValidationSummary
            Dim __ctrl As New ValidationSummary()
            Me.uxValidationSummary = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxValidationSummary"
            ' List mode puts each failing message on its own line, without bullets or a header.
            __ctrl.DisplayMode = ValidationSummaryDisplayMode.List
            __ctrl.Font.Bold = True
            __ctrl.Font.Size = FontUnit.Medium
            __ctrl.ForeColor = System.Drawing.Color.Red
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the fixed caption label that sits beside uxBGApplicationNo in the first form
        ''' row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxlBGApplicationId() As Label
            Dim __ctrl As New Label()
            Me.uxlBGApplicationId = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxlBGApplicationId"
            __ctrl.Font.Bold = True
            __ctrl.Text = "Bank Guarantee Application Number :"
            Return __ctrl
        End Function

        ''' <summary>
        ''' No Text is set here, so this label renders empty until other code assigns a value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationNo() As Label
            Dim __ctrl As New Label()
            Me.uxBGApplicationNo = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxBGApplicationNo"
            __ctrl.Font.Bold = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the "Select" placeholder item with Value "0" for uxAccountNumber.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Value = "0"
            __ctrl.Text = "Select"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the placeholder to the list's Items while the control is being built, before any
        ''' data binding can happen.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim __item As ListItem = Me.__BuildControl__control3()
            __ctrl.Add(__item)
        End Sub

        ''' <summary>
        ''' Creates the account drop-down list that heads the entry form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxAccountNumber() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.uxAccountNumber = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxAccountNumber"
            __ctrl.CssClass = "input"
            ' When bound, each data row's AccountId becomes an item value and its
            ' AccountNumberWithHead becomes the item text.
            __ctrl.DataValueField = "AccountId"
            __ctrl.DataTextField = "AccountNumberWithHead"
            ' Choosing a different account submits the form at once.
            __ctrl.AutoPostBack = True
            ' AppendDataBoundItems keeps the "Select" item at index 0 and appends bound rows after
            ' it. Without it, binding would clear the list and drop the placeholder.
            __ctrl.AppendDataBoundItems = True
            __ctrl.Width = New Unit(250.0, UnitType.Pixel)
            Me.__BuildControl__control2(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the applicant-name box that uxvApplicantName checks.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxApplicantName() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxApplicantName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxApplicantName"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ' MaxLength 250 is rendered as the input's maxlength attribute, which caps typed text
            ' in the browser.
            __ctrl.MaxLength = 250
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the required check for the applicant name. A value made only of spaces counts as
        ''' empty, because RequiredFieldValidator trims the input before comparing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvApplicantName() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvApplicantName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvApplicantName"
            ' ControlToValidate is matched by ID within the same naming container. Renaming the
            ' uxApplicantName TextBox means changing this string too.
            __ctrl.ControlToValidate = "uxApplicantName"
            __ctrl.ErrorMessage = "Enter Applicant Name."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxApplicantAddress() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxApplicantAddress = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxApplicantAddress"
            __ctrl.CssClass = "input"
            ' MultiLine renders a textarea, and ASP.NET does not emit MaxLength for that mode. The
            ' length rule is therefore left to the onKeyPress script.
            __ctrl.TextMode = TextBoxMode.MultiLine
            __ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ' SetAttribute writes a raw onKeyPress attribute that calls the client-side MaxLength
            ' function with 100. The value the handler returns decides whether the browser keeps
            ' the key.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,100);")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvApplicantAddress() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvApplicantAddress = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvApplicantAddress"
            ' This check pairs with the textarea above. It fails only when the box is empty or
            ' holds only whitespace.
            __ctrl.ControlToValidate = "uxApplicantAddress"
            __ctrl.ErrorMessage = "Enter Applicant Address."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSanctionDate() As usercontrols_tssipldatepicker_ascx
            Dim __ctrl As New usercontrols_tssipldatepicker_ascx()
            Me.uxSanctionDate = __ctrl
            __ctrl.InitializeAsUserControl(Me.Page)
            ' RequiredField and ErrorMessage are properties of the picker itself. The page builds
            ' no RequiredFieldValidator of its own for this date.
            __ctrl.RequiredField = True
            __ctrl.ErrorMessage = "Select Sanction Date."
            __ctrl.ID = "uxSanctionDate"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxExpiryDate() As usercontrols_tssipldatepicker_ascx
            Dim __ctrl As New usercontrols_tssipldatepicker_ascx()
            Me.uxExpiryDate = __ctrl
            __ctrl.InitializeAsUserControl(Me.Page)
            __ctrl.RequiredField = True
            __ctrl.ErrorMessage = "Select Expiry Date."
            __ctrl.ID = "uxExpiryDate"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxLimitSanctioned() As TextBox
            Dim __ctrl As New TextBox()
            ' Stored in uxLimitSanctioned so the code-behind can read the typed amount.
            Me.uxLimitSanctioned = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxLimitSanctioned"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(170.0, UnitType.Pixel)
            ' MaskMoney is a client-side function that receives the key event. The same handler is
            ' attached to uxGuranteeAmount, uxMargin and uxCommission.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvLimitSanctioned() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvLimitSanctioned = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvLimitSanctioned"
            __ctrl.ControlToValidate = "uxLimitSanctioned"
            __ctrl.ErrorMessage = "Enter Limit Sanctioned."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Value = "0"
            __ctrl.Text = "Select"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
            Dim __item As ListItem = Me.__BuildControl__control5()
            __ctrl.Add(__item)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxCurrency() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.uxCurrency = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxCurrency"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(170.0, UnitType.Pixel)
            ' As with uxAccountNumber, bound currencies are appended after the placeholder instead
            ' of replacing it.
            __ctrl.AppendDataBoundItems = True
            Me.__BuildControl__control4(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvCurrency() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvCurrency = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvCurrency"
            __ctrl.ControlToValidate = "uxCurrency"
            __ctrl.ErrorMessage = "Select currency ."
            ' InitialValue "0" equals the placeholder's Value. Leaving "Select" chosen therefore
            ' fails the check, while any bound currency whose value differs from "0" passes.
            __ctrl.InitialValue = "0"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBeneficiaryName() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxBeneficiaryName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxBeneficiaryName"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ' MaxLength 200 caps the beneficiary name in the browser, through the rendered
            ' maxlength attribute.
            __ctrl.MaxLength = 200
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvBeneficiaryName() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvBeneficiaryName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvBeneficiaryName"
            __ctrl.ControlToValidate = "uxBeneficiaryName"
            __ctrl.ErrorMessage = "Enter Beneficiary Name."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBGNo() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxBGNo = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxBGNo"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(170.0, UnitType.Pixel)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvBGNo() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvBGNo = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvBGNo"
            __ctrl.ControlToValidate = "uxBGNo"
            __ctrl.ErrorMessage = "Enter Bank Guarantee No."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ListItem
            Dim __ctrl As New ListItem()
            __ctrl.Text = "Select"
            __ctrl.Value = "0"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As ListItemCollection)
            Dim __item As ListItem = Me.__BuildControl__control7()
            __ctrl.Add(__item)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBgType() As DropDownList
            Dim __ctrl As New DropDownList()
            Me.uxBgType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxBgType"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(190.0, UnitType.Pixel)
            ' Keeps the placeholder when BG types are bound, as the other drop-downs do.
            __ctrl.AppendDataBoundItems = True
            Me.__BuildControl__control6(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxcBgType() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxcBgType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxcBgType"
            __ctrl.ControlToValidate = "uxBgType"
            __ctrl.ErrorMessage = "Select BG Type."
            ' As with currency, a BG type counts as selected only when its value differs from the
            ' placeholder's "0".
            __ctrl.InitialValue = "0"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxGuranteeAmount() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxGuranteeAmount = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxGuranteeAmount"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(170.0, UnitType.Pixel)
            ' The guarantee amount gets the same client-side MaskMoney key filter as the other
            ' amount fields.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxvGuranteeAmount() As RequiredFieldValidator
            Dim __ctrl As New RequiredFieldValidator()
            Me.uxvGuranteeAmount = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Display = ValidatorDisplay.None
            __ctrl.ID = "uxvGuranteeAmount"
            __ctrl.ControlToValidate = "uxGuranteeAmount"
            __ctrl.ErrorMessage = "Enter Gurantee Amount."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxPurpose() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxPurpose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxPurpose"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(400.0, UnitType.Pixel)
            __ctrl.TextMode = TextBoxMode.MultiLine
            ' The purpose textarea passes 1000 to the client-side MaxLength function, ten times
            ' the address limit.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,1000);")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxMargin() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxMargin = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxMargin"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(170.0, UnitType.Pixel)
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ' MaxLength 5 allows inputs such as "100.0" or "12.75", but "100.00" is six characters
            ' and cannot be typed in full.
            __ctrl.MaxLength = 5
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxrvMargin() As RangeValidator
            Dim __ctrl As New RangeValidator()
            Me.uxrvMargin = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxrvMargin"
            __ctrl.ControlToValidate = "uxMargin"
            ' Both bounds are inclusive, so exactly 1 and exactly 100 pass.
            __ctrl.MinimumValue = "1"
            __ctrl.MaximumValue = "100"
            __ctrl.Type = ValidationDataType.Double
            __ctrl.ErrorMessage = "Margin(%) should be less than or equal to 100."
            __ctrl.Display = ValidatorDisplay.None
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxCommission() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxCommission = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxCommission"
            __ctrl.CssClass = "input"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxMarginDetails() As TextBox
            Dim __ctrl As New TextBox()
            Me.uxMarginDetails = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxMarginDetails"
            __ctrl.CssClass = "input"
            __ctrl.Width = New Unit(400.0, UnitType.Pixel)
            __ctrl.TextMode = TextBoxMode.MultiLine
            CType(__ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,1000);")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxGuaranteeFromDate() As usercontrols_tssipldatepicker_ascx
            Dim __ctrl As New usercontrols_tssipldatepicker_ascx()
            Me.uxGuaranteeFromDate = __ctrl
            __ctrl.InitializeAsUserControl(Me.Page)
            __ctrl.ID = "uxGuaranteeFromDate"
            __ctrl.RequiredField = True
            __ctrl.ErrorMessage = "Select Guarantee From Date. "
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxGuaranteeToDate() As usercontrols_tssipldatepicker_ascx
            Dim __ctrl As New usercontrols_tssipldatepicker_ascx()
            Me.uxGuaranteeToDate = __ctrl
            __ctrl.InitializeAsUserControl(Me.Page)
            __ctrl.ID = "uxGuaranteeToDate"
            __ctrl.RequiredField = True
            __ctrl.ErrorMessage = "Select Guarantee To Date. "
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxClaimFromDate() As usercontrols_tssipldatepicker_ascx
            Dim __ctrl As New usercontrols_tssipldatepicker_ascx()
            Me.uxClaimFromDate = __ctrl
            __ctrl.InitializeAsUserControl(Me.Page)
            __ctrl.ID = "uxClaimFromDate"
            __ctrl.RequiredField = True
            __ctrl.ErrorMessage = "Select Claim From Date."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxClaimToDate() As usercontrols_tssipldatepicker_ascx
            Dim __ctrl As New usercontrols_tssipldatepicker_ascx()
            Me.uxClaimToDate = __ctrl
            __ctrl.InitializeAsUserControl(Me.Page)
            __ctrl.ID = "uxClaimToDate"
            __ctrl.RequiredField = True
            __ctrl.ErrorMessage = "Select Claim To Date."
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSave() As Button
            Dim __ctrl As New Button()
            Me.uxSave = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxSave"
            __ctrl.CssClass = "submit"
            __ctrl.Text = "Save"
            __ctrl.Width = New Unit(75.0, UnitType.Pixel)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxUpdate() As Button
            Dim __ctrl As New Button()
            Me.uxUpdate = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxUpdate"
            __ctrl.CssClass = "submit"
            __ctrl.Text = "Update"
            __ctrl.Width = New Unit(75.0, UnitType.Pixel)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxDelete() As Button
            Dim __ctrl As New Button()
            Me.uxDelete = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxDelete"
            __ctrl.CssClass = "submit"
            __ctrl.Text = "Delete"
            __ctrl.Width = New Unit(75.0, UnitType.Pixel)
            ' CausesValidation False lets Delete post back without running any validator, even
            ' when required fields are empty.
            __ctrl.CausesValidation = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSearch() As Button
            Dim __ctrl As New Button()
            Me.uxSearch = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxSearch"
            __ctrl.CssClass = "submit"
            __ctrl.Text = "Search"
            __ctrl.Width = New Unit(75.0, UnitType.Pixel)
            ' Search skips validation, so it can switch views from a half-filled form.
            __ctrl.CausesValidation = False
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxCancel() As Button
            Dim __ctrl As New Button()
            Me.uxCancel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxCancel"
            __ctrl.CssClass = "submit"
            __ctrl.Text = "Cancel"
            __ctrl.Width = New Unit(75.0, UnitType.Pixel)
            ' Cancel skips validation as well, so it can leave a form that fails its checks.
            __ctrl.CausesValidation = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assembles the entry form, with static table markup alternating with field controls. The
        ''' resource slices are contiguous: each offset equals the previous offset plus its length,
        ''' for example 0+434=434, 434+747=1181 and 1181+970=2151, up to 11552+413=11965, where
        ''' __BuildControlContent1 resumes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxMainView() As View
            Dim __ctrl As New View()
            Me.uxMainView = __ctrl
            __ctrl.ID = "uxMainView"
            ' AddParsedSubObject appends children in call order, and that order is the render
            ' order. Moving a line moves the control on the page.
            Dim __parser As IParserAccessor = __ctrl
            ' The arguments are the offset, the length, and an ASCII-only flag into the string
            ' resource. This first slice covers characters 0 through 433.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 434, True))
            __parser.AddParsedSubObject(Me.__BuildControluxlBGApplicationId())
            ' Short markup is kept as an inline string instead of a resource slice. It closes the
            ' caption cell and opens the bold value cell.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""bold"" style=""border:0;"">" & vbCrLf & "                                    "))
            __parser.AddParsedSubObject(Me.__BuildControluxBGApplicationNo())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(434, 747, True))
            __parser.AddParsedSubObject(Me.__BuildControluxAccountNumber())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1181, 970, True))
            __parser.AddParsedSubObject(Me.__BuildControluxApplicantName())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            ' Each validator is placed right after its input, in the same View. Both must stay in
            ' one naming container for ControlToValidate to find the input.
            __parser.AddParsedSubObject(Me.__BuildControluxvApplicantName())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2151, 469, True))
            __parser.AddParsedSubObject(Me.__BuildControluxApplicantAddress())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxvApplicantAddress())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2620, 453, True))
            __parser.AddParsedSubObject(Me.__BuildControluxSanctionDate())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3073, 362, True))
            __parser.AddParsedSubObject(Me.__BuildControluxExpiryDate())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3435, 456, True))
            __parser.AddParsedSubObject(Me.__BuildControluxLimitSanctioned())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxvLimitSanctioned())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3891, 371, True))
            __parser.AddParsedSubObject(Me.__BuildControluxCurrency())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxvCurrency())
            ' With length 959, this slice covers characters 4262 through 5220, and the beneficiary
            ' name box follows at 5221.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4262, 959, True))
            __parser.AddParsedSubObject(Me.__BuildControluxBeneficiaryName())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxvBeneficiaryName())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5221, 975, True))
            __parser.AddParsedSubObject(Me.__BuildControluxBGNo())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxvBGNo())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6196, 371, True))
            __parser.AddParsedSubObject(Me.__BuildControluxBgType())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxcBgType())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6567, 469, True))
            __parser.AddParsedSubObject(Me.__BuildControluxGuranteeAmount())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxvGuranteeAmount())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7036, 669, True))
            __parser.AddParsedSubObject(Me.__BuildControluxPurpose())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7705, 981, True))
            __parser.AddParsedSubObject(Me.__BuildControluxMargin())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                        "))
            ' The range check sits after uxMargin, separated only by whitespace literals.
            __parser.AddParsedSubObject(Me.__BuildControluxrvMargin())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8686, 361, True))
            __parser.AddParsedSubObject(Me.__BuildControluxCommission())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9047, 474, True))
            __parser.AddParsedSubObject(Me.__BuildControluxMarginDetails())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9521, 895, True))
            __parser.AddParsedSubObject(Me.__BuildControluxGuaranteeFromDate())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10416, 357, True))
            __parser.AddParsedSubObject(Me.__BuildControluxGuaranteeToDate())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10773, 424, True))
            __parser.AddParsedSubObject(Me.__BuildControluxClaimFromDate())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11197, 355, True))
            __parser.AddParsedSubObject(Me.__BuildControluxClaimToDate())
            ' This slice ends at 11964, just before the offset 11965 used by
            ' __BuildControlContent1. It leads into the row of action buttons.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11552, 413, True))
            __parser.AddParsedSubObject(Me.__BuildControluxSave())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxUpdate())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxDelete())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxSearch())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxCancel())
            ' Closes the button cell, row and table opened in the resource slices of this View.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the select link for one grid row. It holds four static strings and three bound
        ''' strings, which render interleaved as static0, bound0, static1, bound1, static2, bound2,
        ''' static3 to form one anchor tag.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DataBoundLiteralControl
            Dim __ctrl As New DataBoundLiteralControl(4, 3)
            __ctrl.TemplateControl = Me
            ' For BGApplicationId 12, Source "Home Page" and MenuCaption "BG", the anchor's href
            ' becomes ?openmode=select&bgid=12&Source=Home+Page&MenuCaption=BG.
            __ctrl.SetStaticString(0, vbCrLf & "                                        <a href='?openmode=select&bgid=")
            __ctrl.SetStaticString(1, "&Source=")
            __ctrl.SetStaticString(2, "&MenuCaption=")
            __ctrl.SetStaticString(3, "'>" & vbCrLf & "                                            <img src=""../App_Themes/bank_theme1/Images/grid_select.gif"" />" & vbCrLf & "                                            " & vbCrLf & "                                        </a>" & vbCrLf & "                                    ")
            ' The three bound slots are filled only when this handler runs as the row binds.
            ' Without it, the href would hold just the static parts.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control11
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs once for each grid row during DataBind, and fills slots 0 to 2 of that row's
        ''' literal.
        ''' </summary>
        Public Sub __DataBind__control11(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' Me.Eval reads BGApplicationId from the data item currently being bound. A DBNull
            ' value becomes an empty string through Convert.ToString.
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("BGApplicationId"), CultureInfo.CurrentCulture))
            ' The request value is URL-encoded first, so spaces and ampersands do not split the
            ' query string, and then attribute-encoded for use inside the href. When Source is
            ' absent the value is Nothing, and Convert.ToString turns it into an empty string.
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlAttributeEncode(System.Web.HttpUtility.UrlEncode(Convert.ToString(Me.Request("Source"), CultureInfo.CurrentCulture))))
            ' MenuCaption goes through the same two encodings as Source, so the link carries both
            ' values from the current request into the next one.
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlAttributeEncode(System.Web.HttpUtility.UrlEncode(Convert.ToString(Me.Request("MenuCaption"), CultureInfo.CurrentCulture))))
        End Sub

        ''' <summary>
        ''' This is the item-template builder: it adds a fresh select literal to each row cell's
        ''' container when the template is instantiated.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim __literal As DataBoundLiteralControl = Me.__BuildControl__control11()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(__literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.CssClass = "grid-1"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
            ' Item cells of the select column are 40 pixels wide.
            __ctrl.Width = New Unit(40.0, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TemplateField
            Dim __ctrl As New TemplateField()
            ' Passing Nothing as the extract method means the template returns no values for
            ' two-way binding. It only displays the link.
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10), Nothing)
            __ctrl.HeaderText = "Select"
            Me.__BuildControl__control12(__ctrl.HeaderStyle)
            Me.__BuildControl__control13(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
            ' This and the header-style builders that follow give the data columns left-aligned
            ' grid-1 headers.
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "ApplicantName"
            __ctrl.HeaderText = "Applicant Name"
            Me.__BuildControl__control15(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "SanctionDate"
            __ctrl.HeaderText = "Sanction Date"
            ' HtmlEncode is off, so the formatted date is written without HTML encoding. The "/"
            ' in the format is the current culture's date separator, so day 5 of month 3 renders
            ' as 05/03 followed by the year, or with another separator in some cultures.
            __ctrl.HtmlEncode = False
            __ctrl.DataFormatString = "{0:dd/MM/yyyy}"
            Me.__BuildControl__control17(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "ExpiryDate"
            __ctrl.HeaderText = "Expiry Date"
            ' The expiry date uses the same day-month-year format and the same encoding setting as
            ' the sanction date.
            __ctrl.HtmlEncode = False
            __ctrl.DataFormatString = "{0:dd/MM/yyyy}"
            Me.__BuildControl__control19(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "BGNo"
            __ctrl.HeaderText = "BG No"
            Me.__BuildControl__control21(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "BGType"
            __ctrl.HeaderText = "BG Type"
            Me.__BuildControl__control23(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "Beneficiary"
            __ctrl.HeaderText = "Beneficiary Name"
            Me.__BuildControl__control25(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As BoundField
            Dim __ctrl As New BoundField()
            __ctrl.DataField = "GuranteeAmount"
            __ctrl.HeaderText = "Gurantee Amount"
            __ctrl.HtmlEncode = False
            ' {0:#0.00} always prints two decimals and at least one integer digit. For example,
            ' 1234.5 becomes 1234.50 and 0.456 becomes 0.46, with no thousands separator, and the
            ' decimal mark follows the current culture.
            __ctrl.DataFormatString = "{0:#0.00}"
            Me.__BuildControl__control27(__ctrl.HeaderStyle)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As DataControlFieldCollection)
            __ctrl.Add(Me.__BuildControl__control9())
            __ctrl.Add(Me.__BuildControl__control14())
            __ctrl.Add(Me.__BuildControl__control16())
            __ctrl.Add(Me.__BuildControl__control18())
            __ctrl.Add(Me.__BuildControl__control20())
            __ctrl.Add(Me.__BuildControl__control22())
            __ctrl.Add(Me.__BuildControl__control24())
            __ctrl.Add(Me.__BuildControl__control26())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationGrid() As GridView
            Dim __ctrl As New GridView()
            Me.uxBGApplicationGrid = __ctrl
            ' SkinID is set before ApplyStyleSheetSkin, so the skin named "GridView" is looked up
            ' instead of the default grid skin.
            __ctrl.SkinID = "GridView"
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxBGApplicationGrid"
            ' AllowPaging shows rows in pages of the default size of ten. Moving to another page
            ' raises PageIndexChanging, and the grid is then rebound by code outside this class.
            __ctrl.AllowPaging = True
            ' Turning off AutoGenerateColumns limits the grid to the eight columns built by
            ' __BuildControl__control8, whatever fields the data source carries.
            __ctrl.AutoGenerateColumns = False
            __ctrl.Width = New Unit(760.0, UnitType.Pixel)
            Me.__BuildControl__control8(__ctrl.Columns)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBack() As Button
            Dim __ctrl As New Button()
            Me.uxBack = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "uxBack"
            __ctrl.CssClass = "submit"
            __ctrl.Text = "Back"
            __ctrl.Width = New Unit(75.0, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assembles the search view as a two-row table: the grid in the first row and the Back
        ''' button in the second.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxSearchView() As View
            Dim __ctrl As New View()
            Me.uxSearchView = __ctrl
            __ctrl.ID = "uxSearchView"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <table border=""0"" cellpadding=""0"" cellspacing=""6"" width=""760"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td class=""bold"" style=""border:0;"">" & vbCrLf & "                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxBGApplicationGrid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td class=""bold"" style=""border:0;"">" & vbCrLf & "                        "))
            __parser.AddParsedSubObject(Me.__BuildControluxBack())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' MultiView keeps only its View children and discards the whitespace literals, so
        ''' uxMainView gets index 0 and uxSearchView index 1. ActiveViewIndex is not set here, so no
        ''' view renders until other code selects one.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationMV() As MultiView
            Dim __ctrl As New MultiView()
            Me.uxBGApplicationMV = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "uxBGApplicationMV"
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __parser.AddParsedSubObject(Me.__BuildControluxMainView())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __parser.AddParsedSubObject(Me.__BuildControluxSearchView())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the content for the CPH_HelpDesk placeholder. Slice 11965 to 12370 comes first,
        ''' then the radio buttons and summary, then slice 12371 to 13060, and finally the
        ''' MultiView.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11965, 406, True))
            __parser.AddParsedSubObject(Me.__BuildControluxLC())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControluxSG())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControluxBG())
            ' Closes the product table and its div before the summary. The summary therefore
            ' renders above both views, whichever view is active.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    </br>" & vbCrLf & "    "))
            __parser.AddParsedSubObject(Me.__BuildControluxValidationSummary())
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12371, 690, True))
            __parser.AddParsedSubObject(Me.__BuildControluxBGApplicationMV())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As bg_bgapplication_aspx)
            ' MasterPageFile and Theme are assigned inside FrameworkInitialize, which runs before
            ' PreInit. Both must be set no later than PreInit to take effect.
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Title = "Untitled Page"
            __ctrl.Theme = "bank_theme1"
            ' InitializeCulture is called before the content template is registered, so an
            ' override can set Culture and UICulture before any field control exists.
            Me.InitializeCulture()
            ' The content is registered as a template and is created inside the master's
            ' placeholder with ID "CPH_HelpDesk". That ID must therefore exist in
            ' ~/HelpDesk.master.
            Me.AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim __parser As IParserAccessor = __ctrl
            ' A page that uses a master may hold only Content and whitespace at top level, so this
            ' literal adds just a trailing newline.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' This must come before __BuildControlTree, because every
            ' CreateResourceBasedLiteralControl call inside the tree reads from this pointer.
            ' Offset 0 is the base of all the slices.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Attaches the shared dependency list to this request. It relies on the constructor
            ' having filled __fileDependencies.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation. The form, query string and cookies are checked for
            ' potentially dangerous markup when first read, and an HttpRequestValidationException
            ' is thrown if any is found.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 732891731
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
