<%@ OutputCache Location="None" %>
<%@ Page Title="::Online Purchase Claim::" Language="VB" MasterPageFile="~/Masters/PayRollMaster/SOA_Payroll.master"
    AutoEventWireup="false" EnableEventValidation="false" Inherits="PharmacyStore_PurchaseClaim" Codebehind="PharmacyStore_PurchaseClaim.aspx.vb" %>

<%@ MasterType VirtualPath="~/Masters/PayRollMaster/SOA_Payroll.master" %>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
<link href="Css/PharmacyMain.css" rel="stylesheet" type="text/css" />
<script language="javascript" type="text/javascript">
     function OnlyLetters(ChkValue) {
         if (ChkValue != "") {

             if (ChkValue.substring(0, 1) == " ")
                 ChkValue = ChkValue.substring(1, ChkValue.length);

             for (i = 0; i < ChkValue.length; i++) {
                 if (ChkValue.substring(i, i + 1) == ' ' && ChkValue.substring(i + 1, i + 2) == ' ') {
                     ChkValue = ChkValue.substring(0, i);
                     document.getElementById('<%=txtpopsearchgrid.clientid%>').value = ChkValue
                     return false;
                 }
             }
         }
     }
     //validation for Purchase Type Textbox Search code 
     function OnlyLettersForPurchaseTypeGrid(ChkValue) {
         if (ChkValue != "") {

             if (ChkValue.substring(0, 1) == " ")
                 ChkValue = ChkValue.substring(1, ChkValue.length);

             for (i = 0; i < ChkValue.length; i++) {
                 if (ChkValue.substring(i, i + 1) == ' ' && ChkValue.substring(i + 1, i + 2) == ' ') {
                     ChkValue = ChkValue.substring(0, i);
                     document.getElementById('<%=txtpopsearchgrid.clientid%>').value = ChkValue
                     return false;
                 }
             }
         }
     }  
     //validation for VendorName of Textbox Search code 
     function OnlyLettersForVName(ChkValue) {
         if (ChkValue != "") {

             if (ChkValue.substring(0, 1) == " ")
                 ChkValue = ChkValue.substring(1, ChkValue.length);

             for (i = 0; i < ChkValue.length; i++) {
                 if (ChkValue.substring(i, i + 1) == ' ' && ChkValue.substring(i + 1, i + 2) == ' ') {
                     ChkValue = ChkValue.substring(0, i);
                     document.getElementById('<%=txtVendorNamesearch.clientid%>').value = ChkValue
                     return false;
                 }
             }
         }
     }
     function disableuserSearch() {
         
                    document.getElementById('<%=txtpopsearchgrid.clientid%>').disabled = true;
             }
     function OnlyNumeric(chkValue) {
         for (i = 0; i < chkValue.length; i++) {
             Chk = chkValue.charCodeAt(i);
             if ((Chk < 48 || Chk > 57))
                 return false;
         }
     }
     //Chaning focus sequences for can't line wise quantity fields
     function onFocus(colno) {
         if (document.getElementById('Container_lblRespMsg')) {
             document.getElementById('Container_lblRespMsg').innerHTML = "";
         }
         if (colno == '1') {
             if (document.getElementById('<%= GrdFavourite.ClientId %>')) {
                 if (document.getElementById('<%= GrdFavourite.ClientId %>').value != "") {
                     document.getElementById('GrdFavourite').focus();
                 }
             }
             document.getElementById('Container_ddlSpec').focus();
         }
         else if (colno == '3') {
             document.getElementById('Container_txtSpec').focus();
         }
         else if (colno == '5') {

             try {
                 if ((document.getElementById('Container_txtpvalue').readOnly == false) && (document.getElementById('Container_txtpvalue').value != "")) {
                     document.getElementById('Container_txtpvalue').focus();
                 }
                 else if ((document.getElementById('Container_txtrvalue').readOnly == false) && (document.getElementById('Container_txtrvalue').value != "")) {
                     document.getElementById('Container_txtrvalue').select();
                 }
                 else if ((document.getElementById('Container_txtuserslno').readOnly == false) && (document.getElementById('Container_txtuserslno').value != "")) {
                     document.getElementById('Container_txtuserslno').select();
                 }
                 else {
                     document.getElementById('Container_btnCancel').focus();
                 }

             }
             catch (exp)
            { }

         }

     }
     //Work list user selection on tab key
     function onKeyTab(evnt, BtnName) {

     }

</script>
    <asp:UpdatePanel ID="UpdatePanel2" runat="server">
        <ContentTemplate>
            <div id="header">
            </div>
            <div>
                <div style="min-height: 550px">
                   <div id="container">
                        <div id="formhead">
                            <table style="width: 100%; margin-left: 2px">
                                <tr>
                                    <th style="width:60%">
                                        <div id="billingformheadtitle">
                                            PURCHASE CLAIM</div>
                                    </th>
                                    <th>
                                        <div align="right" id="imagebuttons">
                                            <asp:UpdatePanel ID="UpdatePanel25" runat="server">
                                                <ContentTemplate>
                                                    &nbsp;<asp:LinkButton ID="BtnSave" runat="server" OnClientClick="return Validate();"
                                                        ToolTip="Purchase Claim" CssClass="ButtonCommon" Width="60px"><img src="../IMAGES/Save.png" alt=""/>Pur.Claim (ALT-Z)
                                                    </asp:LinkButton>
                                                    <asp:LinkButton ID="ButtonCancel" OnClick="ButtonCancel_click" runat="server" CausesValidation="False"
                                                        OnClientClick="return CloseWindow();" AccessKey="B" class="ButtonCancelCommon"><img src="../IMAGES/Cancel.png" alt="Remove" />&nbsp; Cancel (ALT+B)</asp:LinkButton>
                                                </ContentTemplate>
                                            </asp:UpdatePanel>
                                        </div>
                                        <div>
                                        </div>
                                        <div id="errormessage" style="color: #1f336b">
                                            <asp:UpdatePanel ID="UpdatePanel1" runat="server">
                                                <ContentTemplate>
                                                    <div id="Div1" runat="server">
                                                    </div>
                                                </ContentTemplate>
                                            </asp:UpdatePanel>
                                            <asp:UpdatePanel ID="UpdatePanel27" runat="server">
                                                <ContentTemplate>
                                                    <asp:Label ID="lblRespMsg" runat="server" Style="color: Red; font-weight: 700;font-size:small"></asp:Label>
                                                </ContentTemplate>
                                            </asp:UpdatePanel>
                                        </div>
                                        <asp:UpdatePanel ID="UpdatePanel9" runat="server">
                                            <ContentTemplate>
                                                <asp:HiddenField ID="HiddenField_HotkeysID" runat="server" />
                                                <asp:Button ID="btnsavehidden" runat="server" Style="display: none;" Text="Button" OnClick="btnsavehidden_click" />
                                                <asp:Button ID="btncancelhidden" runat="server" Style="display: none;" Text="Button" OnClick="btncancelhidden_click" />
                                            </ContentTemplate>
                                        </asp:UpdatePanel>
                                        </th>
                                </tr>
                            </table>
                        </div>
                     
                   
                        <table cellpadding="0" cellspacing="0">
                            <tr align="right">
                                <td>
                                    <asp:UpdatePanel ID="UpdatePanel5" runat="server">
                                        <ContentTemplate>
                                            <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ErrorMessage="Please Select Vendor"
                                                ControlToValidate="txtVendorName" ValidationGroup="Purchase Claim" CssClass="ErrorMessage"
                                                Display="None"></asp:RequiredFieldValidator>
                                            <asp:ValidationSummary ID="ValidationSummary1" runat="server" CssClass="ErrorMessage"
                                                ValidationGroup="Purchase Claim" />
                                            <asp:CustomValidator ID="CV_txtvendor" runat="server" ControlToValidate="txtVendorName"
                                                CssClass="ErrorMessage" ErrorMessage="Please Select Vendor" ValidationGroup="Purchase Claim"
                                                CausesValidation="true" Display="None" OnServerValidate="ValidateVendorName"></asp:CustomValidator>
                                            <asp:CustomValidator ID="CV_purchaseclaimqty" runat="server" ControlToValidate="txtuserslno"
                                                CssClass="ErrorMessage" ErrorMessage="Please Enter a Valid Purchase Quantity"
                                                ValidationGroup="Purchase Claim" CausesValidation="true" Display="None" OnServerValidate="ValidatePurchaseQty"></asp:CustomValidator>
                                        </ContentTemplate>
                                    </asp:UpdatePanel>
                                </td>
                            </tr>
                            
                            <tr align="left">
                                <td valign="top">
                                    <asp:UpdatePanel ID="UpdatePanel6" runat="server">
                                        <ContentTemplate>
                                            <div style="width: 100%;">
                                                <div>
                                                    <%--Header of Repeater--%>
                                                    <div>
                                                        <table class="repeater">
                                                            <tr class="RepeaterHeader">
                                                                <th align="center">
                                                                    <th style="width: 1%">&nbsp;
                                                                    </th>
                                                                    <th style="width: 19%;">
                                                                        <asp:LinkButton ID="LinkButton3" runat="server" OnClientClick="return false;">Item</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton3" runat="server" OnClientClick="return false;" Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 9%;">
                                                                        <asp:LinkButton ID="LinkButton4" runat="server" OnClientClick="return false;">Batch</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton4" runat="server" OnClientClick="return false;" Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 4%;">
                                                                        <asp:LinkButton ID="LinkButton12" runat="server" OnClientClick="return false;">Date</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton8" runat="server" OnClientClick="return false;" Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%;">
                                                                        <asp:LinkButton ID="LinkButton13" runat="server" OnClientClick="return false;">Stock</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton9" runat="server" OnClientClick="return false;" Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 3%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton14" runat="server" Font-Bold="True" ForeColor="White"
                                                                            OnClientClick="return false;">MRP.</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton10" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton15" runat="server" OnClientClick="return false;">Price</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton11" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton16" runat="server" OnClientClick="return false;">Spl.Price</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton12" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton17" runat="server" OnClientClick="return false;">Purchase </asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton13" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton18" runat="server" OnClientClick="return false;">Quantity</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton14" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton2" runat="server" OnClientClick="return false;">QUANTITY CAN'T</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton_odcs" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 5%; text-align: right;">
                                                                        <asp:LinkButton ID="LinkButton11" runat="server" OnClientClick="return false;">Value</asp:LinkButton>
                                                                        <asp:ImageButton ID="ImageButton7" runat="server" OnClientClick="return false;" Style="display: none" />
                                                                    </th>
                                                                    <th style="width: 3%; padding-left: 5px;">
                                                                        <asp:LinkButton ID="LinkButton19" runat="server" ToolTip="Additional Data" OnClientClick="return false;"
                                                                            Style="margin-left: 15px;">CST</asp:LinkButton>
                                                                       
                                                                        <asp:ImageButton ID="ImageButton_dtl" runat="server" OnClientClick="return false;"
                                                                            Style="display: none" />
                                                                    </th>
                                                                </th>
                                                            </tr>
                                                        </table>
                                                    </div>
                                                    <%--Header of Repeater--%>
                                                    <%--Repeater--%>
                                                    <div id="divrepeater">
                                                        <asp:Repeater ID="rptPurchaseClaim" runat="server">
                                                            <HeaderTemplate>
                                                            </HeaderTemplate>
                                                            <ItemTemplate>
                                                                <tr bgcolor="#f0efef" class="ItemClass">
                                                                    <td style="width: 1%">
                                                                        <%# Container.ItemIndex + 1 %>
                                                                    </td>
                                                                    <td style="width: 20%;">
                                                                        <%# Container.DataItem("ITC_DESC") %>
                                                                        <input type="hidden" id="hdnItemSlno" runat="server" value='<%# Container.DataItem("ITC_SLNO") %>' />
                                                                        <input type="hidden" id="hdnItemCode" runat="server" value='<%# Container.DataItem("IT_CODE") %>' />
                                                                        <input type="hidden" id="hdnItemDocNo" runat="server" value='<%# Container.DataItem("ITC_DOCNO") %>' />
                                                                        <input type="hidden" id="hdnItemDocType" runat="server" value='<%# Container.DataItem("ITC_DOCTYPE") %>' />
                                                                    </td>
                                                                    <td style="width: 10%;">
                                                                    </td>
                                                                    <td style="width: 6%;">
                                                                    </td>
                                                                    <td style="width: 5%; text-align: right;">
                                                                    </td>
                                                                    <td style="width: 4%;">
                                                                    </td>
                                                                    <td style="width: 5%; text-align: right;">
                                                                    </td>
                                                                    <td style="width: 5%; text-align: right;">
                                                                    </td>
                                                                    <td style="width: 5%; text-align: right;">
                                                                    </td>
                                                                    <td style="width: 5%; text-align: right;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                </tr>
                                                            </ItemTemplate>
                                                            <FooterTemplate>
                                                                <tr bgcolor="#f0efef" id="lstrow">
                                                                    <td style="width: 1%"></td>
                                                                    <td style="width: 20%;">
                                                                    </td>
                                                                    <td style="width: 10%;">
                                                                    </td>
                                                                    <td style="width: 6%;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                    <td style="width: 4%;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                    <td style="width: 5%;">
                                                                    </td>
                                                                    <td style="width: 4%; padding-top: 8px; padding-left: 4px;">
                                                                        <input type="hidden" id="hidfooterdocno" runat="server" />
                                                                        <input type="hidden" id="hidfooterdocdt" runat="server" />
                                                                        <input type="hidden" id="hidfooteritcslno" runat="server" />
                                                                        <input type="hidden" id="hidfooterprate" runat="server" />
                                                                        <input type="hidden" id="hidfooterpcnstval" runat="server" />
                                                                        <input type="hidden" id="hidfooterpurtype" runat="server" />
                                                                        <input type="hidden" id="hidfootermrptype" runat="server" />
                                                                        <input type="hidden" id="hidfootermrprate" runat="server" />
                                                                        <input type="hidden" id="hidfooteritnstrip" runat="server" />
                                                                        <input type="hidden" id="hidfooteritnbox" runat="server" />
                                                                        <input type="hidden" id="hidfootertxcode" runat="server" />
                                                                        <input type="hidden" id="hidfooterorigmrp" runat="server" />
                                                                        <input type="hidden" id="hidfooterbarcode" runat="server" />
                                                                        <input type="hidden" id="hidfooterPQoh" runat="server" />
                                                                        <input type="hidden" id="hidfooterstockable" runat="server" />
                                                                        <input type="hidden" id="hidfooterbatchrqd" runat="server" />
                                                                        <input type="hidden" id="hidfootsalper" runat="server" />
                                                                        <input type="hidden" id="hidfootitemslno" runat="server" />
                                                                    </td>
                                                                </tr>
                                                                </table>
                                                            </FooterTemplate>
                                                        </asp:Repeater>
                                                    </div>
                                                    <%--Repeater--%>
                                                </div>
                                                <table class="repeater">
                                                    <tr class="RepeaterFooter">
                                                        <td style="width: 1%">
                                                        </td>
                                                        <td style="width: 22%;">
                                                            <asp:Label ID="Label33" runat="server" Font-Bold="True" Font-Size="8pt" ForeColor="Black"></asp:Label>
                                                        </td>
                                                        <td style="width: 10%;">
                                                            <asp:Label ID="Label42" runat="server" Font-Bold="True" Font-Size="8pt" ForeColor="Black"></asp:Label>
                                                        </td>
                                                        <td style="width: 5%;">
                                                        </td>
                                                        <td style="width: 4%;">
                                                        </td>
                                                        <td style="width: 3%; text-align: right;">
                                                            <asp:Label ID="Label44" runat="server" Font-Bold="True" Font-Size="8pt" ForeColor="Black"></asp:Label>
                                                        </td>
                                                        <td style="width: 5%; text-align: right;">
                                                        </td>
                                                        <td style="width: 5%; text-align: right;">
                                                        </td>
                                                        <td style="width: 5%; text-align: right;">
                                                        </td>
                                                        <td style="width: 5%; text-align: right;">
                                                        </td>
                                                        <td style="width: 5%; text-align: right;">
                                                            <asp:Label ID="Label45" runat="server" Font-Bold="True" Font-Size="8pt" ForeColor="Black"></asp:Label>
                                                        </td>
                                                        <td align="right" style="font-weight: 700; width: 5%">
                                                            <asp:Label ID="lblFtValue" runat="server" Font-Bold="True" ForeColor="Black" Font-Size="8pt" />
                                                        </td>
                                                        <td style="width: 3%; padding-left: 5px;">
                                                        </td>
                                                    </tr>
                                                </table>
                                            </div>
                                        </ContentTemplate>
                                    </asp:UpdatePanel>
                                </td>
                                
                            </tr>
                            <tr align="left">
                                <td>
                                    <asp:UpdatePanel ID="UpdatePanel7" runat="server">
                                        <ContentTemplate>
                                            <table style="width: 100%">
                                                <tr>
                                                    <td style="width: 100%">
                                                    </td>
                                                </tr>
                                            </table>
                                        </ContentTemplate>
                                                     </asp:UpdatePanel>
                                </td>
                                            <td>
                                            </td>
                            </tr>
                        </table>
                    </div>
                    <br />
                </div>
            </div>
            <div>
            </div>
            <script type="text/javascript">

                function CheckNumericPG(event) {
                    if (event.which != 46 || $(this).val().indexOf('.') != -1) {
                        if ((event.which < 48 || event.which > 57) && event.which != 0 && event.which != 8) {
                            event.preventDefault();
                        }
                    }
                }
                $(document).keydown(function (event) { /*enter key as tab key functionality*/
                    if (event.keyCode == 13) {
                        if (event.target.id == "Container_txtstipend" || event.target.id == "Container_txtreasonforvariance") {
                            event.preventDefault();
                        }
                        event.target.blur();
                        event.preventDefault();
                        var bid = $(event.target).attr('buttonId');
                        var sid = $(event.target).attr('selectId');
                        if (bid != undefined && bid != '') {
                            $('#' + bid).focus().select();
                        }
                        else if (sid != undefined && sid != '') {
                            $('#' + sid).focus().click();
                        }
                        else {
                            var fields = $(this).parents('form:eq(0),body').find('button,input,textarea,select');
                            var index = fields.index(this);
                            if (index > -1 && (index + 1) < fields.length) {
                                fields.eq(index + 1).focus().select();
                            }
                        }
                    }
                    if (event.keyCode == 27) {
                        event.preventDefault()
                        $('#Container_txtpopsearchGrid').val('');
                        $('.classname').html('');
                        $('#Container_txtpopsearchGrid').focus();
                    }
                });
            </script>
        </ContentTemplate>
    </asp:UpdatePanel>
</asp:Content>
