Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>An outlet's earlier damage requests: the history list, one request's items, and cancelling one.</summary>
    Public Class DamageBLL

        ''' <summary>The outlet's requests that are not cancelled, newest first; only DMC_SLNO when it is set.</summary>
        Public Function GetDamageHistoryList(ByVal damage As DamageDto) As DataTable
            Dim sql As String = "SELECT ROW_NUMBER() OVER (ORDER BY drc_slno DESC) AS RowSlno, drc_slno AS DM_NO, drc_description AS DMC_DESCRIPTION, " &
                                "drd_date AS DMD_DATE, drn_amount AS DMN_AMOUNT, drc_slno AS DMC_SLNO " &
                                "FROM damage_request WHERE ou_code = @p0 AND drc_cancel = 'N'"
            If String.IsNullOrEmpty(damage.DMC_SLNO) Then
                Return GetTable(sql & " ORDER BY drc_slno DESC", damage.OU_CODE)
            End If
            Return GetTable(sql & " AND drc_slno = @p1", damage.OU_CODE, CInt(damage.DMC_SLNO))
        End Function

        ''' <summary>The items of request DMC_SLNO of the outlet, with each batch's expiry and purchase rate.</summary>
        Public Function GetDamageEntryDetails(ByVal damage As DamageDto) As DataTable
            Return GetTable("SELECT i.itc_desc, d.drc_batchno, b.itd_expdate AS drd_expdate, d.drn_qty, b.itn_prate AS drn_prate, d.drn_amount " &
                            "FROM damage_request_item d JOIN item i ON i.it_code = d.it_code " &
                            "JOIN item_batch b ON b.ou_code = d.ou_code AND b.it_code = d.it_code AND b.itc_batchno = d.drc_batchno " &
                            "WHERE d.drc_slno = @p0 AND d.ou_code = @p1 ORDER BY d.drn_itemslno", CInt(damage.DMC_SLNO), damage.OU_CODE)
        End Function

        ''' <summary>Marks request DMC_SLNO of the outlet cancelled by US_CODE; False when there is no such request.</summary>
        Public Function CancelDamageEntry(ByVal damage As DamageDto) As Boolean
            Return Execute("UPDATE damage_request SET drc_cancel = 'Y', drc_canceluscode = @p0 WHERE drc_slno = @p1 AND ou_code = @p2",
                           damage.US_CODE, CInt(damage.DMC_SLNO), damage.OU_CODE) > 0
        End Function

    End Class

End Namespace
