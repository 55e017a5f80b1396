
    <script type="text/javascript">
        jQuery(function ($) {
            $(".two-digits").keydown(function (event) {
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
        var OutletCode = '                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                      ';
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
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                   