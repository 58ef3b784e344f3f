''' <summary>The entry row's jobs (add, edit, delete, clear) and the pickers' lists, over HTTP on the site
''' that tests/run.sh starts. The entry row is posted as the page's script posts it.</summary>
<TestFixture>
Public Class EntryRowPageTests

    ''' <summary>
    ''' Fills the entry row with the shared FillEntryRow helper, then posts the row's Add image
    ''' button, so a failed add and a successful one go through the same path; the returned text is
    ''' the postback's delta, where the page's messages appear.
    ''' </summary>
    Private Shared Function Add(ByVal client As PageClient, ByVal medicine As String, ByVal name As String, ByVal batch As String,
                                ByVal batchQty As String, ByVal qty As String, ByVal rate As String) As String
        DamageRequestPageTests.FillEntryRow(client, medicine, name, batch, batchQty, qty, rate)
        ' The button's name is looked up on each call, because the footer row's ctl number grows
        ' as rows are added to the list.
        Return client.PostBack(client.EntryRow("StoreReqImagebtnAdd"), image:=True)
    End Function

    <Test>
    Public Sub AddsAnItemWithinTheBatchStockAndTotals()
        Dim client As PageClient = DamageRequestPageTests.OpenPage("U1")
        ' A quantity of 501 against a batch quantity of 500 is refused, so the list's first row,
        ' ctl01, must not exist afterwards.
        Assert.That(Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "501", "1.5"), Does.Contain("Qty Exceeded Batch Qty"))
        Assert.That(client.Fields.ContainsKey("Rptr_DamageList$ctl01$hdnMedCode"), [Is].False, "no row")

        Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "4", "1.5")
        Assert.That(client.Fields("Rptr_DamageList$ctl01$hdnMedCode"), [Is].EqualTo("IT1"))
        ' The row's amount is quantity times rate: 4 × 1.5 = 6, which is also the total with a
        ' single row.
        Assert.That(client.Fields("Rptr_DamageList$ctl01$hdnAmount"), [Is].EqualTo("6"))
        Assert.That(client.Text, Does.Contain("Paracetamol 500mg").And.Contain("txt_Totalamount"" type=""text"" class=""decimalCount"" value=""6"""))
    End Sub

    <Test>
    Public Sub EditPutsTheRowBackInTheEntryRowAndAddUpdatesIt()
        Dim client As PageClient = DamageRequestPageTests.OpenPage("U1")
        Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "4", "1.5")
        ' ctl01 is the list's first row; editing it should copy its values back into the footer's
        ' entry row.
        client.PostBack("Rptr_DamageList$ctl01$ListingEdit", image:=True)
        Assert.That(client.Fields(client.EntryRow("txt_MedList")), [Is].EqualTo("Paracetamol 500mg"))
        Assert.That(client.Fields(client.EntryRow("hdnFooterBatchCode")), [Is].EqualTo("PC101"))
        Assert.That(client.Fields(client.EntryRow("txt_qty")), [Is].EqualTo("4"))

        ' Adding after an edit replaces the edited row rather than appending one, so the total
        ' becomes 10 × 1.5 = 15.
        Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "10", "1.5")
        Assert.That(client.Fields("Rptr_DamageList$ctl01$hdnQty"), [Is].EqualTo("10"))
        Assert.That(client.Fields.ContainsKey("Rptr_DamageList$ctl02$hdnQty"), [Is].False, "still one row")
        Assert.That(client.Text, Does.Contain("value=""15"""))
    End Sub

    <Test>
    Public Sub DeleteRemovesTheRowAndItsAmountFromTheTotal()
        Dim client As PageClient = DamageRequestPageTests.OpenPage("U1")
        Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "4", "1.5")
        ' The same medicine and batch a second time is refused as a duplicate; the total stays 6
        ' until the gloves row adds 3 × 8 = 24, giving 30.
        Assert.That(Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "2", "1.5"), Does.Contain("Entry already added"))
        Add(client, "IT4", "Surgical Gloves", "SG401", "1000", "3", "8")
        Assert.That(client.Text, Does.Contain("value=""30"""))

        client.PostBack("Rptr_DamageList$ctl01$ListingDelete", image:=True)
        ' Deleting row ctl01 takes its amount of 6 out of 30, leaving 24.
        Assert.That(client.Text, Does.Contain("value=""24""").And.Not.Contain("Paracetamol 500mg"))

        Assert.That(Add(client, "IT1", "Paracetamol 500mg", "PC101", "500", "2", "1.5"), Does.Not.Contain("Entry already added"), "a deleted row is no duplicate")
        ' The re-added row brings 2 × 1.5 = 3, so 24 becomes 27.
        Assert.That(client.Text, Does.Contain("value=""27""").And.Contain("Paracetamol 500mg"))
    End Sub

    <Test>
    Public Sub ClearEmptiesTheEntryRow()
        Dim client As PageClient = DamageRequestPageTests.OpenPage("U1")
        DamageRequestPageTests.FillEntryRow(client, "IT1", "Paracetamol 500mg", "PC101", "500", "4", "1.5")
        client.PostBack(client.EntryRow("StoreReqImagebtnClear"), image:=True)
        ' Both the visible text boxes and the hidden codes behind them must be cleared.
        For Each name As String In {"txt_MedList", "hdnFooterMedCode", "txt_batchCode", "hdnFooterBatchCode", "txt_qty", "hdnFooterBatchQty"}
            Assert.That(client.Fields(client.EntryRow(name)), [Is].Empty, name)
        Next
    End Sub

    <Test>
    Public Sub PickersListTheMedicinesAndBatchesOfTheSessionsOutlet()
        ' A new client signed in as U2, so the pickers list items and batches for that session's
        ' outlet rather than U1's.
        Dim client As New PageClient
        client.SignIn("U2")
        Assert.That(client.Get("/CSSD/CSSDItemSearch.ashx?term=syrup"), Does.Contain("""code"":""IT3""").And.Not.Contain("IT1"))
        ' Another test adds gloves for U1, but this outlet has no gloves batch, so the search
        ' returns an empty JSON array.
        Assert.That(client.Get("/CSSD/CSSDItemSearch.ashx?term=gloves"), [Is].EqualTo("[]"), "no batch in this outlet")
        Dim batches As String = client.Get("/CSSD/CSSDItemSearch.ashx?item=IT3")
        ' The batch lookup returns JSON, and the assertion checks this exact text, including field
        ' order and two-decimal numbers.
        Assert.That(batches, Does.Contain("""value"":""CS302"",""expDate"":""31/10/2027"",""qty"":25.00,""typeCode"":""BOT"",""type"":""Bottle"",""rate"":56.00"))
        Assert.That(batches, Does.Not.Contain("CS301"), "another outlet's batch")
    End Sub

End Class
