' Stand-in for the help desk web service's client proxy, whose server can't be had here. It keeps
' only the members the BG application page calls, typed as the service's proxy types them, and does
' the work over HelpDeskData.xml (currencies, BG types of each org element, customers' accounts),
' keeping the BG applications in memory for the life of the site.
Imports System.IO
Imports System.Web

Namespace MelleLio.WsHelpDesk.Proxy

    ''' <summary>
    ''' Answers the BG application page's calls from two shared tables: Data, read once at first
    ''' use, serves the currency list and the BG types filtered by org element, while saved
    ''' applications live in Applications, where an id of 0 adds a row numbered from LastId and any
    ''' other id overwrites the row found by that key. Every read and write of Applications happens
    ''' under a lock on that table; Describe copies the matching rows out under the lock, then fills
    ''' each copy's BG type description and currency code by lookup, and both search and load go
    ''' through it.
    ''' </summary>
    Public Class RequestClient

        Friend Shared ReadOnly Data As DataSet = LoadData()
        Private Shared ReadOnly Applications As DataTable = CreateApplications()
        Private Shared LastId As Integer

        Private Shared Function LoadData() As DataSet
            Dim ds As New DataSet()
            ds.ReadXml(Path.Combine(HttpRuntime.BinDirectory, "HelpDeskData.xml"))
            Return ds
        End Function

        Private Shared Function CreateApplications() As DataTable
            Dim table As New DataTable("BGApplication")
            table.Columns.Add("BGApplicationId", GetType(Integer))
            For Each name As String In {"AccountId", "OrgElementId", "BGTypeId", "BGTypeIndex", "CurrencyId", "UserId"}
                table.Columns.Add(name, GetType(Integer))
            Next
            For Each name As String In {"ApplicantName", "ApplicantAddress", "BGNo", "Purpose", "Beneficiary", "MarginDetails"}
                table.Columns.Add(name, GetType(String))
            Next
            For Each name As String In {"LimitSanctioned", "GuranteeAmount", "Margin", "Commission"}
                table.Columns.Add(name, GetType(Decimal))
            Next
            For Each name As String In {"SanctionDate", "ExpiryDate", "GuaranteeFromDate", "GuaranteeToDate", "ClaimFromDate", "ClaimToDate"}
                table.Columns.Add(name, GetType(Date))
            Next
            table.PrimaryKey = {table.Columns("BGApplicationId")}
            Return table
        End Function

        Public Function BindCurrency() As DataSet
            Dim ds As New DataSet()
            ds.Tables.Add(Data.Tables("Currency").Copy())
            Return ds
        End Function

        Public Function BindBgType(ByVal orgElementId As Integer) As DataSet
            Dim view As New DataView(Data.Tables("BgType"), "OrgElementId = '" & orgElementId & "'", "", DataViewRowState.CurrentRows)
            Dim ds As New DataSet()
            ds.Tables.Add(view.ToTable(False, "CodeId", "Description"))
            Return ds
        End Function

        Public Function SaveBgApplication(ByVal accountId As Integer, ByVal applicantName As String, ByVal applicantAddress As String, ByVal limitSanctioned As Decimal,
                                          ByVal sanctionDate As Date, ByVal expiryDate As Date, ByVal bgNo As String, ByVal bgTypeId As Integer, ByVal bgTypeIndex As Integer,
                                          ByVal guranteeAmount As Decimal, ByVal purpose As String, ByVal beneficiary As String, ByVal currencyId As Integer, ByVal currency As String,
                                          ByVal userId As Integer, ByVal bgApplicationId As Integer, ByVal orgElementId As Integer,
                                          ByVal guaranteeFromDate As Date, ByVal guaranteeToDate As Date, ByVal claimFromDate As Date, ByVal claimToDate As Date) As Integer
            SyncLock Applications
                Dim row As DataRow
                If bgApplicationId = 0 Then
                    row = Applications.NewRow()
                    LastId += 1
                    row("BGApplicationId") = LastId
                Else
                    row = Applications.Rows.Find(bgApplicationId)
                End If
                row.ItemArray = {row("BGApplicationId"), accountId, orgElementId, bgTypeId, bgTypeIndex, currencyId, userId,
                                 applicantName, applicantAddress, bgNo, purpose, beneficiary, Nothing,
                                 limitSanctioned, guranteeAmount, Nothing, Nothing,
                                 sanctionDate, expiryDate, guaranteeFromDate, guaranteeToDate, claimFromDate, claimToDate}
                If bgApplicationId = 0 Then Applications.Rows.Add(row)
            End SyncLock
            Return bgApplicationId
        End Function

        Public Function SearchBGApplication(ByVal accountId As Integer, ByVal orgElementId As Integer) As DataSet
            Dim ds As New DataSet()
            ds.Tables.Add(Describe("AccountId = " & accountId & " AND OrgElementId = " & orgElementId).DefaultView.ToTable(False,
                          "BGApplicationId", "ApplicantName", "SanctionDate", "ExpiryDate", "BGNo", "BGType", "Beneficiary", "GuranteeAmount"))
            Return ds
        End Function

        Public Function LoadBGApplication(ByVal bgid As Integer, ByVal orgElementId As Integer) As DataSet
            Dim ds As New DataSet()
            ds.Tables.Add(Describe("BGApplicationId = " & bgid & " AND OrgElementId = " & orgElementId))
            Return ds
        End Function

        Public Sub DeleteBGApplication(ByVal bgid As Integer, ByVal orgElementId As Integer)
            SyncLock Applications
                For Each row As DataRow In Applications.Select("BGApplicationId = " & bgid & " AND OrgElementId = " & orgElementId)
                    Applications.Rows.Remove(row)
                Next
            End SyncLock
        End Sub

        Public Sub Close()
        End Sub

        ''' <summary>
        ''' The applications that pass the filter, with their BG type's description and currency's code.
        ''' </summary>
        Private Shared Function Describe(ByVal filter As String) As DataTable
            Dim result As DataTable
            SyncLock Applications
                result = Applications.Clone()
                For Each row As DataRow In Applications.Select(filter, "BGApplicationId")
                    result.ImportRow(row)
                Next
            End SyncLock
            result.Columns.Add("BGType", GetType(String))
            result.Columns.Add("CurrencyCode", GetType(String))
            For Each row As DataRow In result.Rows
                For Each bgType As DataRow In Data.Tables("BgType").Select("OrgElementId = '" & row("OrgElementId") & "' AND CodeId = '" & row("BGTypeId") & "'")
                    row("BGType") = bgType("Description")
                Next
                For Each currency As DataRow In Data.Tables("Currency").Select("CurrencyId = '" & row("CurrencyId") & "'")
                    row("CurrencyCode") = currency("CurrencyCode")
                Next
            Next
            Return result
        End Function

    End Class

End Namespace
