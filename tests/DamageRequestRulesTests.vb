Imports System.Data

''' <summary>The rules the page's jobs rest on, through the domain classes, against the PostgreSQL
''' database that tests/run.sh creates with the sample rows.</summary>
<TestFixture>
Public Class DamageRequestRulesTests

    ''' <summary>
    ''' Returns the first column of the first row, so the query must return at least one row.
    ''' </summary>
    Friend Shared Function Scalar(ByVal sql As String) As Object
        Return GetTable(sql).Rows(0)(0)
    End Function

    ''' <summary>Saves a request of the outlet by the user with the given (item, batch, qty) items; returns its number.</summary>
    Friend Shared Function SaveRequest(ByVal outlet As String, ByVal user As String, ByVal description As String, ParamArray items As Object()()) As Integer
        ' The header amount is fixed at 10 and the hospital code at H1, whatever the items add up
        ' to.
        Dim request As New CSSDDamageRequestDto With {.DRC_DESCRIPTION = description, .OU_CODE = outlet, .US_CODE = user,
                                                       .DRC_MHCODE = "H1", .DRD_DATE = Date.Now, .DRN_AMOUNT = 10}
        For Each item As Object() In items
            ' Each item's amount is twice its quantity, so a quantity of 3 stores 6. The array
            ' entries are untyped and are converted when assigned.
            request.DamageRequestItem.Add(New CSSDDamageRequestItemDto With {.IT_CODE = item(0), .DRC_BATCHNO = item(1), .DRN_QTY = item(2), .DRN_AMOUNT = item(2) * 2})
        Next
        ' The number is read before the save and matches the saved one only while no other save
        ' runs in between.
        Dim slNo As Integer = CInt(New CssdBLL().GetDamageRequestSlNo())
        Assert.That(New CssdBLL().SaveDamageRequestForOutlet(request), [Is].True)
        Return slNo
    End Function

    <Test>
    Public Sub SaveTakesTheNextNumberAndStoresHeaderAndItems()
        ' Saves two items, with item numbers 1 and 2 in the order given.
        Dim slNo As Integer = SaveRequest("OU1", "U1", "Water damage", {"IT1", "PC102", 3}, {"IT2", "AM201", 2})

        ' Once this save is stored, the next number is one more than the saved one.
        Assert.That(New CssdBLL().GetDamageRequestSlNo(), [Is].EqualTo((slNo + 1).ToString()))
        ' An empty outlet code finds the request whatever its outlet is.
        Dim header As DataTable = New CssdBLL().GetDamageRequest("", slNo.ToString())
        ' DataTable column lookup ignores case, so the upper-case names find the lower-case
        ' columns the query returns.
        Assert.That(header.Rows(0)("DRC_DESCRIPTION"), [Is].EqualTo("Water damage"))
        Assert.That(header.Rows(0)("OUC_DESC"), [Is].EqualTo("Main Pharmacy"))
        Assert.That(header.Rows(0)("USC_NAME"), [Is].EqualTo("Asha Nair"))
        Dim items As DataTable = New DamageBLL().GetDamageEntryDetails(New DamageDto With {.OU_CODE = "OU1", .DMC_SLNO = slNo.ToString()})
        Assert.That(items.Rows.Count, [Is].EqualTo(2))
        ' Rows(1) is the second item given, because the details are sorted by item number.
        Assert.That(items.Rows(1)("ITC_DESC"), [Is].EqualTo("Amoxicillin 250mg"))
        Assert.That(items.Rows(1)("DRN_QTY"), [Is].EqualTo(2D))
        ' The expected rate 4.25 is batch AM201's purchase rate, joined in from item_batch rather
        ' than stored on the item.
        Assert.That(items.Rows(1)("DRN_PRATE"), [Is].EqualTo(4.25D))
        ' The request belongs to OU1, so the OU2 filter finds nothing.
        Assert.That(New CssdBLL().GetDamageRequest("OU2", slNo.ToString()).Rows.Count, [Is].EqualTo(0), "another outlet's filter")
    End Sub

    <Test>
    Public Sub ApprovalStoresFlagsPerItemAndApprovesTheRequestOnlyWhenAnItemIs()
        Dim slNo As Integer = SaveRequest("OU1", "U1", "Expired", {"IT1", "PC101", 1}, {"IT2", "AM201", 1}, {"IT3", "CS301", 1})
        Dim approval As New CSSDDamageRequestDto With {.DRC_SLNO = slNo}
        ' Only IT2 is sent, as rejected, while the header's DRC_APPROVED keeps its default 'N'.
        approval.DamageRequestItem.Add(New CSSDDamageRequestItemDto With {.IT_CODE = "IT2", .OU_CODE = "OU1", .DRC_REJECTED = "Y"c,
                                                                          .DRD_APPREJDATE = New Date(2026, 12, 2), .DRC_APREJUSCODE = "U2"})
        Call New CssdBLL().UpdateDamageRequestForOutlet(approval)
        Assert.That(Scalar("SELECT drc_approved FROM damage_request WHERE drc_slno = " & slNo), [Is].EqualTo("N"), "a rejection alone")
        ' The expected text "YNU22026-12-02" reads as rejected Y, approved N, approver U2 and the
        ' approval date.
        Assert.That(Scalar("SELECT drc_rejected || drc_approved || drc_aprejuscode || to_char(drd_apprejdate, 'YYYY-MM-DD') FROM damage_request_item WHERE drc_slno = " & slNo & " AND it_code = 'IT2'"),
                    [Is].EqualTo("YNU22026-12-02"))

        ' Replaces the list's only entry, so this call touches IT1 alone and leaves IT2's
        ' rejection as stored.
        approval.DamageRequestItem(0) = New CSSDDamageRequestItemDto With {.IT_CODE = "IT1", .OU_CODE = "OU1", .DRC_APPROVED = "Y"c, .DRD_APPREJDATE = Date.Now, .DRC_APREJUSCODE = "U2"}
        ' With the header flag set, the request's header row is updated too.
        approval.DRC_APPROVED = "Y"c
        Call New CssdBLL().UpdateDamageRequestForOutlet(approval)
        Assert.That(Scalar("SELECT drc_approved FROM damage_request WHERE drc_slno = " & slNo), [Is].EqualTo("Y"))

        ' IT1 is now approved and IT2 rejected, so "P" leaves only IT3.
        Dim pending As DataTable = New CssdBLL().GetDamageRequestDetails(slNo.ToString(), "P")
        Assert.That(pending.Rows.Count, [Is].EqualTo(1), "only the item neither approved nor rejected")
        Assert.That(pending.Rows(0)("MedCode"), [Is].EqualTo("IT3"))
        ' Any status other than "P" returns all three items.
        Assert.That(New CssdBLL().GetDamageRequestDetails(slNo.ToString(), "A").Rows.Count, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub HistoryFiltersByNumberAndLeavesOutCancelledRequests()
        Dim kept As Integer = SaveRequest("OU1", "U1", "Kept", {"IT4", "SG401", 1})
        ' Its quantity of 2 stores an item amount of 4.
        Dim cancelled As Integer = SaveRequest("OU1", "U1", "Cancelled", {"IT4", "SG401", 2})
        Dim damage As New DamageBLL()

        ' Setting DMC_SLNO narrows the history to that one request.
        Dim one As DataTable = damage.GetDamageHistoryList(New DamageDto With {.OU_CODE = "OU1", .DMC_SLNO = kept.ToString()})
        Assert.That(one.Rows.Count, [Is].EqualTo(1))
        Assert.That(one.Rows(0)("DMC_DESCRIPTION"), [Is].EqualTo("Kept"))
        ' The update matches no row of OU2, so 0 rows are affected and the cancel returns False.
        Assert.That(damage.CancelDamageEntry(New DamageDto With {.OU_CODE = "OU2", .DMC_SLNO = cancelled.ToString(), .US_CODE = "U2"}), [Is].False, "another outlet's request")
        Assert.That(damage.CancelDamageEntry(New DamageDto With {.OU_CODE = "OU1", .DMC_SLNO = cancelled.ToString(), .US_CODE = "U1"}), [Is].True)

        Dim numbers As New List(Of Integer)
        ' Without DMC_SLNO the whole outlet's history is listed, newest first.
        For Each row As DataRow In damage.GetDamageHistoryList(New DamageDto With {.OU_CODE = "OU1"}).Rows
            numbers.Add(CInt(row("DMC_SLNO")))
        Next
        ' The kept request is still listed and the cancelled one is left out, whatever other
        ' requests earlier tests saved for OU1.
        Assert.That(numbers, Has.Member(kept).And.Not.Member(cancelled))
    End Sub

End Class
