<%@ Page Language="VB" AutoEventWireup="false" CodeFile="KitProduction.aspx.vb" Inherits="CSSD_KitProduction" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Kit Production</title>

    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link rel="stylesheet" href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" />
    <script type="text/javascript" src="../node_modules/jquery/dist/jquery.min.js"></script>
    <script type="text/javascript" src="../node_modules/jquery-ui/dist/jquery-ui.min.js"></script>
    <script type="text/javascript">
        jQuery(function ($) {
            $(document).on("keydown", ".two-digits", function (event) {
                if (event.shiftKey == true) {
                    event.preventDefault();
                }

                if ((event.keyCode >= 48 && event.keyCode <= 57) ||
                     (event.keyCode >= 96 && event.keyCode <= 105) ||
                    event.keyCode == 8 || event.keyCode == 9 ||
                    event.keyCode == 37 || event.keyCode == 39 ||
                    event.keyCode == 46 || event.keyCode == 190) {
                } else {
                    event.preventDefault();
                }
                if ($(this).val().indexOf('.') !== -1 && event.keyCode == 190)
                    event.preventDefault();
                //if a decimal has been added, disable the "." button
            });
        });

    </script>
    <script type="text/javascript">
        var OutletCode = '<%=Session("OutletCode")%>';
    </script>
    <script type="text/javascript">
        function ShowError(type, message) {
            $('<div></div>').text(message).dialog({ title: type, modal: true, close: function () { $(this).dialog('destroy').remove(); },
                buttons: { OK: function () { $(this).dialog('close'); } } });
        }

        function numOnly(e) {
            var c = e.which || e.keyCode;
            return c < 32 || (c >= 48 && c <= 57);
        }

        function NumbersOnly(e) {
            var c = e.which || e.keyCode;
            return c < 32 || (c >= 48 && c <= 57) || c == 46;
        }

        function ValidAlphabet(e) {
            return !/['"<>\\]/.test(String.fromCharCode(e.which || e.keyCode));
        }

        // The footer row of the ingredient table, and its control whose id ends so.
        function foot(id) {
            return $('[id$=_txtCategory]').closest('tr').find('[id$=_' + id + ']');
        }

        // Lists LoadAjax's matches under the box being typed in.
        function LoadList(input, data) {
            $.ajax({ type: 'POST', url: 'KitProduction.aspx/LoadAjax', data: JSON.stringify({ paramData: data }),
                contentType: 'application/json; charset=utf-8', dataType: 'json',
                success: function (r) {
                    var list = $('#divAutoList');
                    if (list.length == 0) list = $('<div id="divAutoList" class="ui-widget-content" style="position: absolute; z-index: 1000; max-height: 250px; overflow: auto;"></div>').appendTo('body');
                    if (input.value != data.sFilter) return;
                    list.html(r.d).show().position({ my: 'left top', at: 'left bottom', of: input });
                } });
        }

        function HideList() {
            $('#divAutoList').hide();
        }

        function LoadIngredients() {
            if ($('#hdnMedicine').val() != '' && parseInt($('#txtQuantity').val(), 10) > 0) $('#btnLoadIngredients').click();
        }

        function InsertMedProduct(desc, code, originalMrp, mrp, mrpType) {
            $('#txtMedicine').val(desc);
            $('#hdnMedicine').val(code);
            $('#txtOriginalMrp').val(originalMrp);
            $('#txtMrp').val(mrp);
            $('#ddlMrpType').val(mrpType);
            HideList();
            LoadIngredients();
        }

        function InsertMedItem(desc, code) {
            $('#txtItem').val(desc);
            $('#hidItemCode').val(code);
            HideList();
        }

        function InsertMedCat(desc, code) {
            foot('txtCategory').val(desc);
            foot('hidCategoryName').val(desc);
            foot('hidCategoryCode').val(code);
            $('#hidmccode').val(code);
            HideList();
        }

        // A medicine chosen in the footer: its category, then its batches to pick from.
        function FillMedList(desc, code, mcCode, mccDesc) {
            foot('TxtMedicineName').val(desc);
            foot('hidMedicineName').val(desc);
            foot('hidMedicineCode').val(code);
            InsertMedCat(mccDesc, mcCode);
            $.ajax({ type: 'POST', url: 'KitProduction.aspx/BindBatch', data: JSON.stringify({ itemCode: code }),
                contentType: 'application/json; charset=utf-8', dataType: 'json',
                success: function (r) {
                    $('<div id="divBatch"></div>').html(r.d).dialog({ title: desc, width: 500, modal: true, close: function () { $(this).dialog('destroy').remove(); } });
                } });
        }

        // A batch row of BindBatch's table: its values into the footer, where AddRow reads them.
        function getItemDetails(row) {
            var v = function (id) { return $(row).find('#' + id).val(); };
            var fields = { hidBatch: 'hdn_batch', txtBatch: 'hdn_batch', txtExpiryDate: 'hdn_expdate', txtQoh: 'hdn_qoh', hdnqoh: 'hdn_qoh',
                txtRate: 'hdn_prate', foothdnRate: 'hdn_prate', foothdnSupplierCode: 'hdn_sucode', foothdnDocNo: 'hdn_itcdocnoval',
                foothdnDocDate: 'hdn_docdate', foothdnDocType: 'hdn_itcDoctypeval', foothdnItcSlno: 'hdn_itcSlno', foothdnPurchaseType: 'hdn_purtype',
                foothdnMrp: 'hdn_mrp', foothdnMrpType: 'hdn_mrptype', foothdnStrip: 'hdn_strip', foothdnPack: 'hdn_pack', foothdnTaxCode: 'hdn_taxcode',
                hdnslno: 'hdnslno', hdnmc_code: 'hdn_mcCode', hdnmcc_desc: 'hdn_mcc_desc', hdnit_code: 'hdn_it_code', hdnitc_desc: 'hdn_itc_Desc' };
            $.each(fields, function (id, from) { foot(id).val(v(from)); });
            foot('txtBatch').add(foot('txtExpiryDate')).add(foot('txtQoh')).add(foot('txtRate')).add(foot('txtAmount')).prop('disabled', false).prop('readonly', true);
            SetAmount();
            $('#divBatch').dialog('close');
            foot('txtQTY').focus();
        }

        function SetAmount() {
            var qty = parseFloat(foot('txtQTY').val()), rate = parseFloat(foot('txtRate').val());
            foot('txtAmount').val(qty > 0 && rate >= 0 ? (qty * rate).toFixed(2) : '');
        }

        // Save is enabled only when every ingredient row's box is ticked.
        function changeBTNStatus() {
            var boxes = $('.Approve');
            $('#btSave').prop('disabled', boxes.length == 0 || boxes.not(':checked').length > 0);
        }

        function FromDatePicker() {
            $('#txtDateFrom').datepicker({ dateFormat: 'dd/mm/yy' });
        }

        function ToDatePicker() {
            $('#txtDateTo').datepicker({ dateFormat: 'dd/mm/yy' });
        }

        // Pages the search rows, ten a page.
        function SetPagination() {
            var rows = $('#tblSearchProduct > tbody > tr'), size = 10, pages = Math.ceil(rows.length / size);
            $('#divPager').remove();
            if (pages < 2) return;
            var pager = $('<div id="divPager" style="clear: both; padding: 5px;"></div>').insertAfter('#tblSearchProduct');
            for (var i = 0; i < pages; i++) $('<a href="#" style="margin: 0 4px;"></a>').text(i + 1).data('page', i).appendTo(pager);
            pager.on('click', 'a', function () {
                var p = $(this).data('page');
                rows.hide().slice(p * size, p * size + size).show();
                return false;
            });
            pager.find('a').first().click();
        }

        $(function () {
            var typing = function (selector, data) {
                $(document).on('keyup', selector, function (e) {
                    if (e.keyCode == 27 || this.value == '') return HideList();
                    LoadList(this, $.extend({ sFilter: this.value }, data()));
                });
            };
            typing('#txtMedicine', function () { return { Type: 'Medicine' }; });
            typing('#txtItem', function () { return { Type: 'txtItem' }; });
            typing('[id$=_txtCategory]', function () { return { Type: 'Category' }; });
            typing('[id$=_TxtMedicineName]', function () { return { Type: 'GetMedicine', oucode: OutletCode, mc_code: foot('hidCategoryCode').val() }; });
            $(document).on('change', '#txtQuantity', LoadIngredients);
            $(document).on('keyup change', '[id$=_txtQTY]', SetAmount);
            $(document).on('click', '[id$=ChkMarkall]', function () {
                $('.Approve').prop('checked', this.checked);
                changeBTNStatus();
            });
            $(document).on('click', function (e) { if (!$(e.target).closest('#divAutoList').length) HideList(); });
            Sys.WebForms.PageRequestManager.getInstance().add_endRequest(function () {
                FromDatePicker();
                ToDatePicker();
                HideList();
            });
        });
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server">
        </asp:ScriptManager>
        <asp:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
                <div class="divLoadStatus">
                    Processing.. Please Wait...
                </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <div class="mainhead">
        <input type="hidden" id="hfDecimalCount" runat="server" />


            <div class="UserName" style="border-radius: 10px; display: none; color: black; width: 11%; cursor: pointer; background-color: rgb(224, 224, 224);">
                Outlet:
            <label id="SpnOutLte" runat="server">
            </label>
            </div>
            <asp:UpdatePanel ID="UpdatePanel1" runat="server">
                <ContentTemplate>

                    <div id="MedTable" class="InnTable" style="padding: 2px; left: -1px; overflow: hidden;">
                        <div id="DivLeftSelection" runat="server" class="LGBorder" style="overflow: hidden; color: #000;">
                            <table style="margin: 5px; width: 100%; table-layout: fixed;">
                                <tr>
                                    <td style="width: 13.5%;">Production No
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtProductNumber" runat="server" style="width: 80%" class="Mandatory" readonly="readonly" />
                                    </td>
                                    <td style="width: 13.5%;">Date
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtDate" runat="server" style="width: 80%;" readonly="readonly" maxlength="10" />
                                    </td>
                                    <td style="width: 13.5%;">Medicine
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtMedicine" runat="server" style="width: 80%" class="Mandatory" />
                                        <input type="hidden" id="hdnMedicine" runat="server" />
                                    </td>
                                    <td style="width: 13.5%;">Qty
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtQuantity" runat="server" style="text-align: right; width: 60%;" class="Mandatory" onkeypress="return numOnly(event);" />
                                    </td>
                                    <td style="width: 13.5%;">Batch
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtBatch" runat="server" style="width: 80%" class="Mandatory" maxlength="15" />
                                    </td>
                                    <td style="width: 13.5%;">Expiry Date
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtExpiryDate" name="txtDateFrom" runat="server" style="width: 80%" class="Mandatory" placeholder="DD/MM/YYYY" maxlength="10" size="14" />
                                    </td>
                                    <td style="width: 13.5%;">orignal Mrp
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <input type="text" id="txtOriginalMrp" runat="server" style="width: 80%; text-align: right;" class="advamnt" maxlength="10" readonly="readonly" />
                                    </td>
                                    <td style="width: 13.5%;">MRP Type
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <select id="ddlMrpType" runat="server">
                                            <option value="B">Box</option>
                                            <option value="P">Pack</option>
                                            <option value="N">No</option>
                                        </select>
                                        <input type="text" id="txtMrp" runat="server" maxlength="13" class="Mandatory" style="width: 55%; text-align: right" />
                                    </td>
                                    <td style="width: 13.5%;">Production type
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">
                                        <select id="ddlProdType" runat="server" style="width: 83%;">
                                        </select>
                                    </td>
                                </tr>
                                <tr>
                                    <td colspan="27">
                                        <div id="divMedicine" runat="server" visible="false" style="overflow: hidden; padding: 0px; width: 100%;">

                                            <asp:Repeater runat="server" ID="rptItemSelection">
                                                <HeaderTemplate>
                                                    <table id="rptBaseTable" style=" width: 100%; table-layout: fixed;" border="0" cellspacing="0" cellpadding="0">
                                                        <thead class="reportTableHead">
                                                            <tr>
                                                                <th style="width: 1%;" align="center">
                                                                </th>
                                                                <th style="width: 2%;" nowrap>Sl.No
                                                                </th>
                                                                <th style="width: 7%;" nowrap>Medical Category
                                                                </th>
                                                                <th style="width: 20%;">Medicine
                                                                </th>
                                                                <th style="width: 5%; text-align: right;" nowrap>Batch No
                                                                </th>
                                                                <th style="width: 4%; text-align: right;" nowrap>ExpiryDate
                                                                </th>
                                                                <th style="width: 2.5%; text-align: right;" nowrap>QTY
                                                                </th>
                                                                <th style="width: 3%; text-align: right;" nowrap>Qty
                                                                </th>
                                                                <th style="display: none; text-align: right; width: 3%;" nowrap>LooseQTY
                                                                </th>
                                                                <th style="text-align: right; width: 3%;" nowrap>Rate
                                                                </th>
                                                                <th style="text-align: right; width: 3%;" nowrap>Amount
                                                                </th>
                                                                <th style="text-align: right; width: 1%;" nowrap>
                                                                </th>
                                                                <th style="width: 1%;" class="chkSelect" nowrap>Set Expiry
                                                                    <input type="checkbox" id="ChkMarkall" runat="server" />
                                                                </th>
                                                                <th style="text-align: right; width: 0.7%;" nowrap>Edit
                                                                </th>
                                                                <th style="text-align: center; width: 0.7%;" nowrap>Delete
                                                                </th>
                                                            </tr>
                                                        </thead>
                                                </HeaderTemplate>
                                                <ItemTemplate>
                                                    <tr>
                                                        <td align="center">
                                                            <%# Container.ItemIndex + 1 %>
                                                            <input type="hidden" id="hidSLno" value='<%# Container.ItemIndex + 1 %>' runat="server" />
                                                            <input type="hidden" id="hdnMedicinecode" value='<%# Eval("MedicineCode") %>' runat="server" />
                                                            <input type="hidden" id="hdnSupplierCode" value='<%# Eval("SupplierCode") %>' runat="server" />
                                                            <input type="hidden" id="hdnDocNo" value='<%# Eval("DOCNO") %>' runat="server" />
                                                            <input type="hidden" id="hdnDocDate" value='<%# Eval("DOCDT") %>' runat="server" />
                                                            <input type="hidden" id="hdnDocType" value='<%# Eval("DOCTYPE") %>' runat="server" />
                                                            <input type="hidden" id="hdnItcSlno" value='<%# Eval("ITC_SLNO") %>' runat="server" />
                                                            <input type="hidden" id="hdnPurchaseType" value='<%# Eval("PurchaseType") %>' runat="server" />
                                                            <input type="hidden" id="hdnRate" value='<%# Eval("Rate") %>' runat="server" />
                                                            <input type="hidden" id="hdnMrp" value='<%# Eval("MRP") %>' runat="server" />
                                                            <input type="hidden" id="hdnMrpType" value='<%# Eval("MRPTYPE") %>' runat="server" />
                                                            <input type="hidden" id="hdnStrip" value='<%# Eval("Strip") %>' runat="server" />
                                                            <input type="hidden" id="hdnPack" value='<%# Eval("PACK") %>' runat="server" />
                                                            <input type="hidden" id="hdnTaxCode" value='<%# Eval("TAXCODE") %>' runat="server" />
                                                        </td>
                                                        <td align="left">
                                                            <asp:Label runat="server" ID="lblCategory" Text='<%# Server.HtmlEncode(Convert.ToString(Eval("MedCategory"))) %>'></asp:Label>
                                                            <input type="hidden" id="hidCategory" value='<%# Eval("MedCategory") %>' runat="server" /><%-- --%>
                                                        </td>
                                                        <td style="width: 31%;" align="left">
                                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("Medicine"))) %>
                                                            <input id="hidMedicine" type="hidden" value='<%# Container.DataItem("Medicine") %>' runat="server" />
                                                        </td>
                                                        <td align="left">
                                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("Batch"))) %>
                                                            <input type="hidden" id="hidBatch" value='<%# Container.DataItem("Batch") %>' runat="server" />
                                                        </td>
                                                        <td align="left">
                                                            <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("ExpiryDate"))) %>
                                                            <input type="hidden" id="hidExpiryDate" value='<%# Container.DataItem("ExpiryDate") %>' runat="server" />
                                                        </td>
                                                        <td align="right">
                                                            <%# Container.DataItem("ITN_QTY") %>
                                                            <input type="hidden" id="hidqoh" value='<%# Container.DataItem("ITN_QTY") %>' runat="server" />
                                                        </td>
                                                        <td align="right">
                                                            <%# Container.DataItem("Qty") %>
                                                            <input type="hidden" id="hidQty" value='<%# Container.DataItem("Qty") %>' runat="server" />
                                                        </td>
                                                        <td style="display: none;" align="right">
                                                            <%# Container.DataItem("LOOSE") %>
                                                            <input type="hidden" id="hidLOOSE" value='<%# Container.DataItem("LOOSE") %>' runat="server" />
                                                        </td>
                                                        <td align="right">
                                                            <asp:Label runat="server" ID="lblRate" Text='<%# Container.DataItem("Rate") %>' CssClass="advamnt"></asp:Label>
                                                        </td>
                                                        <td align="right">
                                                            <asp:Label runat="server" ID="lblAmount" Text='<%# Container.DataItem("QTY") * Container.DataItem("Rate") %>' CssClass="advamnt"></asp:Label>
                                                            <input type="hidden" id="hidAmount" value='<%# Container.DataItem("QTY") * Container.DataItem("Rate") %>' runat="server" />
                                                            <input type="hidden" id="hidItemSlno" value='<%# Container.ItemIndex + 1 %>' runat="server" />
                                                            <input type="hidden" id="hidSaved" value='<%# Container.DataItem("Saved") %>' runat="server" />
                                                            <input type="hidden" id="hidRemoved" value='<%# Container.DataItem("Removed") %>' runat="server" />
                                                            <input type="hidden" id="hidEdited" value='<%# Container.DataItem("Edited") %>' runat="server" />
                                                        </td>
                                                        <td width="10px" align="center" class="chkSelect" nowrap>

                                                            <input type="checkbox" id="chkSelect" runat="server" onclick="changeBTNStatus();"
                                                                class="Approve" checked='<%# If(Container.DataItem("ChkStatus") = "Y", "True", "False") %>' />

                                                        </td>
                                                        <td width="10px" align="center" nowrap>
                                                            <asp:ImageButton runat="server" ID="imgEdit" Style="padding: 0px; margin-left: 5px;" CommandArgument='<%# Container.ItemIndex + 1 %>' CssClass="NewButton" ImageUrl="../Img/Edit.png" ToolTip="Edit Row" CommandName="EditRow" />
                                                        </td>
                                                        <td width="10px" nowrap>
                                                            <asp:ImageButton runat="server" ID="imgDelete" Style="padding: 0px" CssClass="NewButton" ImageUrl="../Img/boxclose.png"
                                                                data-itcode='<%# Container.DataItem("MedicineCode") %>' data-batch='<%# Container.DataItem("Batch") %>' ToolTip="Delete Row" CommandName="DeleteRow" CommandArgument='<%# Container.ItemIndex + 1 %>' />
                                                            
                                                        </td>
                                                    </tr>
                                                </ItemTemplate>
                                                <FooterTemplate>
                                                        <tr>
                                                            <td nowrap style="width: 3%;">
                                                                <input type="text" id="txtCategory" runat="server" autocomplete="off" tabindex="6" spellcheck="false" class="Mandatory" placeholder="Category" style="text-align: left; padding-right: 2px; width: 100px;" headerstyle-horizontalalign="left" size="108" onkeypress="return ValidAlphabet(event);" />
                                                                <input type="hidden" id="hdnslno" runat="server" />
                                                                <input type="hidden" id="hidCategoryName" runat="server" />
                                                                <input type="hidden" id="hidCategoryCode" runat="server" />
                                                                <input type="hidden" id="foothdnSupplierCode" value="" runat="server" />
                                                                <input type="hidden" id="foothdnDocNo" value="" runat="server" />
                                                                <input type="hidden" id="foothdnDocDate" value="" runat="server" />
                                                                <input type="hidden" id="foothdnDocType" value="" runat="server" />
                                                                <input type="hidden" id="foothdnItcSlno" value="" runat="server" />
                                                                <input type="hidden" id="foothdnPurchaseType" value="" runat="server" />
                                                                <input type="hidden" id="foothdnRate" value="" runat="server" />
                                                                <input type="hidden" id="foothdnMrp" value="" runat="server" />
                                                                <input type="hidden" id="foothdnMrpType" value="" runat="server" />
                                                                <input type="hidden" id="foothdnStrip" value="" runat="server" />
                                                                <input type="hidden" id="foothdnPack" value="" runat="server" />
                                                                <input type="hidden" id="foothdnTaxCode" value="" runat="server" />
                                                                <input type="hidden" id="hdnmc_code" runat="server" />
                                                                <input type="hidden" id="hdnmcc_desc" runat="server" />
                                                                <input type="hidden" id="hdnit_code" runat="server" />
                                                                <input type="hidden" id="hdnitc_desc" runat="server" />
                                                                <input type="hidden" id="hdnqoh" runat="server" />

                                                            </td>
                                                            <td width="2%" nowrap style="text-align: left">
                                                                <input type="text" id="TxtMedicineName" runat="server" autocomplete="off" tabindex="6" spellcheck="false" class="Mandatory" placeholder="Medicine" style="text-align: left; padding-right: 2px; width: 200px;" headerstyle-horizontalalign="left" size="108" onkeypress="return ValidAlphabet(event);" />
                                                                <input type="hidden" id="hidMedicineName" runat="server" />
                                                                <input type="hidden" id="hidMedicineCode" runat="server" />
                                                            </td>
                                                            <td width="2%" nowrap style="text-align: left">
                                                                <input type="text" id="txtBatch" runat="server" autocomplete="off" tabindex="6" spellcheck="false" placeholder="Batch" class="Mandatory" style="text-align: left; padding-right: 2px; width: 150px;" headerstyle-horizontalalign="left" size="108" disabled="disabled" onkeypress="return ValidAlphabet(event);" />
                                                                <input type="hidden" id="hidBatch" runat="server" />
                                                            </td>
                                                            <td width="2%" nowrap style="text-align: left">
                                                                <input type="text" id="txtExpiryDate" runat="server" headerstyle-horizontalalign="left" class="two-digits Mandatory" placeholder="Expiry Date" style="text-align: left; padding-right: 2px;"
                                                                    autocomplete="Off" maxlength="10" size="10" disabled="disabled" onkeypress="return NumbersOnly(event);" tabindex="7" />
                                                            </td>
                                                            <td width="2%" nowrap style="text-align: right">
                                                                <input type="text" id="txtQoh" runat="server" headerstyle-horizontalalign="right" class="two-digits" placeholder="QOH" style="text-align: right; padding-right: 2px;"
                                                                    autocomplete="Off" maxlength="10" size="10" disabled="disabled" onkeypress="return NumbersOnly(event);" tabindex="7" />
                                                            </td>
                                                            <td width="2%" nowrap style="text-align: right">
                                                                <input type="text" id="txtQTY" runat="server" headerstyle-horizontalalign="right" class="two-digits Mandatory" placeholder="Quantity" style="text-align: right; padding-right: 2px;"
                                                                    autocomplete="Off" maxlength="10" size="10" onkeypress="return NumbersOnly(event);" tabindex="7" />
                                                            </td>
                                                            <td width="2%" nowrap style="display: none; text-align: right">
                                                                <input type="text" id="txtLoose" runat="server" headerstyle-horizontalalign="right" class="two-digits Mandatory" placeholder="Loose Quantity" style="text-align: right; padding-right: 2px;"
                                                                    autocomplete="Off" maxlength="10" size="10" onkeypress="return NumbersOnly(event);" tabindex="7" />
                                                            </td>
                                                            <td width="2%" nowrap style="text-align: right">
                                                                <input type="text" id="txtRate" runat="server" headerstyle-horizontalalign="right" class="two-digits Mandatory" placeholder="Rate" style="text-align: right; padding-right: 2px;"
                                                                    autocomplete="Off" maxlength="10" size="10" disabled="disabled" onkeypress="return NumbersOnly(event);" tabindex="7" />
                                                            </td>
                                                            <td width="2%" nowrap style="text-align: right">
                                                                <input type="text" id="txtAmount" runat="server" headerstyle-horizontalalign="right" class="two-digits Mandatory" placeholder="Amount" style="text-align: right; padding-right: 2px;"
                                                                    autocomplete="Off" maxlength="10" size="10" disabled="disabled" onkeypress="return NumbersOnly(event);" tabindex="7" />
                                                            </td>
                                                            <td width="10px" align="right" class="chkSelect" nowrap>
                                                                <input type="hidden" id="hidchkstatus" runat="server" />
                                                            </td>
                                                            <td width="10px" align="center" nowrap>
                                                                <asp:ImageButton runat="server" ID="imgAdd" CssClass="NewButton" CommandName="AddRow" ImageUrl="../Img/OK.png" TabIndex="8" ToolTip="Add Item" Style="padding: 0px; width: 18px; height: 18px;" />
                                                            </td>
                                                            <td width="10px" nowrap>
                                                                <input type="hidden" id="hidFootItemSlno" runat="server" />
                                                                <asp:ImageButton runat="server" ID="imgClear" title="Clear" class="NewButton" Style="padding: 0px; cursor: pointer; width: 18px; height: 18px;"
                                                                     ImageUrl="../img/boxclose.png" alt="clear" CommandName="ClearItem" />
                                                            </td>
                                                        </tr>
                                                    </table>
                                                </FooterTemplate>
                                            </asp:Repeater>
                                            <input type="hidden" id="hdnMode" runat="server" />
                                            <input type="hidden" id="hidmccode" runat="server" />
                                        </div>
                                    </td>
                                </tr>
                            </table>

                        </div>
                        <div id="DivSearch" runat="server" class="LGBorder" style="overflow: hidden; color: #000;" visible="false">
                            <div>
                                <table style="margin: 5px; width: 100%; table-layout: fixed;">
                                    <tr>
                                        <td style="width: 6.5%; box-sizing: border-box;">Serial No
                                        </td>
                                        <td style="width: 15%; box-sizing: border-box;">
                                            <input type="text" id="txtSerialNo" class="input_single" autocomplete="off" name="txtSerialNo" runat="server" autofocusvalue="" placeholder="Production No" style="width: 50%;" />
                                        </td>

                                        <td style="width: 10%; box-sizing: border-box;">Date From
                                                  <input type="text" id="txtDateFrom" runat="server" placeholder="dd/MM/yyyy" style="width: 60%;" />
                                            To
                                                    
                                                 <input type="text" id="txtDateTo" runat="server" placeholder="dd/MM/yyyy" style="width: 60%;" />
                                        </td>
                                        <td style="width: 15%; box-sizing: border-box;">Item Name
                                                    <input type="text" id="txtItem" class="input_single" autocomplete="off" name="txtItem" runat="server" value="" placeholder="Item Name" style="width: 60%;" />
                                            <input type="hidden" id="hidItemCode" runat="server" />


                                        </td>
                                        <td style="width: 18%; box-sizing: border-box;">Type
                                                    <asp:DropDownList runat="server" ID="txtStrlizeType" Width="60%" Style="margin-left: 0%;" />
                                        </td>
                                        <td style="width: 6%; box-sizing: border-box;">

                                            <button runat="server" id="BtnSearch" class="NewButton" accesskey="R" title="search" style="margin-top: 0px; margin-left: 24px;">
                                                <u>S</u>earch [Alt+R]</button>

                                        </td>
                                    </tr>

                                </table>

                            </div>
                            <div id="div_SearchItem" runat="server" class=" " style="width: 100%; box-sizing: border-box; float: left; margin-top: 3px; overflow: auto;">

                                <asp:Repeater runat="server" ID="rptSearchProduct">
                                    <HeaderTemplate>
                                        <table id="tblSearchProduct" style="width: 100%;" border="0" cellspacing="0" cellpadding="0">
                                            <thead class="reportTableHead">
                                                <tr>
                                                <th style="width: 3%; text-align: left;">Sl.No</th>
                                                <th style="width: 6.5%; text-align: left;">Production No</th>
                                                <th style="width: 10%; text-align: left;">Date</th>
                                                <th style="width: 10%; text-align: left;">Expiry Date</th>
                                                <th style="width: 15%; text-align: left;">Item</th>
                                                <th style="width: 5%; text-align: right; padding-right: 5%;">Qty</th>
                                                <th style="width: 10%; text-align: left;">Batch</th>
                                                <th style="width: 10%; text-align: left;">Type</th>
                                                <th style="width: 10%; text-align: right;">MRP</th>
                                                <th style="width: 10%; text-align: left; padding-left: 5px;">Status</th>
                                                </tr>
                                            </thead>
                                    </HeaderTemplate>
                                    <ItemTemplate>
                                        <body>
                                            <tr>
                                                <td style="width: 3%; text-align: left;">
                                                    <%# Container.ItemIndex + 1 %>   
                                                </td>
                                                <td style="width: 6.5%; text-align: left;">

                                                    <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("PM_NO"))) %>
                                                </td>
                                                <td style="width: 10%; text-align: left;">


                                                    <%# DataBinder.Eval(Container.DataItem, "PMD_DATE", "{0:dd/MM/yyyy}") %>                             
                                                </td>

                                                <td style="width: 10%; text-align: left;">
                                                    <%# DataBinder.Eval(Container.DataItem, "PMD_EXPDATE", "{0:dd/MM/yyyy}") %> 
                                             
                                                </td>
                                                <td style="width: 15%; text-align: left;">

                                                    <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("ITC_DESC"))) %>
                                                </td>
                                                <td style="width: 5%; text-align: right; padding-right: 5%;">

                                                    <%# Container.DataItem("PMN_QTY") %>
                                                </td>
                                                <td style="width: 10%; text-align: left;">

                                                    <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("PMC_BATCHNO"))) %>
                                                </td>
                                                <td style="width: 10%; text-align: left;">

                                                    <%# Server.HtmlEncode(Convert.ToString(Container.DataItem("STC_DESC"))) %>
                                                </td>
                                                <td style="width: 10%; text-align: right;">

                                                    <asp:Label runat="server" ID="lblMrp" Text='<%# Container.DataItem("PMN_MRP") %>' CssClass="advamnt"></asp:Label>

                                                </td>
                                                <td style="width: 10%; text-align: left; padding-left: 5px;">


                                                    <%# If(IsDBNull(Container.DataItem("PMC_CSSDSTATUS")), "", IIf(Container.DataItem("PMC_CSSDSTATUS") = "N", "Not Sterilizad", IIf(Container.DataItem("PMC_CSSDSTATUS") = "Y", "Sterilization Complete", IIf(Container.DataItem("PMC_CSSDSTATUS") = "S", "Sterilization Start", "")))) %>
                                                </td>

                                            </tr>
                                        </body>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                                </asp:Repeater>
                            </div>
                        </div>
                        <div id="divFooterTools" class="LGBorder LGShadow" style="position: fixed; bottom: -4px; left: 0px; background-color: #f1f1f1; width: 98.3%; padding: 10px; text-align: right;">
                            <asp:Button ID="btSave" runat="server" CssClass="NewButton" AccessKey="S" Text="Save[Alt+S]" Style="width: 100px; height: 30px;" />

                            <asp:Button ID="ViewButton" runat="server" CssClass="NewButton" Text="Search" Style="padding: 5px; height: 30px; width: 100px;" UseSubmitBehavior="False" />

                            <asp:Button runat="server" ID="btnLoadIngredients" Style="width: 100px; display: none;" Text="Load" CssClass="NewButton" />
                        </div>
                    </div>

                    <input type="hidden" id="hdnGracePeriod" runat="server" />
                    <div id="divDisplayHead" style="display: none;">
                        <div id="divDisplay" runat="server" style="display: none;">
                        </div>

                    </div>

                </ContentTemplate>
            </asp:UpdatePanel>
        </div>
        <!--SummaryDiv"-->
    </form>
</body>
</html>
