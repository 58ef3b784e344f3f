Imports System.Data

''' <summary>The page's jobs, driven over HTTP on the site that tests/run.sh starts.</summary>
<TestFixture>
Public Class DamageRequestPageTests

    Private Const PagePath As String = "/CSSD/CSSDDamageRequest.aspx"

    ''' <summary>
    ''' Signs in as the user first and then loads the page; query is appended to the path unchanged.
    ''' </summary>
    Friend Shared Function OpenPage(ByVal userCode As String, Optional ByVal query As String = "") As PageClient
        Dim client As New PageClient
        client.SignIn(userCode)
        client.Get(PagePath & query)
        Return client
    End Function

    ''' <summary>Fills the entry row as the page's script leaves it once a medicine and batch are picked and a quantity typed.</summary>
    Friend Shared Sub FillEntryRow(ByVal client As PageClient, ByVal medicine As String, ByVal name As String, ByVal batch As String,
                                   ByVal batchQty As String, ByVal qty As String, ByVal rate As String)
        ' The amount is worked out as quantity times rate, so "3" and "8" give "24". Expiry and
        ' unit type are the same for every row filled here.
        Dim values As New Dictionary(Of String, String) From {
            {"hdnFooterMedCode", medicine}, {"txt_MedList", name}, {"hdnFooterBatchCode", batch}, {"txt_batchCode", batch},
            {"txt_expDate", "31/12/2027"}, {"hdnFooterBatchQty", batchQty}, {"txt_qty", qty}, {"txt_type", "Tablet"},
            {"hdnFootertypeCode", "TAB"}, {"txt_rate", rate}, {"txt_amount", (CDbl(qty) * CDbl(rate)).ToString()}}
        For Each value As KeyValuePair(Of String, String) In values
            ' Each key is turned into the entry row's own field name through EntryRow before its
            ' value is set.
            client.Fields(client.EntryRow(value.Key)) = value.Value
        Next
    End Sub

    <Test>
    Public Sub OpensANewRequestForTheSignedInUserOnly()
        ' A client that never signed in has no UserCode in its session, so the page sends it to
        ' the sign-in page.
        Dim stranger As New PageClient
        stranger.Get(PagePath)
        Assert.That(stranger.Location, Does.EndWith("/Login.aspx"))

        Dim client As PageClient = OpenPage("U1")
        ' The number shown must equal the next free number, which holds only while nothing is
        ' saved between the page load and this check.
        Assert.That(client.Fields("div_DamageId"), [Is].EqualTo(New CssdBLL().GetDamageRequestSlNo()))
        Assert.That(client.Fields("div_outLetName"), [Is].EqualTo("Main Pharmacy"))
        Assert.That(client.Fields("div_systemDate"), [Is].EqualTo(Date.Today.ToString("dd/MM/yyyy")))
        Assert.That(client.Fields("div_UserName"), [Is].EqualTo("Asha Nair"))
        Assert.That(client.Fields, Does.ContainKey("Rptr_DamageList$ctl01$txt_MedList"), "the entry row")
    End Sub

    <Test>
    Public Sub SavesTheRequestWithItsItemsOnceItHasADescription()
        Dim client As PageClient = OpenPage("U1")
        Dim slNo As String = client.Fields("div_DamageId")
        ' Three units of batch SG401 at rate 8 are filled in, which later gives the amount 24.
        FillEntryRow(client, "IT4", "Surgical Gloves", "SG401", "1000", "3", "8")
        client.PostBack(client.EntryRow("StoreReqImagebtnAdd"), image:=True)
        ' The first save has no description, so the page refuses it and shows the message instead
        ' of saving.
        Assert.That(client.PostBack("SaveButton"), Does.Contain("Description Is Empty"))

        client.Fields("txt_desc") = "Torn packs"
        Assert.That(client.PostBack("SaveButton"), Does.Contain("Data saved successfully"))
        ' After a save the page moves on to the next number, one more than the saved one.
        Assert.That(client.Fields("div_DamageId"), [Is].EqualTo((CInt(slNo) + 1).ToString()))
        Assert.That(client.Text, Does.Contain("Torn packs"), "among the earlier requests")
        ' The stored row reads "Torn packs:24.00:IT4/SG401/3.00", with 3 × 8 = 24 as the amount
        ' and the numeric columns printed to two decimals.
        Assert.That(DamageRequestRulesTests.Scalar("SELECT drc_description || ':' || drn_amount || ':' || (SELECT string_agg(it_code || '/' || drc_batchno || '/' || drn_qty, ',') " &
                                                   "FROM damage_request_item WHERE drc_slno = " & slNo & ") FROM damage_request WHERE drc_slno = " & slNo),
                    [Is].EqualTo("Torn packs:24.00:IT4/SG401/3.00"))
    End Sub

    <Test>
    Public Sub ApprovesAPendingRequestsItemAndReturnsToTheApprovalList()
        ' Status=P loads only items that are neither approved nor rejected, with PageFrom telling
        ' the page where to go back after saving.
        Dim client As PageClient = OpenPage("U2", "?slno=1&Status=P&PageFrom=DamageApproval")
        Assert.That(client.Text, Does.Contain("Paracetamol 500mg").And.Contain("Cough Syrup 100ml"))
        Assert.That(client.Fields("txt_desc"), Does.Contain("Broken in transit"))

        ' Ticks Approved on the first listed item only.
        client.Fields("rptDamageReqItems$ctl01$chkApproved") = "on"
        client.PostBack("SaveButton")
        Assert.That(client.Location, Does.EndWith("/CSSD/DamageApproval.aspx"))
        ' "IT1YNU2,IT3NNU2" shows that IT1 is approved by U2. IT3 stays unapproved and unrejected
        ' but still carries U2 as approver, because every listed item is written back.
        Assert.That(DamageRequestRulesTests.Scalar("SELECT string_agg(it_code || drc_approved || drc_rejected || COALESCE(drc_aprejuscode, '-'), ',' ORDER BY drn_itemslno) " &
                                                   "FROM damage_request_item WHERE drc_slno = 1"), [Is].EqualTo("IT1YNU2,IT3NNU2"))
        ' One approved item is enough to set the header to 'Y'.
        Assert.That(DamageRequestRulesTests.Scalar("SELECT drc_approved FROM damage_request WHERE drc_slno = 1"), [Is].EqualTo("Y"))
    End Sub

    <Test>
    Public Sub ShowsAnEarlierRequestWithItsItems()
        ' The request is saved straight through the domain classes so that the page has an earlier
        ' request to list.
        DamageRequestRulesTests.SaveRequest("OU2", "U2", "Seal broken", {"IT3", "CS302", 1})
        Dim client As PageClient = OpenPage("U2")
        ' The edit button is found by the row's description, not by its number, because the number
        ' depends on earlier saves.
        client.PostBack(client.ButtonInRow("Seal broken", "ListingEdit"), image:=True)
        Assert.That(client.Fields("txt_desc"), [Is].EqualTo("Seal broken"))
        Assert.That(client.Text, Does.Contain("Cough Syrup 100ml").And.Contain("CS302"))
    End Sub

    <Test>
    Public Sub CancelsAnEarlierRequestAndListsTheOthers()
        DamageRequestRulesTests.SaveRequest("OU2", "U2", "Still listed", {"IT3", "CS302", 1})
        Dim slNo As Integer = DamageRequestRulesTests.SaveRequest("OU2", "U2", "Entered twice", {"IT3", "CS302", 1})
        Dim client As PageClient = OpenPage("U2")
        client.PostBack(client.ButtonInRow("Entered twice", "ListingDelete"), image:=True)
        ' The cancelled request disappears from the list and the other one stays.
        Assert.That(client.Text, Does.Contain("Entry Cancelled").And.Contain("Still listed").And.Not.Contain("Entered twice"))
        ' The cancel flag and the cancelling user are stored together, here as "Y" followed by
        ' "U2".
        Assert.That(DamageRequestRulesTests.Scalar("SELECT drc_cancel || drc_canceluscode FROM damage_request WHERE drc_slno = " & slNo), [Is].EqualTo("YU2"))
    End Sub

    <Test>
    Public Sub ViewRequestsOpensTheApprovalList()
        Dim client As PageClient = OpenPage("U1")
        ' View Requests sends the browser to the approval list, with no query string.
        client.PostBack("btnViewPrevious")
        Assert.That(client.Location, Does.EndWith("/CSSD/DamageApproval.aspx"))
    End Sub

End Class
