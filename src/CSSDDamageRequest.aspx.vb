Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class CSSD_CSSDDamageRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Handles outlet damage requests in two modes: entering a new request with its item lines, and
    ''' approving or rejecting the lines of a stored request when opened from the approval page.
    ''' Page_Load picks the mode on first load, using the query values slno, Status and PageFrom,
    ''' and fills either the read-only header and rptDamageReqItems, or the new-entry header and
    ''' empty grids. The working item list in Rptr_DamageList lives only in each row's hidden
    ''' fields: every ItemCommand rebuilds a DataTable from them, changes it using the footer row as
    ''' the entry form, and rebinds. Deleted lines stay in the table flagged "C" and are hidden.
    ''' SaveButton_Click sends the approval path to UpdateData and the entry path through
    ''' validatePage and SaveData, while session values OutletCode, UserCode, UserName and HoCode
    ''' feed headers and DTOs throughout.
    ''' </summary>
    Dim _genFun As New GenFunction


    ''' <summary>
    ''' An empty message builds a script that clears and hides #divMessage. Otherwise the script
    ''' writes the text into it and shows it, and when bAutoHide is set it also fades it out after
    ''' 4000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim script As String
        If (sMessage = "") Then
            script = "$('#divMessage').html('').hide();"
        Else
            script = "$('#divMessage').html('" & sMessage & "');" & _
                    "$('#divMessage').show();"
            If (bAutoHide) Then
                script = script & "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If
        ' The key joins a second-resolution timestamp with a random number, so several calls in
        ' one request or one second register separate blocks instead of later ones being dropped
        ' as duplicate keys.
        ScriptManager.RegisterClientScriptBlock(Me, _
            Me.GetType, _
            DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), _
            script, True)
    End Sub

    ''' <summary>
    ''' Queues the client functions BatchCodeReset and keyCodeEnterFocusNext from the page script.
    ''' Page_Load calls this on every request, postbacks included, so they run after each response.
    ''' </summary>
    Public Sub ClientSideJavaScriptExecute()
        Dim genFun As New GenFunction
        genFun.RunScript(Me, "BatchCodeReset();", False)
        genFun.RunScript(Me, "keyCodeEnterFocusNext();", False)
    End Sub

    ''' <summary>
    ''' Fills the header for a new request and is called again after a successful save, so the next
    ''' request gets a fresh serial from GetDamageRequestSlNo. The serial goes both into the visible
    ''' field and into hdn_damageCode. The date is today formatted dd/MM/yyyy.
    ''' </summary>
    Public Sub LoadPageInitData()
        Dim cssddal As New CssdBLL
        Dim storeLogic As New GeneralStoreBLL
        Dim dt_outlet As New DataTable
        Dim code As String = cssddal.GetDamageRequestSlNo
        div_DamageId.Value = code
        hdn_damageCode.Value = code
        div_UserName.Value = DirectCast(Session("UserName"), String)
        div_systemDate.Value = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
        hdn_outLetCode.Value = Session("OutletCode").ToString
        dt_outlet = storeLogic.GetOutlets(Session("OutletCode").ToString)
        ' The outlet name comes from the first row returned for the session outlet, so an outlet
        ' with no row throws here.
        div_outLetName.Value = dt_outlet.Rows(0)("OUC_DESC").ToString
        hdn_UserCode.Value = Session("UserCode").ToString

    End Sub
    ''' <summary>
    ''' Resets the three grids for the new-entry view. Empty tables give the repeaters the column
    ''' names their templates bind, so the footer entry row and the empty detail view still render
    ''' with no data rows.
    ''' </summary>
    Public Sub InitializeRepeater()
        Dim dt_init As New DataTable
        Dim dt_damageHist As New DataTable
        Dim Damagedal As New DamageBLL
        Dim damageData As New DamageDto


        dt_init.Columns.Add("slno")
        dt_init.Columns.Add("ItemSlno")
        dt_init.Columns.Add("DbSerialNo")
        dt_init.Columns.Add("ItemCancel")
        dt_init.Columns.Add("ItemOrder")
        dt_init.Columns.Add("MedCode")
        dt_init.Columns.Add("MedName")
        dt_init.Columns.Add("BatchCode")
        dt_init.Columns.Add("ExpDate")
        dt_init.Columns.Add("BatchQty")
        dt_init.Columns.Add("Qty")
        dt_init.Columns.Add("Type")
        dt_init.Columns.Add("Rate")
        dt_init.Columns.Add("Amount")
        ' With no rows bound, only the header and footer templates render. The footer is the form
        ' used by AddRow.
        Rptr_DamageList.DataSource = dt_init
        Rptr_DamageList.DataBind()


        'Damage Req History
        damageData.OU_CODE = Session("OutletCode").ToString.Trim
        ' History is filtered only by the session outlet code.
        RptrDamageHistory.DataSource = Damagedal.GetDamageHistoryList(damageData)
        RptrDamageHistory.DataBind()

        dt_damageHist.Columns.Add("RowSlno")
        dt_damageHist.Columns.Add("itc_desc")
        dt_damageHist.Columns.Add("ITC_BATCHNO")
        dt_damageHist.Columns.Add("ITD_EXPDATE")
        dt_damageHist.Columns.Add("DAN_QTY")
        dt_damageHist.Columns.Add("ITC_MRPTYPE")
        dt_damageHist.Columns.Add("ITN_PRATE")
        dt_damageHist.Columns.Add("DAN_AMOUNT")
        ' Rptr_DamageItemView stays empty until RptrDamageHistory's EditRow binds the lines of a
        ' chosen entry.
        Rptr_DamageItemView.DataSource = dt_damageHist
        Rptr_DamageItemView.DataBind()

    End Sub
    ''' <summary>
    ''' Returns False and shows a client warning when the description is blank, or when no line
    ''' remains whose hdnItemCancel is other than "C". Lines removed by DeleteRow stay in the
    ''' repeater, so they must be excluded from the count. For example, two lines that were both
    ''' deleted give a count of 0 and fail.
    ''' </summary>
    Public Function validatePage() As Boolean
        If (txt_desc.Value.Trim.Length = 0) Then
            _genFun.RunScript(Me, "ShowError('Warning','Description Is Empty')", False)
            txt_desc.Focus()
            Return False
        ElseIf (Rptr_DamageList.Items.Cast(Of RepeaterItem).Count(Function(item) CType(item.FindControl("hdnItemCancel"), HtmlInputHidden).Value <> "C") <= 0) Then
            _genFun.RunScript(Me, "ShowError('Warning','No Items Enlisted')", False)
            ' The repeater's last control is the footer item. FindControl called from its first
            ' child resolves inside that item, which puts focus on the footer's medicine box.
            Rptr_DamageList.Controls(Rptr_DamageList.Controls.Count - 1).Controls(0).FindControl("txt_MedList").Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds one header DTO with description, session outlet and user, the current time, the total
    ''' and "N" flags. It then adds one item DTO per line not flagged "C", and returns whatever
    ''' SaveDamageRequestForOutlet returns. Any exception is logged and turns into False, which
    ''' SaveButton_Click reports as a save error.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim cssdDal As New CssdBLL
        Dim rowIdx As Integer
        Dim CSSDDamageReqItem As CSSDDamageRequestItemDto
        Dim CSSDDamageReq As New CSSDDamageRequestDto
        Dim genFunc As GenFunction
        Try

            CSSDDamageReq.DRC_DESCRIPTION = txt_desc.Value
            CSSDDamageReq.OU_CODE = Session("OutletCode").ToString.Trim
            CSSDDamageReq.DRD_DATE = DateTime.Now
            ' txt_Totalamount is recomputed by the ItemCommand handler after each change, for
            ' example "125.5" for two lines of 100 and 25.5. A blank or non-numeric value makes
            ' CDbl throw into the Catch.
            CSSDDamageReq.DRN_AMOUNT = CDbl(txt_Totalamount.Value.Trim)
            CSSDDamageReq.DRC_CANCEL = "N"c
            CSSDDamageReq.US_CODE = Session("UserCode").ToString
            CSSDDamageReq.DRC_APPROVED = "N"c
            CSSDDamageReq.DRC_MHCODE = Session("HoCode")
            With Rptr_DamageList
                For rowIdx = 0 To Rptr_DamageList.Items.Count - 1
                    With Rptr_DamageList.Controls(Rptr_DamageList.Controls.Count - 1).Controls(0)
                        ' Lines deleted in the grid carry "C" and are left out of the saved
                        ' request.
                        If CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnItemCancel"), HtmlInputHidden).Value = "C" Then
                            Continue For
                        End If
                        CSSDDamageReqItem = New CSSDDamageRequestItemDto
                        CSSDDamageReqItem.IT_CODE = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnMedCode"), HtmlInputHidden).Value.Trim
                        CSSDDamageReqItem.DRC_BATCHNO = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnBatchCode"), HtmlInputHidden).Value.Trim
                        ' Quantity and amount come straight from the hidden fields as trimmed
                        ' strings. A value that fails conversion to the DTO property also lands in
                        ' the Catch.
                        CSSDDamageReqItem.DRN_QTY = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnQty"), HtmlInputHidden).Value.Trim
                        CSSDDamageReqItem.DRN_AMOUNT = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnAmount"), HtmlInputHidden).Value.Trim
                        CSSDDamageReqItem.DRC_CANCEL = "N"c
                        CSSDDamageReqItem.DRC_APPROVED = "N"c
                        CSSDDamageReqItem.DRC_REJECTED = "N"c
                        CSSDDamageReq.DamageRequestItem.Add(CSSDDamageReqItem)
                    End With
                Next
            End With

            SaveData = cssdDal.SaveDamageRequestForOutlet(CSSDDamageReq)
        Catch ex As Exception
            genFunc = New GenFunction
            ' The log line records the method name, the message and the raw request URL before the
            ' exception object is passed along.
            genFunc.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Approval path: the request serial comes from the query string. Every row of
    ''' rptDamageReqItems becomes an item DTO carrying its two checkbox states, its item and outlet
    ''' codes, and the current time and user as the approving or rejecting user. The result of
    ''' UpdateDamageRequestForOutlet is returned, and exceptions are logged and return False.
    ''' </summary>
    Public Function UpdateData() As Boolean
        Dim Dal As New CssdBLL
        Dim rowIdx As Integer
        Dim CSSDDamageReqItem As CSSDDamageRequestItemDto
        Dim CSSDDamageReq As New CSSDDamageRequestDto
        Dim genFunc As GenFunction
        Try

            ' Request("slno") is read without a null check. SaveButton_Click only calls this when
            ' that value is present.
            CSSDDamageReq.DRC_SLNO = Request("slno").Trim

            With rptDamageReqItems
                For rowIdx = 0 To rptDamageReqItems.Items.Count - 1
                    With rptDamageReqItems.Controls(rptDamageReqItems.Controls.Count - 1).Controls(0)
                        CSSDDamageReqItem = New CSSDDamageRequestItemDto
                        ' The header's DRC_APPROVED is set to "Y" as soon as any one row is
                        ' approved, and nothing here sets it back. With no approved rows it keeps
                        ' whatever the new DTO starts with.
                        If CType(rptDamageReqItems.Items(rowIdx).FindControl("chkApproved"), HtmlInputCheckBox).Checked = True Then
                            CSSDDamageReqItem.DRC_APPROVED = "Y"c
                            CSSDDamageReq.DRC_APPROVED = "Y"c
                        Else
                            CSSDDamageReqItem.DRC_APPROVED = "N"c

                        End If

                        ' The rejected box is read on its own, independent of the approved box,
                        ' and each item flag takes its own checkbox state.
                        If CType(rptDamageReqItems.Items(rowIdx).FindControl("chkRejected"), HtmlInputCheckBox).Checked = True Then
                            CSSDDamageReqItem.DRC_REJECTED = "Y"c

                        Else
                            CSSDDamageReqItem.DRC_REJECTED = "N"c

                        End If
                        CSSDDamageReqItem.IT_CODE = CType(rptDamageReqItems.Items(rowIdx).FindControl("hdnReqItemCode"), HtmlInputHidden).Value.Trim
                        CSSDDamageReqItem.OU_CODE = CType(rptDamageReqItems.Items(rowIdx).FindControl("hdnReqOutletCode"), HtmlInputHidden).Value.Trim
                        CSSDDamageReqItem.DRD_APPREJDATE = DateTime.Now
                        CSSDDamageReqItem.DRC_APREJUSCODE = Session("UserCode").ToString
                        CSSDDamageReq.DamageRequestItem.Add(CSSDDamageReqItem)
                    End With
                Next
            End With

            UpdateData = Dal.UpdateDamageRequestForOutlet(CSSDDamageReq)
        Catch ex As Exception
            genFunc = New GenFunction
            genFunc.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' CheckSession runs on every request before anything else. First-load work happens only when
    ''' not a postback, while ClientSideJavaScriptExecute runs at the end of every request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim genFun As New GenFunction
        Dim cssdLogic As New CssdBLL

        genFun.CheckSession()
        If Not Page.IsPostBack Then
            Dim hoDto As New HospitalDto()
            Dim hoBLL As New HospitalBLL()
            Dim criteria As New Criteria()
            ' Takes the first hospital record from an unfiltered Criteria and keeps its decimal
            ' count in a hidden field for use on the page.
            hoDto = hoBLL.Retrieve(criteria)(0)
            hfDecimalCount.Value = Convert.ToDecimal(hoDto.HospitalDecimal)
            ' Approval mode needs all three query values: a slno, Status "P" and PageFrom
            ' "DamageApproval". Any other combination, including a slno with another Status, opens
            ' the new-entry form.
            If Not IsNothing(Request("slno")) And Request("Status") = "P" And Request("PageFrom") = "DamageApproval" Then
                Dim dt As DataTable = cssdLogic.GetDamageRequest("", Request("slno").Trim)
                If Not IsNothing(dt) And dt.Rows.Count > 0 Then
                    div_DamageId.Value = dt.Rows(0)("DRC_SLNO")
                    div_UserName.Value = dt.Rows(0)("USC_NAME")
                    div_systemDate.Value = New GenFunction().GetDateString(dt.Rows(0)("DRD_DATE"), "dd/MM/yyyy")
                    div_outLetName.Value = dt.Rows(0)("OUC_DESC")
                    txt_Totalamount.Value = dt.Rows(0)("DRN_AMOUNT")
                    txt_desc.Value = dt.Rows(0)("DRC_DESCRIPTION")
                    ' The description is shown read-only because this mode only sets approval
                    ' flags on lines.
                    txt_desc.Disabled = True
                    ' The query Status is passed through to the detail lookup together with the
                    ' serial.
                    Dim dt_DamageDetails As DataTable = cssdLogic.GetDamageRequestDetails(Request("slno").Trim, Request("Status"))
                    If Not IsNothing(dt_DamageDetails) And dt_DamageDetails.Rows.Count > 0 Then
                        rptDamageReqItems.DataSource = dt_DamageDetails
                        rptDamageReqItems.DataBind()
                        ' The entry grid is removed server-side, and the script hides the other
                        ' client sections and shows the approval grid.
                        div_DamageList.Visible = False
                        genFun.RunScript(Me, "$('#divDamageReqItems').show(); $('#div_DamageList').hide();$('#div_DamageItemHistDetails').hide();$('#div_damageHist').hide();", False)

                    End If

                End If
            Else
                div_DamageList.Visible = True
                LoadPageInitData()
                InitializeRepeater()
            End If
        End If
        ClientSideJavaScriptExecute()
    End Sub

    ''' <summary>
    ''' The footer row acts as the entry form. AddRow validates it and then inserts or overwrites a
    ''' line, EditRow copies a line into it, DeleteRow flags a line "C", and ClearTxt empties it.
    ''' After any command the total is recomputed from the bound rows.
    ''' </summary>
    Protected Sub Rptr_DamageList_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles Rptr_DamageList.ItemCommand

        Dim dt As New DataTable
        Dim rowIdx As Integer
        Dim dr As DataRow
        Dim genFunc As GenFunction
        Dim slNo As Integer = 0
        Dim itcSlnoFromAddClicked As Integer = 0
        genFunc = New GenFunction
        ' This table also carries TypeCode, which the rebuilt rows keep in hdnTypeCode.
        dt.Columns.Add("slno")
        dt.Columns.Add("ItemSlno")
        dt.Columns.Add("DbSerialNo")
        dt.Columns.Add("ItemOrder")
        dt.Columns.Add("ItemCancel")
        dt.Columns.Add("MedCode")
        dt.Columns.Add("MedName")
        dt.Columns.Add("BatchCode")
        dt.Columns.Add("ExpDate")
        dt.Columns.Add("BatchQty")
        dt.Columns.Add("Qty")
        dt.Columns.Add("Type")
        dt.Columns.Add("TypeCode")
        dt.Columns.Add("Rate")
        dt.Columns.Add("Amount")
        Select Case e.CommandName

            Case "AddRow"
                With Rptr_DamageList.Controls(Rptr_DamageList.Controls.Count - 1).Controls(0)
                    ' Checks run in this order: medicine code, batch code, numeric quantity,
                    ' quantity not above batch quantity, and quantity above zero. Each failure
                    ' shows a warning, focuses the field, resets the client grid state and exits
                    ' before any rebind, so the list is left unchanged.
                    If CType(.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value.Length = 0 Then
                        genFunc.RunScript(Me, "ShowError('Warning','Medicine cannot be Blank ');", False)
                        CType(.FindControl("txt_MedList"), HtmlInputText).Focus()
                        genFunc.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If
                    If CType(.FindControl("hdnFooterBatchCode"), HtmlInputHidden).Value.Length = 0 Then
                        genFunc.RunScript(Me, "ShowError('Warning','Batch cannot be Blank');", False)
                        CType(.FindControl("txt_batchCode"), HtmlInputText).Focus()
                        genFunc.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If
                    If CType(.FindControl("txt_qty"), HtmlInputText).Value.Trim.Length = 0 OrElse Not Double.TryParse(CType(.FindControl("txt_qty"), HtmlInputText).Value.Trim, Nothing) Then
                        genFunc.RunScript(Me, "ShowError('Warning','Qty cannot be Blank');", False)
                        CType(.FindControl("txt_qty"), HtmlInputText).Focus()
                        genFunc.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If
                    ' hdnFooterBatchQty must hold a number here. For example, a batch quantity of
                    ' 10 with an entered quantity of 12 is rejected.
                    If Convert.ToDouble(CType(.FindControl("txt_qty"), HtmlInputText).Value.Trim) > Convert.ToDouble(CType(.FindControl("hdnFooterBatchQty"), HtmlInputHidden).Value.Trim) Then
                        genFunc.RunScript(Me, "ShowError('Warning','Qty Exceeded Batch Qty');", False)
                        CType(.FindControl("txt_qty"), HtmlInputText).Focus()
                        genFunc.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If

                    ' Rejects "0" and negative entries such as "-2", which passed the
                    ' batch-quantity check above.
                    If Convert.ToDouble(CType(.FindControl("txt_qty"), HtmlInputText).Value.Trim) <= 0 Then
                        genFunc.RunScript(Me, "ShowError('Warning','Qty Less Then Zero');", False)
                        CType(.FindControl("txt_qty"), HtmlInputText).Focus()
                        genFunc.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If

                End With

                ' Rebuilds the current list from the hidden fields of every rendered line,
                ' cancelled ones included, and renumbers slno as 1..n. itcSlnoFromAddClicked ends
                ' as the ItemSlno of the last line, so every hdnItemId must parse as an integer.
                With Rptr_DamageList
                    dt.Clear()
                    For rowIdx = 0 To Rptr_DamageList.Items.Count - 1
                        dr = dt.NewRow
                        slNo = slNo + 1
                        dr("slno") = slNo
                        dr("ItemSlno") = CType(.Items(rowIdx).FindControl("hdnItemId"), HtmlInputHidden).Value
                        dr("DbSerialNo") = CType(.Items(rowIdx).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        dr("ItemOrder") = CType(.Items(rowIdx).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        dr("ItemCancel") = CType(.Items(rowIdx).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr("MedCode") = CType(.Items(rowIdx).FindControl("hdnMedCode"), HtmlInputHidden).Value
                        dr("MedName") = CType(.Items(rowIdx).FindControl("hdnMedName"), HtmlInputHidden).Value
                        dr("BatchCode") = CType(.Items(rowIdx).FindControl("hdnBatchCode"), HtmlInputHidden).Value
                        dr("ExpDate") = CType(.Items(rowIdx).FindControl("hdnExpDate"), HtmlInputHidden).Value
                        dr("BatchQty") = CType(.Items(rowIdx).FindControl("hdnBatchQty"), HtmlInputHidden).Value
                        dr("Qty") = CType(.Items(rowIdx).FindControl("hdnQty"), HtmlInputHidden).Value
                        dr("TypeCode") = CType(.Items(rowIdx).FindControl("hdnTypeCode"), HtmlInputHidden).Value
                        dr("Type") = CType(.Items(rowIdx).FindControl("hdnType"), HtmlInputHidden).Value
                        dr("Rate") = CType(.Items(rowIdx).FindControl("hdnRate"), HtmlInputHidden).Value
                        dr("Amount") = CType(.Items(rowIdx).FindControl("hdnAmount"), HtmlInputHidden).Value
                        itcSlnoFromAddClicked = CType(dr("ItemSlno"), Integer)
                        dt.Rows.Add(dr)
                    Next
                End With
                With Rptr_DamageList.Controls(Rptr_DamageList.Controls.Count - 1).Controls(0)
                    ' A non-empty hidFootItemSlno, set by EditRow, selects the existing row so the
                    ' assignments below overwrite it in place. Otherwise a new row is made only if
                    ' no live line has the same medicine and batch, and a duplicate pair is
                    ' rejected.
                    If (dt.Select("ItemSlno='" & CType(.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'")).Count <> 0 Then
                        dr = dt.Select("ItemSlno='" & CType(.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    ElseIf dt.Select("MedCode='" & CType(.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value _
                         & "' AND BatchCode='" & CType(.FindControl("hdnFooterBatchCode"), HtmlInputHidden).Value & "' AND ItemCancel<>'C'").Count = 0 Then
                        dr = dt.NewRow
                        slNo = slNo + 1
                        dr("SlNo") = slNo
                        ' The new id is one past the last line's id, for example ids 1, 2 and 4
                        ' give 5. An empty list leaves the base at 0, so the first line gets 1.
                        dr("ItemSlno") = itcSlnoFromAddClicked + 1
                    Else
                        genFunc.RunScript(Me, "ShowError('Warning','Entry already added');", False)
                        CType(.FindControl("txt_MedList"), HtmlInputText).Focus()
                        genFunc.RunScript(Me, "ResetRepeater();", False)
                        Exit Sub
                    End If
                    ' The footer's DbSerialNo, ItemCancel and ItemOrder carry over from an edited
                    ' line, or take the ClearTxt defaults "NIL" and "I" for a new one.
                    dr("DbSerialNo") = CType(.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value
                    dr("ItemCancel") = CType(.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value
                    dr("ItemOrder") = CType(.FindControl("HidFooterItemOrder"), HtmlInputHidden).Value
                    dr("MedCode") = CType(.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value
                    dr("MedName") = CType(.FindControl("txt_MedList"), HtmlInputText).Value
                    dr("BatchCode") = CType(.FindControl("hdnFooterBatchCode"), HtmlInputHidden).Value
                    dr("ExpDate") = CType(.FindControl("txt_expDate"), HtmlInputText).Value
                    dr("BatchQty") = CType(.FindControl("hdnFooterBatchQty"), HtmlInputHidden).Value
                    dr("Qty") = CType(.FindControl("txt_qty"), HtmlInputText).Value
                    dr("Type") = CType(.FindControl("txt_type"), HtmlInputText).Value
                    dr("TypeCode") = CType(.FindControl("hdnFooterTypeCode"), HtmlInputHidden).Value
                    dr("Rate") = CType(.FindControl("txt_rate"), HtmlInputText).Value
                    dr("Amount") = CType(.FindControl("txt_amount"), HtmlInputText).Value

                    ' An edited row is already in dt and now matches its own values, so the count
                    ' is non-zero and it is not added twice. A new detached row passed the same
                    ' test above and is added.
                    If dt.Select("MedCode='" & CType(.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value _
                         & "' AND BatchCode='" & CType(.FindControl("hdnFooterBatchCode"), HtmlInputHidden).Value & "' AND ItemCancel<>'C'").Count = 0 Then
                        dt.Rows.Add(dr)
                    End If

                End With
                dt.AcceptChanges()

                With Rptr_DamageList
                    .DataSource = dt
                    .DataBind()
                    ' After rebinding, focus returns to the footer medicine box for the next
                    ' entry.
                    .Controls(.Controls.Count - 1).Controls(0).FindControl("txt_MedList").Focus()
                End With

            ' Finds the line whose hdnItemId equals the command argument and copies all its values
            ' into the footer inputs. Filling hidFootItemSlno switches the next AddRow from insert
            ' to overwrite. No rebind happens, so the list itself is unchanged.
            Case "EditRow"
                With Rptr_DamageList
                    dt.Clear()
                    For rowIdx = 0 To Rptr_DamageList.Items.Count - 1
                        If e.CommandArgument = CType(.Items(rowIdx).FindControl("hdnItemId"), HtmlInputHidden).Value Then
                            With Rptr_DamageList.Controls(Rptr_DamageList.Controls.Count - 1).Controls(0)
                                CType(.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnItemId"), HtmlInputHidden).Value
                                CType(.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                                CType(.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                                CType(.FindControl("HidFooterItemOrder"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                                CType(.FindControl("txt_MedList"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnMedName"), HtmlInputHidden).Value
                                CType(.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnMedCode"), HtmlInputHidden).Value
                                CType(.FindControl("txt_batchCode"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnBatchCode"), HtmlInputHidden).Value
                                CType(.FindControl("hdnFooterBatchCode"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnBatchCode"), HtmlInputHidden).Value
                                CType(.FindControl("txt_expDate"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnExpDate"), HtmlInputHidden).Value
                                CType(.FindControl("txt_qty"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnQty"), HtmlInputHidden).Value
                                CType(.FindControl("span_batchQty"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnBatchQty"), HtmlInputHidden).Value
                                CType(.FindControl("hdnFooterBatchQty"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnBatchQty"), HtmlInputHidden).Value
                                CType(.FindControl("txt_type"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnType"), HtmlInputHidden).Value
                                CType(.FindControl("hdnFootertypeCode"), HtmlInputHidden).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnTypeCode"), HtmlInputHidden).Value
                                CType(.FindControl("txt_rate"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnRate"), HtmlInputHidden).Value
                                CType(.FindControl("txt_amount"), HtmlInputText).Value = CType(Rptr_DamageList.Items(rowIdx).FindControl("hdnAmount"), HtmlInputHidden).Value
                            End With
                        End If
                    Next
                End With


            ' The list is rebuilt as in AddRow and the chosen line is flagged "C" instead of
            ' removed. This keeps its ItemSlno counted when new ids are made and lets
            ' ItemDataBound hide it. The command argument must match an existing ItemSlno.
            Case "DeleteRow"

                With Rptr_DamageList
                    dt.Clear()
                    For rowIdx = 0 To Rptr_DamageList.Items.Count - 1
                        dr = dt.NewRow
                        slNo = slNo + 1
                        dr("slno") = slNo
                        dr("ItemSlno") = CType(.Items(rowIdx).FindControl("hdnItemId"), HtmlInputHidden).Value
                        dr("DbSerialNo") = CType(.Items(rowIdx).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        dr("ItemOrder") = CType(.Items(rowIdx).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        dr("ItemCancel") = CType(.Items(rowIdx).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr("MedCode") = CType(.Items(rowIdx).FindControl("hdnMedCode"), HtmlInputHidden).Value
                        dr("MedName") = CType(.Items(rowIdx).FindControl("hdnMedName"), HtmlInputHidden).Value
                        dr("BatchCode") = CType(.Items(rowIdx).FindControl("hdnBatchCode"), HtmlInputHidden).Value
                        dr("ExpDate") = CType(.Items(rowIdx).FindControl("hdnExpDate"), HtmlInputHidden).Value
                        dr("BatchQty") = CType(.Items(rowIdx).FindControl("hdnBatchQty"), HtmlInputHidden).Value
                        dr("Qty") = CType(.Items(rowIdx).FindControl("hdnQty"), HtmlInputHidden).Value
                        dr("Type") = CType(.Items(rowIdx).FindControl("hdnType"), HtmlInputHidden).Value
                        dr("TypeCode") = CType(.Items(rowIdx).FindControl("hdnTypeCode"), HtmlInputHidden).Value
                        dr("Rate") = CType(.Items(rowIdx).FindControl("hdnRate"), HtmlInputHidden).Value
                        dr("Amount") = CType(.Items(rowIdx).FindControl("hdnAmount"), HtmlInputHidden).Value
                        itcSlnoFromAddClicked = CType(dr("ItemSlno"), Integer)
                        dt.Rows.Add(dr)
                    Next
                End With

                dr = dt.Select("ItemSlno='" & e.CommandArgument.ToString & "'").FirstOrDefault
                dr("ItemCancel") = "C"
                dt.AcceptChanges()

                With Rptr_DamageList
                    .DataSource = dt
                    .DataBind()
                End With

            ' Returns the footer to new-entry state. An empty hidFootItemSlno makes the next
            ' AddRow insert rather than overwrite.
            Case "ClearTxt"
                With Rptr_DamageList.Controls(Rptr_DamageList.Controls.Count - 1).Controls(0)
                    CType(.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
                    CType(.FindControl("hidFooterDbSerialNo"), HtmlInputHidden).Value = "NIL"
                    CType(.FindControl("hidFooterItemCancel"), HtmlInputHidden).Value = "I"
                    CType(.FindControl("HidFooterItemOrder"), HtmlInputHidden).Value = ""
                    CType(.FindControl("hdnFooterBatchCode"), HtmlInputHidden).Value = ""
                    CType(.FindControl("txt_batchCode"), HtmlInputText).Value = ""
                    CType(.FindControl("txt_MedList"), HtmlInputText).Value = ""
                    CType(.FindControl("hdnFooterMedCode"), HtmlInputHidden).Value = ""
                    CType(.FindControl("txt_expDate"), HtmlInputText).Value = ""
                    CType(.FindControl("txt_qty"), HtmlInputText).Value = ""
                    CType(.FindControl("span_batchQty"), HtmlInputText).Value = ""
                    CType(.FindControl("hdnFooterBatchQty"), HtmlInputHidden).Value = ""
                    CType(.FindControl("txt_type"), HtmlInputText).Value = ""
                    CType(.FindControl("hdnFootertypeCode"), HtmlInputHidden).Value = ""
                    CType(.FindControl("txt_rate"), HtmlInputText).Value = ""
                    CType(.FindControl("txt_amount"), HtmlInputText).Value = ""
                End With
        End Select

        ' Queued after every command, including ones that did not rebind.
        genFunc.RunScript(Me, "ResetRepeater();", False)

        ' Sums hdnAmount over the bound lines that are not flagged "C". Because it reads Items
        ' after any rebind above, it sees the new list: amounts 100, 50 (deleted) and 25.5 give
        ' 125.5. With no lines the total is left untouched.
        If Rptr_DamageList.Items.Count > 0 Then
            Dim totalAmount As Double = 0
            With Rptr_DamageList
                dt.Clear()
                For rowIdx = 0 To Rptr_DamageList.Items.Count - 1
                    If CType(.Items(rowIdx).FindControl("hdnItemCancel"), HtmlInputHidden).Value = "C" Then
                        Continue For
                    End If
                    totalAmount = totalAmount + Convert.ToDouble(CType(.Items(rowIdx).FindControl("hdnAmount"), HtmlInputHidden).Value.Trim)
                Next
            End With
            txt_Totalamount.Value = totalAmount.ToString
        End If

    End Sub

    ''' <summary>
    ''' Hides any data row bound with ItemCancel "C", so deleted lines stay in the posted hidden
    ''' fields but are not shown. ResetRepeater is queued once for every item bound, header and
    ''' footer included.
    ''' </summary>
    Protected Sub Rptr_DamageList_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles Rptr_DamageList.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hdnItemCancel"), HtmlInputHidden).Value = "C" Then
                e.Item.Visible = False
            End If
        End If
        Dim genFunc As New GenFunction
        genFunc.RunScript(Me, "ResetRepeater();", False)
    End Sub

    ''' <summary>
    ''' With a slno in the query string the approval update runs and, on success, returns to the
    ''' approval list; on failure the page simply reloads. Without one, the entry is validated and
    ''' saved, then the form is reset with a new serial, an empty grid and a zero total.
    ''' </summary>
    Protected Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim genFn As New GenFunction

        If Not IsNothing(Request("slno")) Then
            If UpdateData() Then
                Response.Redirect("../CSSD/DamageApproval.aspx")
            End If
        Else
            If validatePage() Then
                If SaveData() Then
                    genFn.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                    LoadPageInitData()
                    InitializeRepeater()
                    txt_desc.Value = ""
                    txt_Totalamount.Value = "0.00"
                Else
                    genFn.RunScript(Me, "ShowError('Warning','Error While Save')", False)
                End If
            End If
            ClientSideJavaScriptExecute()
        End If

    End Sub

    ''' <summary>
    ''' EditRow loads a chosen history entry's description, total and lines into the read-only
    ''' detail view and switches the visible sections. DeleteRow cancels the entry and reloads the
    ''' outlet's history, showing a message either way.
    ''' </summary>
    Protected Sub RptrDamageHistory_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptrDamageHistory.ItemCommand
        Dim damageData As New DamageDto
        Dim damageDal As New DamageBLL
        Dim dt_damageEntries As New DataTable
        Dim dt_damagehistList As New DataTable
        Dim genFun As New GenFunction
        Select Case e.CommandName
            Case "EditRow"
                damageData.DMC_SLNO = e.CommandArgument.ToString
                damageData.OU_CODE = Session("OutletCode").ToString
                dt_damagehistList = damageDal.GetDamageHistoryList(damageData)
                ' Reads the first row returned for that serial and outlet, so an empty result
                ' throws here.
                txt_desc.Value = dt_damagehistList.Rows(0)("DMC_DESCRIPTION")
                txt_Totalamount.Value = dt_damagehistList.Rows(0)("DMN_AMOUNT")

                dt_damageEntries = damageDal.GetDamageEntryDetails(damageData)

                Rptr_DamageItemView.DataSource = dt_damageEntries
                Rptr_DamageItemView.DataBind()
                genFun.RunScript(Me, " $('#div_DamageList').hide();$('#div_DamageItemHistDetails').show();$('#div_damageHist').hide();", False)
            Case "DeleteRow"
                damageData.DMC_SLNO = e.CommandArgument.ToString
                damageData.US_CODE = Session("UserCode").ToString
                damageData.OU_CODE = Session("OutletCode").ToString
                If (damageDal.CancelDamageEntry(damageData)) Then
                    ' The reload filters only by outlet, so the refreshed grid shows the whole
                    ' outlet history again.
                    dt_damagehistList = damageDal.GetDamageHistoryList(New DamageDto With {.OU_CODE = damageData.OU_CODE})
                    RptrDamageHistory.DataSource = dt_damagehistList
                    ShowMessage("Entry Cancelled", True)
                    RptrDamageHistory.DataBind()
                Else
                    ShowMessage("Error While Cancelling", True)
                End If


        End Select
        ' The save button is hidden after any history command, whether an entry was viewed or
        ' cancelled.
        SaveButton.Visible = False
    End Sub

    ''' <summary>
    ''' Sends the user to the approval list without saving anything on this page.
    ''' </summary>
    Protected Sub btnViewPrevious_Click(sender As Object, e As EventArgs) Handles btnViewPrevious.Click
        Response.Redirect("../CSSD/DamageApproval.aspx")
    End Sub
End Class
