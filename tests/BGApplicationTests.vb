Imports Xunit

''' <summary>
''' Each job of the BG application page, driven over HTTP against the site that start-site.sh serves.
''' Every test opens its own session and finds its own records by a BG No of its own.
''' </summary>
Public Class BGApplicationTests

    ''' <summary>
    ''' The N format gives 32 hex digits with no hyphens, so this makes a 12-character value such as
    ''' "T-" plus ten hex digits. Each test searches the grid by this BG No, so it finds its own
    ''' rows even when other tests have saved records on the same account.
    ''' </summary>
    Private Shared Function NewBGNo() As String
        Return "T-" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>
    ''' Keys leave out the page's control prefix, which PageSession.Post adds. A "$uxDate" suffix
    ''' names the text box inside a date picker control. Dates are day first, so 05/03/2026 is 5
    ''' March. Currency "2" and BG type "102" are the option values that OpenShowsTheNewEntryForm
    ''' expects to read as EUR and Bid Bond.
    ''' </summary>
    Private Shared Function Record(ByVal bgNo As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"uxApplicantName", "Ann Applicant"}, {"uxApplicantAddress", "1 High Street"},
            {"uxSanctionDate$uxDate", "05/03/2026"}, {"uxExpiryDate$uxDate", "04/03/2027"},
            {"uxLimitSanctioned", "50000"}, {"uxCurrency", "2"}, {"uxBeneficiaryName", "Ben Beneficiary"},
            {"uxBGNo", bgNo}, {"uxBgType", "102"}, {"uxGuranteeAmount", "1234.5"}, {"uxPurpose", "Tender"},
            {"uxGuaranteeFromDate$uxDate", "01/04/2026"}, {"uxGuaranteeToDate$uxDate", "31/03/2027"},
            {"uxClaimFromDate$uxDate", "01/04/2027"}, {"uxClaimToDate$uxDate", "30/04/2027"}}
    End Function

    ''' <summary>Saves a new record in the session and returns its application id, found by Search.</summary>
    Private Shared Function Save(ByVal session As PageSession, ByVal bgNo As String) As String
        ' Opening first gives Post a fresh new-entry page. Post copies that page's fields and
        ' hidden state, so the save starts from an empty form.
        session.Open()
        session.Post(Record(bgNo), "uxSave")
        Assert.Equal("Record saved successfully.", session.Alert())
        ' GridRows puts the application id first in each row, so element 0 is the id of the record
        ' just saved.
        Return Find(session, bgNo)(0)
    End Function

    ''' <summary>Saves a new record, then opens it as the grid's select link does, and returns its id.</summary>
    Private Shared Function SelectSaved(ByVal session As PageSession, ByVal bgNo As String) As String
        Dim id As String = Save(session, bgNo)
        ' This query copies the link that GridRows reads the id from ("bgid=" followed by digits
        ' and "&"). Opening it puts the page in select mode.
        session.Open("?openmode=select&bgid=" & id & "&Source=&MenuCaption=")
        Return id
    End Function

    ''' <summary>Searches and returns the grid row with the BG No, or Nothing, looking through every page.</summary>
    Private Shared Function Find(ByVal session As PageSession, ByVal bgNo As String) As String()
        ' The search shows page 1. Each pass then checks the page now shown, and only after that
        ' asks for the page numbered by the loop. So pages 1 to 99 at most are checked.
        session.Post("uxSearch")
        For page As Integer = 2 To 100
            Dim row As String() = session.GridRows().Find(Function(r) r(4) = bgNo)
            ' The search stops when the row is found or when there is no pager link to the next
            ' page. The "&" after the number keeps a link to page 20 from counting as one to page
            ' 2.
            If row IsNot Nothing OrElse Not session.Html.Contains("Page$" & page & "&") Then Return row
            ' No fields change. Setting the event target and argument does what the grid's pager
            ' link does in a browser.
            session.Post(New Dictionary(Of String, String), target:="uxBGApplicationGrid", argument:="Page$" & page)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' This is the state the page must be in for a new entry. Save is enabled, Update and Delete
    ''' are disabled, the LC product choice is enabled, and no application-id label is on the page.
    ''' </summary>
    Private Shared Sub AssertNewEntryState(ByVal session As PageSession)
        Assert.False(session.IsDisabled("uxSave"))
        Assert.True(session.IsDisabled("uxUpdate"))
        Assert.True(session.IsDisabled("uxDelete"))
        Assert.False(session.IsDisabled("uxLC"))
        Assert.DoesNotContain("uxlBGApplicationId", session.Html)
    End Sub

    <Fact>
    Public Sub OpenShowsTheNewEntryForm()
        Dim session As New PageSession()
        session.Open()
        For Each label As String In {"Account Number", "Applicant Name", "Applicant Address", "Sanction Date", "Expiry Date",
                                     "Limit Sanctioned", "Currency", "Beneficiary Name", "BG No", "BG Type", "Guarantee Amount",
                                     "Purpose", "Margin (%)", "Commission", "Margin Details", "Guarantee From Date",
                                     "Guarantee To Date", "Claim From Date", "Claim To Date"}
            ' The angle brackets on both sides make each label match only as an element's whole
            ' text, not as part of a longer text.
            Assert.Contains(">" & label & "<", session.Html)
        Next
        Assert.Contains("<option value=""2"">EUR</option>", session.Html)
        Assert.Contains("<option value=""102"">Bid Bond</option>", session.Html)
        ' SelectedText falls back to the first option when none is marked selected. So this checks
        ' the account shown, whether or not the list marks it.
        Assert.Equal("CA-0100-0001001", session.SelectedText("uxAccountNumber"))
        AssertNewEntryState(session)
        ' A plain first open must show no message.
        Assert.Null(session.Alert())
    End Sub

    <Fact>
    Public Sub SaveClearsTheFormAndSearchListsTheRecord()
        Dim session As New PageSession()
        Dim bgNo As String = NewBGNo()
        session.Open()
        Dim noCurrency As Dictionary(Of String, String) = Record(NewBGNo())
        ' The page is expected to answer currency "0" with its "Select currency ." message. This
        ' record has its own BG No, so it can't be mistaken for the one saved next.
        noCurrency("uxCurrency") = "0"
        session.Post(noCurrency, "uxSave")
        Assert.Contains("Select currency .", session.Html)
        session.Post(Record(bgNo), "uxSave")
        Assert.Equal("Record saved successfully.", session.Alert())
        Assert.DoesNotContain("Select currency .", session.Html)
        ' Field gives Nothing for a field that isn't posted. Expecting "" therefore checks that
        ' the field is still there and has been emptied.
        Assert.Equal("", session.Field("uxApplicantName"))
        Assert.Equal("", session.Field("uxSanctionDate$uxDate"))
        ' Skip(1) drops the application id, which the test can't know in advance. The amount sent
        ' as 1234.5 comes back with two decimals as "1234.50".
        Assert.Equal({"Ann Applicant", "05/03/2026", "04/03/2027", bgNo, "Bid Bond", "Ben Beneficiary", "1234.50"}, Find(session, bgNo).Skip(1).ToArray())
    End Sub

    <Fact>
    Public Sub SaveOfAWrongAmountOrDateShowsTheErrorAndSavesNothing()
        Dim session As New PageSession()
        Dim bgNo As String = NewBGNo()
        session.Open()
        Dim wrongAmount As Dictionary(Of String, String) = Record(bgNo)
        wrongAmount("uxGuranteeAmount") = "12x"
        session.Post(wrongAmount, "uxSave")
        ' The expected text is the message Visual Basic's conversion from string to Decimal gives,
        ' shown to the user as an alert.
        Assert.Equal("Conversion from string ""12x"" to type 'Decimal' is not valid.", session.Alert())
        Dim wrongDate As Dictionary(Of String, String) = Record(bgNo)
        ' There is no 30 February, so this day-first date fails to convert to Date.
        wrongDate("uxExpiryDate$uxDate") = "30/02/2027"
        session.Post(wrongDate, "uxSave")
        Assert.Equal("Conversion from string ""30/02/2027"" to type 'Date' is not valid.", session.Alert())
        ' Both bad posts used the same BG No, so finding nothing shows that neither of them saved
        ' a record.
        Assert.Null(Find(session, bgNo))
    End Sub

    <Fact>
    Public Sub SearchWithNoApplicationsSaysSo()
        Dim session As New PageSession()
        session.Open()
        ' Empties the signed-in account through the page itself, then searches once more.
        Do
            session.Post("uxSearch")
            Dim rows As List(Of String()) = session.GridRows()
            If rows.Count = 0 Then Exit Do
            For Each row As String() In rows
                session.Open("?openmode=select&bgid=" & row(0))
                session.Post("uxDelete")
            Next
        Loop
        ' This alert comes from the last search, the one that found no rows.
        Assert.Equal("Record does not exists.", session.Alert())
    End Sub

    <Fact>
    Public Sub GridPageTwoComesFromTheSearchKeptInViewState()
        Dim session As New PageSession()
        Dim bgNos As New List(Of String)
        ' Eleven saves give more rows than the ten on one page, so a second page must exist. Other
        ' sessions' records may add more.
        For i As Integer = 1 To 11
            bgNos.Add(NewBGNo())
            session.Open()
            session.Post(Record(bgNos.Last()), "uxSave")
        Next
        session.Post("uxSearch")
        Dim firstPage As List(Of String()) = session.GridRows()
        Assert.Equal(10, firstPage.Count)
        ' A record saved by another session after the search is not in the kept DataSet.
        Dim later As String = NewBGNo()
        ' A new PageSession has its own cookies and so its own server session. The kept search of
        ' the first session can't see this record.
        Save(New PageSession(), later)
        ' Paging posts no new search. So page 2 can only come from the results kept from the
        ' search above.
        session.Post(New Dictionary(Of String, String), target:="uxBGApplicationGrid", argument:="Page$2")
        Dim secondPage As List(Of String()) = session.GridRows()
        Assert.NotEmpty(secondPage)
        ' No row on page 2 may repeat an id from page 1, and the record saved after the search
        ' must not appear.
        Assert.DoesNotContain(secondPage, Function(r) firstPage.Exists(Function(f) f(0) = r(0)) OrElse r(4) = later)
    End Sub

    <Fact>
    Public Sub SelectFromTheGridOpensTheRecordForEditing()
        Dim session As New PageSession()
        Dim bgNo As String = NewBGNo()
        Dim id As String = SelectSaved(session, bgNo)
        ' The span whose id ends in uxBGApplicationNo must hold exactly the id that the search
        ' found.
        Assert.Matches("uxBGApplicationNo""[^>]*>" & id & "</span>", session.Html)
        Assert.Contains("Bank Guarantee Application Number :", session.Html)
        Assert.Equal(bgNo, session.Field("uxBGNo"))
        Assert.Equal("05/03/2026", session.Field("uxSanctionDate$uxDate"))
        Assert.Equal("1234.50", session.Field("uxGuranteeAmount"))
        Assert.Equal("Bid Bond", session.SelectedText("uxBgType"))
        Assert.Equal("EUR", session.SelectedText("uxCurrency"))
        ' Select mode reverses the new-entry buttons. Save and both product choices are disabled,
        ' while Update and Delete are enabled.
        Assert.True(session.IsDisabled("uxSave"))
        Assert.False(session.IsDisabled("uxUpdate"))
        Assert.False(session.IsDisabled("uxDelete"))
        Assert.True(session.IsDisabled("uxLC"))
        Assert.True(session.IsDisabled("uxSG"))
    End Sub

    <Fact>
    Public Sub UpdateChangesTheRecordAndKeepsTheRest()
        Dim session As New PageSession()
        Dim bgNo As String = NewBGNo()
        Dim id As String = SelectSaved(session, bgNo)
        ' Post starts from the fields of the record opened in select mode. Only these two change;
        ' every other field posts the value it was loaded with.
        session.Post(New Dictionary(Of String, String) From {{"uxBeneficiaryName", "New Beneficiary"}, {"uxGuranteeAmount", "99.9"}}, "uxUpdate")
        Assert.Equal("Record updated successfully.", session.Alert())
        Assert.Equal("", session.Field("uxBGNo"))
        Assert.Equal({"Ann Applicant", "05/03/2026", "04/03/2027", bgNo, "Bid Bond", "New Beneficiary", "99.90"}, Find(session, bgNo).Skip(1).ToArray())
        ' Opening the record again checks that the fields not sent as changes kept their saved
        ' values.
        session.Open("?openmode=select&bgid=" & id)
        Assert.Equal("EUR", session.SelectedText("uxCurrency"))
        Assert.Equal("Bid Bond", session.SelectedText("uxBgType"))
        Assert.Equal("1 High Street", session.Field("uxApplicantAddress"))
        Assert.Equal("31/03/2027", session.Field("uxGuaranteeToDate$uxDate"))
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndRemovesTheRecord()
        Dim session As New PageSession()
        Dim bgNo As String = NewBGNo()
        SelectSaved(session, bgNo)
        ' The confirm script must be in the onclick of the delete button's input. A plain HTTP
        ' post never runs that script, so the next line deletes without being asked.
        Assert.Matches("<input [^>]*onclick=""return confirm\(.*id=""ctl00_CPH_HelpDesk_uxDelete""", session.Html)
        session.Post("uxDelete")
        Assert.Equal("Record deleted successfully.", session.Alert())
        Assert.Null(Find(session, bgNo))
    End Sub

    <Fact>
    Public Sub CancelClearsTheFormBackToNewEntry()
        Dim session As New PageSession()
        SelectSaved(session, NewBGNo())
        session.Post("uxCancel")
        Assert.Null(session.Alert())
        Assert.Equal("", session.Field("uxBGNo"))
        Assert.Equal("", session.Field("uxClaimToDate$uxDate"))
        ' "Select" is the text of the BG type list's first option, so after Cancel no real type is
        ' chosen.
        Assert.Equal("Select", session.SelectedText("uxBgType"))
        AssertNewEntryState(session)
    End Sub

    <Fact>
    Public Sub BackReturnsToTheFormWithTheProductChoiceOfItsMode()
        Dim session As New PageSession()
        Dim id As String = Save(session, NewBGNo())
        ' From a fresh open, going to the search and back must return to the form with the LC
        ' choice enabled.
        session.Open()
        session.Post("uxSearch")
        session.Post("uxBack")
        Assert.Contains("uxApplicantName", session.Html)
        Assert.False(session.IsDisabled("uxLC"))
        ' From select mode, the search view hides the form. Back must restore the form with LC
        ' still disabled, as select mode leaves it.
        session.Open("?openmode=select&bgid=" & id)
        session.Post("uxSearch")
        Assert.DoesNotContain("uxApplicantName", session.Html)
        session.Post("uxBack")
        Assert.Contains("uxApplicantName", session.Html)
        Assert.True(session.IsDisabled("uxLC"))
    End Sub

    <Theory>
    <InlineData("uxLC", "/LCApplication.aspx?Isimport=1")>
    <InlineData("uxSG", "/SG/SGApplication.aspx?")>
    Public Sub ProductChoiceRedirectsToItsPage(ByVal product As String, ByVal page As String)
        Dim session As New PageSession()
        session.Open()
        ' The choice posts back with the control itself as the event target. Redirects are not
        ' followed, so Location keeps the address the page sends the browser to.
        session.Post(New Dictionary(Of String, String) From {{"Product", product}}, target:=product)
        Assert.EndsWith(page, session.Location)
    End Sub

End Class
