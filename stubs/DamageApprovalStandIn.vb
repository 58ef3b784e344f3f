' Stand-in for the product's damage approval list, which is not here. Lists the requests that have
' items neither approved nor rejected, each linking to the damage request page in approval mode.
' Served at /CSSD/DamageApproval.aspx, where the page returns after an approval.
Public Class DamageApprovalStandIn
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim html As New Text.StringBuilder("<html><head><title>Damage Approval</title></head><body><h3>Damage requests to approve (stand-in)</h3><table border=""1"">" &
                                           "<tr><th>No.</th><th>Outlet</th><th>Date</th><th>Description</th></tr>")
        For Each request As DataRow In GetTable("SELECT r.drc_slno, o.ouc_desc, r.drd_date, r.drc_description FROM damage_request r " &
                                                "JOIN outlet o ON o.ou_code = r.ou_code WHERE r.drc_cancel = 'N' AND EXISTS (SELECT 1 FROM damage_request_item d " &
                                                "WHERE d.drc_slno = r.drc_slno AND d.drc_approved = 'N' AND d.drc_rejected = 'N') ORDER BY r.drc_slno").Rows
            html.AppendFormat("<tr><td><a href=""CSSDDamageRequest.aspx?slno={0}&amp;Status=P&amp;PageFrom=DamageApproval"">{0}</a></td><td>{1}</td><td>{2:dd/MM/yyyy}</td><td>{3}</td></tr>",
                              request("drc_slno"), HttpUtility.HtmlEncode(request("ouc_desc").ToString()), request("drd_date"),
                              HttpUtility.HtmlEncode(request("drc_description").ToString()))
        Next
        html.Append("</table><p><a href=""CSSDDamageRequest.aspx"">New damage request</a></p></body></html>")
        context.Response.ContentType = "text/html"
        context.Response.Write(html.ToString())
    End Sub

End Class
