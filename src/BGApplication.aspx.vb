Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Pelravia.Bank
Imports Pelravia.WebLibrary
Imports Pelravia.UserControls
Imports System.ServiceModel.Description

Partial Class BG_BGApplication
	Inherits System.Web.UI.Page

	''' <summary>
	''' Every request, whether first load or postback, goes through Initialize, and any exception it
	''' rethrows is shown in a message box instead of breaking the page.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			Initialize()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub Initialize()
		Try
			' All setup runs only on the first request, because postbacks keep control state and
			' list items through view state.
			If Not IsPostBack Then
				uxBGApplicationMV.SetActiveView(uxMainView)
				MessageBox.AddDeleteConfirmation(uxDelete)

				' A "bgid" query-string value puts the page in edit mode. The record is loaded,
				' Save is disabled, Update and Delete are enabled, and the LC/SG/BG radios are
				' locked. Without it the page is in create mode, with the opposite button states
				' and freshly bound lists.
				If Request.QueryString("bgid") IsNot Nothing Then
					' LoadBGApplicationDetails binds the currency and BG type lists itself, which
					' is why only the create branch calls BindCurrency and PopulateBGType here.
					LoadBGApplicationDetails()

					PageHelper.ResetControls(eControlState.Disabled, uxSave)
					PageHelper.ResetControls(eControlState.Enabled, uxDelete, uxUpdate)
					PageHelper.ResetControls(eControlState.DisplayOnly, uxlBGApplicationId, uxBGApplicationNo)
					DisableMenuRadio()
				Else
					PageHelper.ResetControls(eControlState.Disabled, uxDelete, uxUpdate)
					PageHelper.ResetControls(eControlState.Enabled, uxSave)
					PageHelper.ResetControls(eControlState.ViewOnly, uxlBGApplicationId, uxBGApplicationNo)

					EnableMenuRadio()
					BindCurrency()
					PopulateBGType()
				End If
				' The session DataSet "HelpDesk_AccountList" is read without a null check. Its
				' first table's first row supplies HostAccountId. The loop then scans the
				' "Account" table for the row whose accountid equals that value.
				Dim ds As DataSet = CType(Session("HelpDesk_AccountList"), DataSet)
				Dim hostAccountId As Integer
				hostAccountId = ds.Tables(0).Rows(0)("HostAccountId")
				For Each dr As DataRow In ds.Tables("Account").Rows
					If CInt(dr("accountid")) = hostAccountId Then
						If ds.Tables.Count > 0 Then
							' This changes the text and value of the item already selected in
							' uxAccountNumber rather than selecting a different item. For example,
							' with HostAccountId 42 the selected item takes the
							' AccountNumberWithHead of the row whose accountid is 42, and its
							' value becomes 42.
							uxAccountNumber.SelectedItem.Text = dr("AccountNumberWithHead")
							uxAccountNumber.SelectedItem.Value = dr("accountid")
						End If
					End If
				Next

			End If
		Catch ex As Exception
			' The exception is rethrown so that Page_Load shows its message.
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' This fills the currency list with CurrencyCode as text and CurrencyId as value. An empty
	''' result leaves the list unchanged. Errors are shown here rather than rethrown, so the rest of
	''' the page setup still runs.
	''' </summary>
	Private Sub BindCurrency()
		Try
			Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient
			Dim ds As DataSet = client.BindCurrency()
			If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
				uxCurrency.DataSource = ds.Tables(0)
				uxCurrency.DataTextField = "CurrencyCode"
				uxCurrency.DataValueField = "CurrencyId"
				uxCurrency.DataBind()
			End If
			client.Close()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSave.Click
		Try
			Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient()
			' The sixteenth argument is the record id. Save passes 0 here, while Update passes the
			' "bgid" query-string value, so argument order must match the service signature
			' exactly. The BG type is sent both as the selected value and as the selected index.
			ID = client.SaveBgApplication(Session("HelpDesk_AccountId"), uxApplicantName.Text, uxApplicantAddress.Text, uxLimitSanctioned.Text, uxSanctionDate.Text, uxExpiryDate.Text,
									uxBGNo.Text, uxBgType.SelectedValue, uxBgType.SelectedIndex, uxGuranteeAmount.Text, uxPurpose.Text, uxBeneficiaryName.Text, uxCurrency.Text, uxCurrency.Text,
									SessionHelper.User.UserId, 0, SessionHelper.SelectedAccountOrgElementId,
									uxGuaranteeFromDate.Text, uxGuaranteeToDate.Text, uxClaimFromDate.Text, uxClaimToDate.Text)
			client.Close()
			' A returned 0 is reported as a new save and any other value as an update. Clear then
			' puts the form back into create mode.
			If ID = 0 Then
				MessageBox.Show("Record saved successfully.")
			Else
				MessageBox.Show("Record updated successfully.")
			End If
			Clear()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Protected Sub uxUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxUpdate.Click
		Try
			' Nothing happens without "bgid". The success message is always "updated", whatever
			' value the service returns.
			If Request.QueryString("bgid") IsNot Nothing Then
				Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient()
				ID = client.SaveBgApplication(Session("HelpDesk_AccountId"), uxApplicantName.Text, uxApplicantAddress.Text, uxLimitSanctioned.Text, uxSanctionDate.Text, uxExpiryDate.Text,
										  uxBGNo.Text, uxBgType.Text, uxBgType.SelectedIndex, uxGuranteeAmount.Text, uxPurpose.Text, uxBeneficiaryName.Text, uxCurrency.Text, uxCurrency.Text,
										  SessionHelper.User.UserId, Request.QueryString("bgid"), SessionHelper.SelectedAccountOrgElementId,
										 uxGuaranteeFromDate.Text, uxGuaranteeToDate.Text, uxClaimFromDate.Text, uxClaimToDate.Text)
				client.Close()
				Clear()
				MessageBox.Show("Record updated successfully.")
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Protected Sub uxSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSearch.Click
		' The search view is shown and the radios are locked before the service call. This means
		' the search view appears even if the call fails.
		uxBGApplicationMV.SetActiveView(uxSearchView)
		DisableMenuRadio()

		Dim ds As DataSet

		Try
			Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient
			ds = client.SearchBGApplication(Session("HelpDesk_AccountId"), SessionHelper.SelectedAccountOrgElementId)
			client.Close()
			If ds IsNot Nothing Then
				' Only the first table is checked for rows. When it is empty, the message is shown
				' and the grid keeps whatever it was last bound to.
				If ds.Tables(0).Rows.Count > 0 Then
					uxBGApplicationGrid.DataSource = ds
					uxBGApplicationGrid.DataBind()
					' The DataSet is kept in view state so that paging can rebind without calling
					' the service again. It is stored only when rows were found.
					Me.ViewState.Add("SearchBGDataTable", ds)
				Else
					MessageBox.Show("Record does not exists.")
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub

	Private Sub LoadBGApplicationDetails()
		Dim ds As DataSet
		Try
			If Request.QueryString("bgid") IsNot Nothing Then
				Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient
				' Only the first row of the first table is used to fill the form.
				ds = client.LoadBGApplication(Request.QueryString("bgid"), SessionHelper.SelectedAccountOrgElementId)
				client.Close()
				If ds IsNot Nothing Then
					Dim dt As DataTable = ds.Tables(0)

					' The lists are bound before any selection is made, so the FindByText lookups
					' below have items to search.
					BindCurrency()
					PopulateBGType()

					' Each column follows the same pattern. A DBNull or empty value converts to an
					' empty string and clears the control; anything else is copied across.
					If (Not String.IsNullOrEmpty(dt.Rows(0)("ApplicantName").ToString())) Then
						uxApplicantName.Text = dt.Rows(0)("ApplicantName")
					Else
						uxApplicantName.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("ApplicantAddress").ToString())) Then
						uxApplicantAddress.Text = dt.Rows(0)("ApplicantAddress")
					Else
						uxApplicantAddress.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("LimitSanctioned").ToString())) Then
						' Amounts are shown with two decimals. For example, 1500 becomes "1500.00"
						' and 0.5 becomes "0.50".
						uxLimitSanctioned.Text = Convert.ToDecimal(dt.Rows(0)("LimitSanctioned")).ToString("#0.00")
					Else
						uxLimitSanctioned.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("SanctionDate").ToString())) Then
						uxSanctionDate.Text = dt.Rows(0)("SanctionDate")
					Else
						uxSanctionDate.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("ExpiryDate").ToString())) Then
						uxExpiryDate.Text = dt.Rows(0)("ExpiryDate")
					Else
						uxExpiryDate.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("BGNo").ToString())) Then
						uxBGNo.Text = dt.Rows(0)("BGNo")
					Else
						uxBGNo.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("BGType").ToString())) Then
						' The match is on display text, not value. If no item has that text,
						' FindByText returns Nothing, IndexOf gives -1, and the selection is
						' cleared.
						uxBgType.SelectedIndex = uxBgType.Items.IndexOf(uxBgType.Items.FindByText(dt.Rows(0)("BGType").ToString()))
					Else
						uxBgType.SelectedIndex = 0
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("Beneficiary").ToString())) Then
						uxBeneficiaryName.Text = dt.Rows(0)("Beneficiary")
					Else
						uxBeneficiaryName.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("GuranteeAmount").ToString())) Then
						uxGuranteeAmount.Text = Convert.ToDecimal(dt.Rows(0)("GuranteeAmount")).ToString("#0.00")
					Else
						uxGuranteeAmount.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("Purpose").ToString())) Then
						uxPurpose.Text = dt.Rows(0)("Purpose")
					Else
						uxPurpose.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("Margin").ToString())) Then
						uxMargin.Text = Convert.ToDecimal(dt.Rows(0)("Margin")).ToString("#0.00")
					Else
						uxMargin.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("MarginDetails").ToString())) Then
						uxMarginDetails.Text = dt.Rows(0)("MarginDetails")
					Else
						uxMarginDetails.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("Commission").ToString())) Then
						uxCommission.Text = Convert.ToDecimal(dt.Rows(0)("Commission")).ToString("#0.00")
					Else
						uxCommission.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("CurrencyCode").ToString())) Then
						' The currency is selected by its code text, using the same not-found
						' behaviour as the BG type.
						uxCurrency.SelectedIndex = uxCurrency.Items.IndexOf(uxCurrency.Items.FindByText(dt.Rows(0)("CurrencyCode").ToString()))
					Else
						uxCurrency.SelectedIndex = 0
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("GuaranteeFromDate").ToString())) Then
						uxGuaranteeFromDate.Text = dt.Rows(0)("GuaranteeFromDate")
					Else
						uxGuaranteeFromDate.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("GuaranteeToDate").ToString())) Then
						uxGuaranteeToDate.Text = dt.Rows(0)("GuaranteeToDate")
					Else
						uxGuaranteeToDate.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("ClaimFromDate").ToString())) Then
						uxClaimFromDate.Text = dt.Rows(0)("ClaimFromDate")
					Else
						uxClaimFromDate.Text = String.Empty
					End If

					If (Not String.IsNullOrEmpty(dt.Rows(0)("ClaimToDate").ToString())) Then
						uxClaimToDate.Text = dt.Rows(0)("ClaimToDate")
					Else
						uxClaimToDate.Text = String.Empty
					End If

					' The Request indexer also searches form fields, cookies and server variables,
					' though in this flow the value comes from the query string.
					uxBGApplicationNo.Text = Request("bgid")
				End If
			End If

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	Protected Sub uxDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxDelete.Click
		Try
			' The delete call runs only when "bgid" is present, but the form is cleared in either
			' case.
			If Request.QueryString("bgid") IsNot Nothing Then
				Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient
				client.DeleteBGApplication(Request.QueryString("bgid"), Pelravia.Bank.SessionHelper.SelectedAccountOrgElementId)
				client.Close()
				MessageBox.Show("Record deleted successfully.")
			End If
			Clear()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub Clear()
		Try
			' This returns the form to the same create-mode state that Initialize sets up when
			' there is no "bgid".
			PageHelper.ResetControls(eControlState.Empty, uxApplicantName, uxApplicantAddress, uxLimitSanctioned, uxBGNo, uxGuranteeAmount, uxPurpose, uxMargin, _
									uxMarginDetails, uxCommission, uxBeneficiaryName)

			' This expects the BG type list to contain an item with value "0". If there is none,
			' the assignment throws and the exception reaches the calling handler's message box.
			uxBgType.SelectedValue = "0"
			uxCurrency.SelectedIndex = 0
			uxSanctionDate.Text = String.Empty
			uxExpiryDate.Text = String.Empty
			uxGuaranteeFromDate.Text = String.Empty
			uxGuaranteeToDate.Text = String.Empty
			uxClaimFromDate.Text = String.Empty
			uxClaimToDate.Text = String.Empty

			PageHelper.ResetControls(eControlState.Disabled, uxDelete, uxUpdate)
			PageHelper.ResetControls(eControlState.Enabled, uxSave)
			' Create-mode button and label states are restored here, matching the no-"bgid" branch
			' of Initialize.
			PageHelper.ResetControls(eControlState.ViewOnly, uxlBGApplicationId, uxBGApplicationNo)
			EnableMenuRadio()
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click
		Try
			Clear()
			MessageBox.Show(String.Empty)
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Protected Sub uxBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxBack.Click
		Try
			' The radio lock is decided from uxlBGApplicationId's visibility: visible locks the
			' radios, hidden unlocks them.
			uxBGApplicationMV.SetActiveView(uxMainView)
			If uxlBGApplicationId.Visible = True Then
				DisableMenuRadio()
			Else
				EnableMenuRadio()
			End If

		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Protected Sub uxLC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxLC.CheckedChanged
		' Each radio sends the browser to its own application page. Response.Redirect ends the
		' current response, so nothing after it runs.
		Response.Redirect("~/LCApplication.aspx?Isimport=1")
	End Sub

	Protected Sub uxSG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSG.CheckedChanged
		Response.Redirect("~/SG/SGApplication.aspx?")
	End Sub

	Protected Sub uxBG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxBG.CheckedChanged
		' This reloads the current page without "bgid", which brings it up in create mode.
		Response.Redirect("~/BG/BGApplication.aspx?")
	End Sub

	Protected Sub EnableMenuRadio()
		' These radios are enabled only in create mode and are locked in edit and search, keeping
		' the user on the current record.
		uxLC.Enabled = True
		uxSG.Enabled = True
		uxBG.Enabled = True
	End Sub

	Protected Sub DisableMenuRadio()
		uxLC.Enabled = False
		uxSG.Enabled = False
		uxBG.Enabled = False
	End Sub

	Protected Sub uxBGApplicationGrid_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles uxBGApplicationGrid.PageIndexChanging
		' Only the grid's DataSource is not kept between requests, so each page change rebinds
		' from the view-state DataSet saved by the last search.
		uxBGApplicationGrid.PageIndex = e.NewPageIndex
		uxBGApplicationGrid.DataSource = ViewState("SearchBGDataTable")
		uxBGApplicationGrid.DataBind()
	End Sub

	Private Sub PopulateBGType()
		Try
			Dim client As New MelleLio.WsHelpDesk.Proxy.RequestClient()
			' BG types are fetched for the selected account's org element, with Description as
			' text and CodeId as value. Errors are rethrown, so a failure stops Initialize or
			' LoadBGApplicationDetails and is reported by Page_Load.
			Dim dataset As DataSet = client.BindBgType(SessionHelper.SelectedAccountOrgElementId)
			client.Close()
			If dataset.Tables.Count > 0 AndAlso dataset.Tables(0).Rows.Count > 0 Then
				uxBgType.DataSource = dataset.Tables(0)
				uxBgType.DataTextField = "Description"
				uxBgType.DataValueField = "CodeId"
				uxBgType.DataBind()
			End If

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

End Class
