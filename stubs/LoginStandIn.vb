' Stand-in for the product's sign-in, which is not here. A plain form: the chosen user of the
' users table has UserCode, UserName, OutletCode and HoCode put into the session, then the damage
' request page opens. Served at /Login.aspx, where GenFunction.CheckSession sends a visitor.
Public Class LoginStandIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim users As DataTable = GetTable("SELECT us_code, usc_name, ou_code, mh_code FROM users ORDER BY us_code")
        For Each user As DataRow In users.Rows
            If user("us_code").ToString() = context.Request.Form("UserCode") Then
                context.Session("UserCode") = user("us_code").ToString()
                context.Session("UserName") = user("usc_name").ToString()
                context.Session("OutletCode") = user("ou_code").ToString()
                context.Session("HoCode") = user("mh_code").ToString()
                context.Response.Redirect("~/CSSD/CSSDDamageRequest.aspx")
            End If
        Next
        Dim html As New Text.StringBuilder("<html><head><title>Sign in</title></head><body><h3>Sign in (stand-in)</h3>" &
                                           "<form method=""post"" action=""Login.aspx""><select name=""UserCode"">")
        For Each user As DataRow In users.Rows
            html.AppendFormat("<option value=""{0}"">{1} ({0})</option>", HttpUtility.HtmlAttributeEncode(user("us_code").ToString()),
                              HttpUtility.HtmlEncode(user("usc_name").ToString()))
        Next
        html.Append("</select> <input type=""submit"" value=""Sign in"" /></form>" &
                    "<p><a href=""CSSD/DamageApproval.aspx"">Damage requests to approve</a></p></body></html>")
        context.Response.ContentType = "text/html"
        context.Response.Write(html.ToString())
    End Sub

End Class
