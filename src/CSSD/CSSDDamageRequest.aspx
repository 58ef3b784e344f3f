<%@ Page Language="VB" AutoEventWireup="false" CodeFile="CSSDDamageRequest.aspx.vb" Inherits="CSSD_CSSDDamageRequest" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>Damage Request</title>
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <script src="../javascript/jquery/jquery.min.js" type="text/javascript"></script>
    <script src="../javascript/jquery-ui/jquery-ui.min.js" type="text/javascript"></script>
    <script src="../Scripts/CSSDDamageRequest.js" type="text/javascript"></script>
    <% InitializeRepeater()%>
</head>
<body>
    <form id="form1" runat="server">
         <asp:ScriptManager ID="DamageAspx_ScriptManager" runat="server">
    </asp:ScriptManager>
       
        <div id="divErrorMessage">
        </div>
          <asp:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
                <div class="divLoadStatus">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <div id="divMessage" style="display: none">
        </div>
    <div style="height: 350px; display: table; width: 100%;">
        <div style="width: 100%; display: table-row">
            <div style="display: table-cell;">
                <asp:UpdatePanel ID="DamageAspx_UpdatePanel" runat="server">
                    <ContentTemplate>
            
                 
             
                    <div id="div_PageStateValues">
                        <input type="hidden" id="hdn_pageState" runat="server" value="" />
                         <input type="hidden" id="hfDecimalCount" runat="server" value="" />
                        <input type="hidden" id="hdn_outLetCode" runat="server" value="" />
                        <input type="hidden" id="hdn_damageCode" runat="server" value="" />
                        <input type="hidden" id="hdn_UserCode" runat="server" value="" />
                        <table cellpadding="5" cellspacing="5">
                            <tr>
                                <td>
                                    <b>Damage Id:</b>
                                </td>
                                <td>
                                    <input type="text" readonly="readonly" id="div_DamageId" runat="server" style="width:60%;"/>
                                </td>
                                <td>
                                    <b>Outlet Name:</b>
                                </td>
                                <td>
                          
                            <input type="text" readonly="readonly" id="div_outLetName" runat="server" style="width:60%;"/>
                          
                            </td>
                             <td>
    Date
                            </td>
                             <td>
                                 
                                        <input type="text" readonly="readonly" id="div_systemDate" runat="server" style="width:60%;"/>
                            </td>
                             <td>
                             User
                            </td>
                             <td>
                                 
                                        <input type="text" readonly="readonly" id="div_UserName" runat="server" style="width:60%;"/>
                            </td>
                             <td>
                             Total Amount
                            </td>
                             <td>
                                 
                                        <input type="text" id="txt_Totalamount" runat="server" class="decimalCount" value="0.00" style="text-align: right;width:60%; "
                                                         disabled="disabled" />
                            </td>
                            <td>
                                    <b>Description:</b>
                                </td>
                                <td>
                            <textarea id="txt_desc" runat="server" maxlength="40" tabindex="1" rows="1" style="width: 95%;height:20px;" class="Mandatory"></textarea>
                            
                            </td>




                        </tr>


                        </table>
                                </div>








              
                    <div id="div_DamageList" runat="server">
                        <asp:Repeater ID="Rptr_DamageList" runat="server">
                            <HeaderTemplate>
                                <table cellspacing="1" id="GrdDamageList" border="0" style="width: 99%; border: 1px solid black;">
                                    <tr>
                                        <th class='GridHead' align="left" style="width: 34%; padding-left: 10px">Item Name
                                        </th>
                                        <th class='GridHead' align="left" style="width: 11%">BatchCode
                                        </th>
                                        <th class='GridHead' align="left" style="width: 15%">ExpDate
                                        </th>
                                        <th class='GridHead' align="left" style="width: 13%">Qty
                                        </th>
                                         <th class='GridHead' align="left" style="width: 6%">Type
                                        </th>
                                        <th class='' align="right" style="width: 9%; padding-right:7px;">Rate
                                        </th>
                                        <th class='' align="right" style="width: 9%; padding-right:5px;">Amount
                                        </th>

                                        <th class='' align="left" style="width: 11%;"></th>

                                    </tr>
                            </HeaderTemplate>
                            <ItemTemplate>
                                <tr>
                                    <tr>
                                        <td class='' style="text-align: left;">
                                            <input type="hidden" runat="server" id="hdnItemId" value='<%# Container.DataItem("ItemSlno") %>' />
                                            <input type="hidden" runat="server" id="hdnDBSerialNo" value='<%# Container.DataItem("DbSerialNo") %>' />
                                            <input type="hidden" runat="server" id="hdnItemCancel" value='<%# Container.DataItem("ItemCancel") %>' />
                                            <input type="hidden" runat="server" id="hdnItemOrder" value='<%# Container.DataItem("ItemOrder") %>' />
                                            <input type="hidden" runat="server" id="hdnMedCode" value='<%# Container.DataItem("MedCode") %>' />
                                            <input type="hidden" runat="server" id="hdnMedName" value='<%# Container.DataItem("MedName") %>' />
                                            <input type="hidden" runat="server" id="hdnBatchCode" value='<%# Container.DataItem("BatchCode") %>' />
                                            <input type="hidden" runat="server" id="hdnExpDate" value='<%# Container.DataItem("ExpDate") %>' />
                                            <input type="hidden" runat="server" id="hdnBatchQty" value='<%# Container.DataItem("BatchQty") %>' />
                                            <input type="hidden" runat="server" id="hdnQty" value='<%# Container.DataItem("Qty") %>' />
                                            <input type="hidden" runat="server" id="hdnTypeCode" value='<%# Container.DataItem("TypeCode") %>' />
                                            <input type="hidden" runat="server" id="hdnType" value='<%# Container.DataItem("Type") %>' />
                                            <input type="hidden" runat="server" id="hdnRate" value='<%# Container.DataItem("Rate") %>' />
                                            <input type="hidden" runat="server" id="hdnAmount" value='<%# Container.DataItem("Amount") %>' />
                                            <%# Container.DataItem("Slno") %>
                                        </td>
                                        <td class='' style="text-align: Left;">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("MedName"))) %>
                                        </td>
                                        <td class='' style="text-align: left; ">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("BatchCode"))) %>
                                        </td>
                                        <td class='' style="text-align: left;">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("ExpDate"))) %>
                                        </td>
                                        <td class='' style="text-align: right; ">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("Qty"))) & " / <span style='color: Red;'>" & Server.HtmlEncode(Convert.ToString(Container.DataItem("BatchQty"))) & "</span>" %>
                                        </td>
                                        <td class='' style="text-align: right; ">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("Type"))) %>
                                        </td>
                                        <td class='' style="text-align: right; ">
                                          
                                           <asp:Label ID="lblRateVal" runat="server" CssClass="decimalCount" Text='<%# Container.DataItem("Rate") %>'></asp:Label>
                                        </td>
                                        <td class='' style="text-align: right; ">
                                         
                                               <asp:Label ID="lblRate" runat="server" CssClass="decimalCount" Text='<%# Container.DataItem("Amount") %>'></asp:Label>
                                        </td>
                                        <td class=''>
                                            <asp:ImageButton ID="ListingEdit" runat="server" ImageUrl="../Img/Edit.png" Style="padding: 2px"
                                                CommandName="EditRow" CssClass="NewButton listingBtn" CommandArgument='<%# Container.DataItem("ItemSlno") %>'
                                                ToolTip="Edit Item" />
                                        </td>
                                        <td class=''>
                                            <asp:ImageButton ID="ListingDelete" runat="server" title='Clear' Style="padding: 0px; cursor: pointer;"
                                                CssClass="NewButton listingBtn" ImageUrl="../Img/Clear.png"
                                                ToolTip="Delete Row" CommandName="DeleteRow" CommandArgument='<%# Container.DataItem("ItemSlno") %>' />
                                        </td>
                                    </tr>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                                <tr>
                                    <td  style="width:3%;   text-align: left;">
                                        <input type="hidden" id="hidFootItemSlno" runat="server" value="" />
                                        <input type="hidden" id="hidFooterDbSerialNo" runat="server" value="NIL" />
                                        <input type="hidden" id="hidFooterItemCancel" runat="server" value="I" />
                                        <input type="hidden" id="HidFooterItemOrder" runat="server" value="" />
                                    </td>
                                    <td style="width:10%;">
                                        <input type='text' id='txt_MedList' runat="server" class='Mandatory clsDictList jumpFocusToNext'
                                            style='width: 94%;' tabindex="2" />
                                        <input type='hidden' id='hdnFooterMedCode' runat="server" value='' />
                                    </td>
                                    <td style="width:10%;">
                                        <input type='text' id='txt_batchCode' runat="server" class='Mandatory clsBatchDictList jumpFocusToNext'
                                            style='width: 93%;' tabindex="3" />
                                        <input type='hidden' id='hdnFooterBatchCode' runat="server" value='' />
                                    </td>
                                    <td style="width:10%;">
                                        <input type='text' id='txt_expDate' runat="server" class='' style='width: 94%;'
                                            disabled='disabled' />
                                    </td>
                                    <td style="width:10%; text-align: right;">
                                        <input type='text' id='txt_qty' runat="server" onkeypress='return numDotOnly(event);' onkeyup='CalcAmount();'
                                            class='Mandatory jumpFocusToNext' style='text-align: right; width: 25%;'
                                            tabindex='4' />
                                        /
                                        <input type="text" id="span_batchQty" runat="server" style="text-align: left; color: Red; width: 25%; border-style: hidden;"
                                            disabled="disabled" />
                                        <input type="hidden" id="hdnFooterBatchQty" runat="server" />
                                    </td>
                                    <td style="width:10%;text-align: right;">
                                        <input type="text" id="txt_type" runat="server" class="" style="width: 94%;"
                                            disabled="disabled" />
                                        <input type="hidden" id="hdnFootertypeCode" runat="server" />
                                    </td>
                                    <td style="width:10%;text-align: right;">
                                        <input type="text" id="txt_rate" runat="server" class="decimalCount" style="width: 94%; text-align: right;"
                                            disabled="disabled" />
                                    </td>
                                    <td style="width:10%;text-align: right;">
                                        <input type="text" id="txt_amount" runat="server" class="decimalCount" style="width: 94%; text-align: right;"
                                            disabled="disabled" />
                                    </td>
                                    <td style="width:1%;text-align: right;">
                                        <asp:ImageButton ID="StoreReqImagebtnAdd" CommandName="AddRow" runat="server" CssClass="NewButton listingBtn"
                                            Style="padding: 2px" ImageUrl="../Img/OK.png" ToolTip="Add Item" TabIndex="5" />
                                    </td>
                                    <td style="width:1%;text-align: right;">
                                        <asp:ImageButton ID="StoreReqImagebtnClear" CommandName="ClearTxt" runat="server" CssClass="NewButton listingBtn"
                                            Style="padding: 2px" ImageUrl="../Img/Clear.png" ToolTip="Clear" TabIndex="6" />
                                    </td>
                                </tr>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>
                    </div>
                    <div id="divDamageReqItems">
                        <asp:Repeater ID="rptDamageReqItems" runat="server">
                            <HeaderTemplate>
                                <table cellspacing="1" id="tbldamageItemReq" border="0" style="width: 99%; border: 1px solid black;">
                                    <tr>
                                        <th rowspan="1" style="width: 3%;">
                                            Slno
                                        </th>
                                        <th align='left' rowspan='1' colspan='1' style="width: 40%; padding-left: 10px">
                                            Medicine Name
                                        </th>
                                        <th align='left' rowspan='1' colspan='1' style="width: 20%">Batch Code
                                        </th>
                                        <th align='left' rowspan='1' colspan='1' style="width: 15%">Exp Date
                                        </th>
                                        <th align='right' rowspan='1' colspan='1' style="width: 7%;padding-right: 15px;">Qty
                                        </th>
                                        <th align='left' rowspan='1' colspan='1' style="width: 20%">Rate
                                        </th>
                                        <th align='right' rowspan='1' colspan='1' style="width: 23%; padding-right: 10px">Amount<input
                                            type="checkbox" class="chkAllApproved" runat="server" />
                                        </th>
                                        <th align='left' rowspan='1' colspan='1' style="width: 200px; padding-right: 10px">Rejected
                                          <input type="checkbox" class="chkAllRejected" runat="server" />
                                        </th>
                                    </tr>
                            </HeaderTemplate>
                            <ItemTemplate>
                                <tr>
                                    <tr>
                                        <td class='' style="text-align: left; padding-right: 4px;">

                                            <%# Container.ItemIndex + 1 %>
                                            <input type="hidden" runat="server" id="hdnReqItemCode" value='<%# Container.DataItem("MedCode") %>' />
                                            <input type="hidden" runat="server" id="hdnReqOutletCode" value='<%# Container.DataItem("OU_CODE") %>' />
                                        </td>
                                        <td class='' style="text-align: Left; padding-left: 10px; width: 33%;">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("MedName"))) %>
                                        </td>
                                        <td class='' style="text-align: left; padding-right: 20px;">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("BatchCode"))) %>
                                        </td>
                                        <td class='' style="text-align: left; padding-right: 20px;">
                                            <%# New GenFunction().GetDateString(CDate(Container.DataItem("ExpDate")), "dd/MM/yyyy")%>
                                        </td>
                                        <td class='' style="text-align: right; padding-right: 10px;">
                                            <%# Container.DataItem("Qty") %>
                                        </td>
                                        
                                        <td class='' style="text-align: right; padding-right: 10px;">
                                        
                                                 <asp:Label ID="lblreqItemRate" runat="server" CssClass="decimalCount" Text='<%# Container.DataItem("Rate") %>'></asp:Label>
                                        </td>
                                        <td class='' style="text-align: right; padding-right: 50px;">
                                         
                                             <asp:Label ID="lblreqItemAmt" runat="server" CssClass="decimalCount" Text='<%# Container.DataItem("Amount") %>'></asp:Label>
                                        </td>
                                        <td class='' style="text-align: right; padding-right: 64px;">
                                            <input type="checkbox" id="chkApproved" class="chkboxAppClass" runat="server" />
                                        </td>
                                        <td class='' style="text-align: right; padding-right: 64px;">
                                            <input type="checkbox" id="chkRejected" class="chkboxRejClass" runat="server" />
                                        </td>
                                    </tr>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>

                    </div>


                    <div id="div_DamageItemHistDetails" style="display: none">
                        <asp:Repeater ID="Rptr_DamageItemView" runat="server">
                            <HeaderTemplate>
                                <table cellspacing="1" id="GrdDamageItemView" border="0" style="width: 99%; border: 1px solid black;">
                                    <tr>
                                        <th class='GridHead' align="left" style="width: 41%; padding-left: 10px">Item Name
                                        </th>
                                        <th class='GridHead' align="left" style="width: 25%">BatchCode
                                        </th>
                                        <th class='GridHead' align="left" style="width: 15%">ExpDate
                                        </th>
                                        <th class='GridHead' align="left" style="width: 10%">Qty
                                        </th>
                                        <th class='' align="left" style="width: 10%">Type
                                        </th>
                                        <th class='' align="right" style="width: 9%; padding-right:7px;">Rate
                                        </th>
                                        <th class='' align="right" style="width: 9%; padding-right:5px;">Amount
                                        </th>

                                    </tr>
                            </HeaderTemplate>
                            <ItemTemplate>
                                <tr>
                                    <tr>
                                        <td class='' style="text-align: left; padding-right: 4px;">

                                            <%# Container.ItemIndex + 1 %>
                                        </td>
                                        <td class='' style="text-align: Left; padding-left: 10px">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("ITC_DESC"))) %>
                                        </td>
                                        <td class='' style="text-align: left; padding-right: 20px;">
                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("DRC_BATCHNO"))) %>
                                        </td>
                                        <td class='' style="text-align: left; padding-right: 20px;">
                                            <%# New GenFunction().GetDateString(CDate(Container.DataItem("DRD_EXPDATE")), "dd/MM/yyyy")%>
                                        </td>
                                        <td class='' style="text-align: right; padding-right: 10px;">
                                            <%# Container.DataItem("DRN_QTY") %>
                                        </td>
                                        
                                        <td class='' style="text-align: right; padding-right: 10px;">
                                            <%# Container.DataItem("DRN_PRATE") %>
                                        </td>
                                        <td class='' style="text-align: right; padding-right: 10px;">
                                            <%# Container.DataItem("DRN_AMOUNT") %>
                                        </td>

                                    </tr>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>

                    </div>
                    <div id="div_damageHist" style="display: none">
                        <asp:Repeater ID="RptrDamageHistory" runat="server">
                            <HeaderTemplate>
                                <table cellspacing="1" id="GrdDamageHistory" border="0" style="width: 75%; border: 1px solid black;">
                                    <tr>
                                        <th class='GridHead' align="left" style="width: 9%">Slno
                                        </th>
                                        <th class='GridHead' align="left" style="width: 19%">No.
                                        </th>
                                        <th class='GridHead' align="left" style="width: 35%">Description
                                        </th>
                                        <th class='GridHead' align="left" style="width: 17%">Date
                                        </th>
                                        <th class='GridHead' align="left" style="width: 20%">Amount
                                        </th>
                                        <th align="left" style="width: 1%">
                                        </th>
                                    </tr>
                            </HeaderTemplate>
                            <ItemTemplate>
                                <tr>
                                    <td class='' style="padding-left: 10px">
                                        <%# Container.DataItem("RowSlno") %>
                                    </td>
                                    <td class='' style="padding-left: 10px">
                                        <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("DM_NO"))) %>
                                    </td>
                                    <td class='' style="padding-left: 10px">
                                        <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("DMC_DESCRIPTION"))) %>
                                    </td>
                                    <td class='' style="padding-left: 10px">
                                        <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("DMD_DATE"))) %>
                                    </td>
                                    <td class='' style="text-align: right; padding-right: 20px">
                                        <%# Container.DataItem("DMN_AMOUNT") %>
                                    </td>
                                    <td class='' style="width: 1px">
                                        <asp:ImageButton ID="ListingEdit" runat="server" ImageUrl="../img/Eye16.png" Style="padding: 2px"
                                            CommandName="EditRow" CssClass="NewButton" CommandArgument='<%# Container.DataItem("DMC_SLNO") %>'
                                            ToolTip="View Request" />
                                    </td>
                                    <td class='' style="width: 1px">
                                        <asp:ImageButton ID="ListingDelete" runat="server" title='Clear' Style="padding: 0px; cursor: pointer;"
                                            CssClass="NewButton" ImageUrl="../Img/Clear.png" ToolTip="Delete Request"
                                            CommandName="DeleteRow" CommandArgument='<%# Container.DataItem("DMC_SLNO") %>' />
                                    </td>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>
                    </div>
                        <asp:Button ID="btnViewPrevious" runat="server" Text="View Requests" class="NewButton"
                            Style="padding: 5px; height: 30px; width: 100px;" />
                        <asp:Button ID="SaveButton" runat="server" Text="Save[Alt+S]" AccessKey="S" class="NewButton"
                            Style="padding: 5px; height: 30px; width: 100px;" />
                            </ContentTemplate>
                </asp:UpdatePanel>
             </div>
    </form>
</body>
</html>
