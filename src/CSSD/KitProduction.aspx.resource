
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
        var OutletCode = '';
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
                                                   
                                                                </th>
                                                                <th style="text-align: right; width: 0.7%;" nowrap>Edit
                                                                </th>
                                                                <th style="text-align: center; width: 0.7%;" nowrap>Delete
                                                                </th>
                                                            </tr>
                                                        </thead>                                                                                                                                                                                   
                                                
                                                        <tr>
                                                            <td nowrap style="width: 3%;">                                                                                                                                                                                                                                                                                                                                                       
                                                                
                                                            </td>
                                                            <td width="2%" nowrap style="display: none; text-align: right">        
                                                                
                                                            </td>
                                                        </tr>
                                                    </table>                                                                  
                                                
                            <table style="margin: 5px; width: 100%; table-layout: fixed;">
                                <tr>
                                    <td style="width: 13.5%;">Production No
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">                                                                                                                                                                                                                                                                                                   
                                        
                                    </td>
                                    <td style="width: 13.5%;">Date
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">            
                                        
                                    </td>
                                    <td style="width: 13.5%;">Medicine
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">       
                                        
                             </td>
                             <td style="width: 13.5%;">Qty
                             </td>
                             <td style="width: 0.5%;">:
                             </td>
                             <td style="width: 13.5%;">      
                                 
                                    </td>
                                    <td style="width: 13.5%;">Batch
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">                  
                                        
                              </td>
                              <td style="width: 13.5%;">Expiry Date
                              </td>
                              <td style="width: 0.5%;">:
                              </td>
                              <td style="width: 13.5%;">   
                                  
                               </td>
                               <td style="width: 13.5%;">orignal Mrp
                               </td>
                               <td style="width: 0.5%;">:
                               </td>
                               <td style="width: 13.5%;">  
                                   
                                    </td>
                                    <td style="width: 13.5%;">MRP Type
                                    </td>
                                    <td style="width: 0.5%;">:
                                    </td>
                                    <td style="width: 13.5%;">                                                                                                    
                                        
                          </td>
                          <td style="width: 13.5%;">Production type
                          </td>
                          <td style="width: 0.5%;">:
                          </td>
                          <td style="width: 13.5%;"> 
                              
                                    </td>
                                </tr>
                                <tr>
                                    <td colspan="27">                                                                                                                                                                                     
                                        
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
                                    
                            <div>
                                <table style="margin: 5px; width: 100%; table-layout: fixed;">
                                    <tr>
                                        <td style="width: 6.5%; box-sizing: border-box;">Serial No
                                        </td>
                                        <td style="width: 15%; box-sizing: border-box;">       
                                            
                                            To
                                                                                                                                                                                                                         
                                                 
                                        </td>
                                        <td style="width: 15%; box-sizing: border-box;">Item Name                                                                      
                                                    


                                        </td>
                                        <td style="width: 18%; box-sizing: border-box;">Type                                                                                                                                  
                                                    
        <div class="mainhead">                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                           
        