Imports System.Data
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Damage requests of an outlet (damage_request and damage_request_item): numbering, save, approval and lookup.</summary>
    Public Class CssdBLL

        ''' <summary>
        ''' The next number is the highest drc_slno in the whole table plus one, across all outlets.
        ''' An empty table gives 0 + 1 = 1, and a highest number of 7 gives 8.
        ''' </summary>
        Private Const NextSlNoSql As String = "SELECT COALESCE(MAX(drc_slno), 0) + 1 FROM damage_request"

        ''' <summary>The number the next saved request will take.</summary>
        Public Function GetDamageRequestSlNo() As String
            ' This only previews the number, because the save works it out again inside its
            ' transaction. If another request is saved between the preview and the save, the
            ' number stored differs from the one shown.
            Return GetTable(NextSlNoSql).Rows(0)(0).ToString()
        End Function

        ''' <summary>Saves the header and its items under the next number, in one transaction.</summary>
        Public Function SaveDamageRequestForOutlet(ByVal request As CSSDDamageRequestDto) As Boolean
            ' Using disposes the transaction and the connection, so a statement that throws before
            ' Commit leaves nothing of the header or its items stored.
            Using connection As NpgsqlConnection = OpenConnection(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                ' The number is read again on the saving connection, so request.DRC_SLNO is never
                ' used when saving.
                Dim slNo As Integer = CInt(NewCommand(connection, NextSlNoSql, {}).ExecuteScalar())
                ' The Char flags are bound as one-character strings, so the default 'N'c is stored
                ' as "N".
                NewCommand(connection, "INSERT INTO damage_request (drc_slno, ou_code, us_code, drc_mhcode, drd_date, drc_description, drn_amount, drc_cancel, drc_approved) " &
                           "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                           {slNo, request.OU_CODE, request.US_CODE, request.DRC_MHCODE, request.DRD_DATE, request.DRC_DESCRIPTION,
                            request.DRN_AMOUNT, request.DRC_CANCEL.ToString(), request.DRC_APPROVED.ToString()}).ExecuteNonQuery()
                ' Item numbers start at 1 for each request and follow the list's order. Both
                ' detail queries sort by this number, and an empty list stores the header alone.
                Dim itemSlNo As Integer = 0
                For Each item As CSSDDamageRequestItemDto In request.DamageRequestItem
                    itemSlNo += 1
                    NewCommand(connection, "INSERT INTO damage_request_item (drc_slno, drn_itemslno, ou_code, it_code, drc_batchno, drn_qty, drn_amount, drc_cancel, drc_approved, drc_rejected) " &
                               "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                               {slNo, itemSlNo, request.OU_CODE, item.IT_CODE, item.DRC_BATCHNO, item.DRN_QTY, item.DRN_AMOUNT,
                                item.DRC_CANCEL.ToString(), item.DRC_APPROVED.ToString(), item.DRC_REJECTED.ToString()}).ExecuteNonQuery()
                Next
                transaction.Commit()
            End Using
            ' A failure surfaces as an exception, not as False, so any caller that gets a result
            ' always gets True.
            Return True
        End Function

        ''' <summary>Stores each item's approved and rejected flags, date and approver (by request, IT_CODE and
        ''' OU_CODE), and marks the request approved when the header says an item is.</summary>
        Public Function UpdateDamageRequestForOutlet(ByVal request As CSSDDamageRequestDto) As Boolean
            Using connection As NpgsqlConnection = OpenConnection(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                For Each item As CSSDDamageRequestItemDto In request.DamageRequestItem
                    ' Rows are matched by request, item code and outlet, not by item number. A
                    ' request holding the same item twice has both rows set by each DTO for that
                    ' item, and the last one written wins.
                    NewCommand(connection, "UPDATE damage_request_item SET drc_approved = @p0, drc_rejected = @p1, drd_apprejdate = @p2, drc_aprejuscode = @p3 " &
                               "WHERE drc_slno = @p4 AND it_code = @p5 AND ou_code = @p6",
                               {item.DRC_APPROVED.ToString(), item.DRC_REJECTED.ToString(), item.DRD_APPREJDATE, item.DRC_APREJUSCODE,
                                request.DRC_SLNO, item.IT_CODE, item.OU_CODE}).ExecuteNonQuery()
                Next
                ' The header can only be moved to 'Y' here and is never set back to 'N', so a call
                ' that only rejects items leaves the header as it was.
                If request.DRC_APPROVED = "Y"c Then
                    NewCommand(connection, "UPDATE damage_request SET drc_approved = 'Y' WHERE drc_slno = @p0", {request.DRC_SLNO}).ExecuteNonQuery()
                End If
                transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>One request's header with its user's and outlet's names; outlet "" takes any outlet.</summary>
        Public Function GetDamageRequest(ByVal outletCode As String, ByVal slNo As String) As DataTable
            ' slNo goes through CInt, so non-numeric text throws before any query runs. The inner
            ' joins drop a request whose user or outlet row is missing, and that request returns
            ' no rows.
            Return GetTable("SELECT r.drc_slno, u.usc_name, r.drd_date, o.ouc_desc, r.drn_amount, r.drc_description " &
                            "FROM damage_request r JOIN users u ON u.us_code = r.us_code JOIN outlet o ON o.ou_code = r.ou_code " &
                            "WHERE r.drc_slno = @p0 AND (@p1 = '' OR r.ou_code = @p1)", CInt(slNo), outletCode)
        End Function

        ''' <summary>A request's items; with status "P" only those neither approved nor rejected.</summary>
        Public Function GetDamageRequestDetails(ByVal slNo As String, ByVal status As String) As DataTable
            ' Any status other than "P" lists every item. An item shows only while its batch row
            ' in the same outlet exists, because the join to item_batch is an inner join.
            Return GetTable("SELECT d.it_code AS MedCode, i.itc_desc AS MedName, d.drc_batchno AS BatchCode, b.itd_expdate AS ExpDate, " &
                            "d.drn_qty AS Qty, b.itn_prate AS Rate, d.drn_amount AS Amount, d.ou_code " &
                            "FROM damage_request_item d JOIN item i ON i.it_code = d.it_code " &
                            "JOIN item_batch b ON b.ou_code = d.ou_code AND b.it_code = d.it_code AND b.itc_batchno = d.drc_batchno " &
                            "WHERE d.drc_slno = @p0 AND (@p1 <> 'P' OR (d.drc_approved = 'N' AND d.drc_rejected = 'N')) ORDER BY d.drn_itemslno",
                            CInt(slNo), status)
        End Function

    End Class

End Namespace
