Imports System.Data
Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Domain

''' <summary>The lists the damage request page's pickers show, as JSON, for the session's outlet:
''' ?term=TEXT the medicines whose name contains TEXT; ?item=CODE that medicine's batches.</summary>
Public Class CSSD_CSSDItemSearch
    Implements IHttpHandler, SessionState.IReadOnlySessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Each request builds its own store, result list and serializer, and the handler keeps no
    ''' fields, so one reused instance (IsReusable True) holds nothing between calls.
    ''' </summary>
    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim store As New GeneralStoreBLL
        ' Both lists are limited to the outlet held in the session, so the session must already
        ' carry OutletCode when the picker calls this handler.
        Dim outletCode As String = context.Session("OutletCode").ToString()
        Dim list As New List(Of Dictionary(Of String, Object))
        ' Without item the medicine list is sent; a missing term becomes "", which GetOutletItems
        ' turns into the pattern '%%' that matches every name, still capped at 20 rows.
        If context.Request("item") Is Nothing Then
            For Each row As DataRow In store.GetOutletItems(outletCode, If(context.Request("term"), "")).Rows
                ' The picker shows and fills in the medicine name, and code carries it_code, the
                ' value this handler takes back as ?item= to list that medicine's batches.
                list.Add(New Dictionary(Of String, Object) From {{"label", row("itc_desc")}, {"value", row("itc_desc")}, {"code", row("it_code")}})
            Next
        Else
            For Each row As DataRow In store.GetItemBatches(outletCode, context.Request("item")).Rows
                ' The expiry goes out as invariant dd/MM/yyyy text, so a batch expiring on 31
                ' December 2027 is sent as "31/12/2027" in both label and expDate.
                Dim expDate As String = New GenFunction().GetDateString(CDate(row("itd_expdate")), "dd/MM/yyyy")
                list.Add(New Dictionary(Of String, Object) From {
                    {"label", String.Format("{0} (exp {1}, stock {2})", row("itc_batchno"), expDate, row("itn_qty"))},
                    {"value", row("itc_batchno")}, {"expDate", expDate},
                    {"qty", row("itn_qty")}, {"typeCode", row("ut_code")}, {"type", row("utc_desc")}, {"rate", row("itn_prate")}})
            Next
        End If
        context.Response.ContentType = "application/json"
        ' A term or item that matches nothing still gets a valid reply, the empty JSON array "[]".
        context.Response.Write(New JavaScriptSerializer().Serialize(list))
    End Sub

End Class
