Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Store master data: outlets, and the items and batches an outlet holds.</summary>
    Public Class GeneralStoreBLL

        Public Function GetOutlets(ByVal outletCode As String) As DataTable
            Return GetTable("SELECT ou_code, ouc_desc FROM outlet WHERE ou_code = @p0", outletCode)
        End Function

        ''' <summary>The items with a batch in the outlet whose name contains the text.</summary>
        Public Function GetOutletItems(ByVal outletCode As String, ByVal text As String) As DataTable
            Return GetTable("SELECT DISTINCT i.it_code, i.itc_desc FROM item i JOIN item_batch b ON b.it_code = i.it_code " &
                            "WHERE b.ou_code = @p0 AND i.itc_desc ILIKE '%' || @p1 || '%' ORDER BY i.itc_desc LIMIT 20", outletCode, text)
        End Function

        ''' <summary>The item's batches in the outlet: expiry, stock, unit type and purchase rate.</summary>
        Public Function GetItemBatches(ByVal outletCode As String, ByVal itemCode As String) As DataTable
            Return GetTable("SELECT b.itc_batchno, b.itd_expdate, b.itn_qty, b.itn_prate, u.ut_code, u.utc_desc FROM item_batch b " &
                            "JOIN item i ON i.it_code = b.it_code JOIN unit_type u ON u.ut_code = i.ut_code " &
                            "WHERE b.ou_code = @p0 AND b.it_code = @p1 ORDER BY b.itd_expdate, b.itc_batchno", outletCode, itemCode)
        End Function

    End Class

End Namespace
