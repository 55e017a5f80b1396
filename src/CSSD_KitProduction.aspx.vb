Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain


''' <summary>
''' Records the production of a product from ingredient stock batches at the session's outlet. The
''' user picks a product and a batch quantity, loads its ingredient list into rptItemSelection,
''' changes rows through the repeater footer (AddRow, EditRow, DeleteRow, ClearItem), then saves
''' header and ingredients through MedProductionBLL. The grid has no copy on the server: each
''' command rebuilds its rows from the hidden inputs rendered in each item. A second panel, reached
''' through ViewButton, searches earlier production records. Mandatory-field rules are cached in
''' ViewState("Madatory") between requests, and the entry-panel postbacks register client scripts
''' through LoadMandatoryFields and LoadRights.
''' </summary>
Public Class CSSD_KitProduction
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' Refreshed from the hospital record on every request, postbacks included, so the client
    ''' always has the current decimal count.
    ''' </summary>
    Protected WithEvents hfDecimalCount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents SpnOutLte As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtProductNumber As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtMedicine As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Code of the product being produced; it feeds GetProductIngredients and becomes
    ''' ProductMedCode when saving.
    ''' </summary>
    Protected WithEvents hdnMedicine As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtQuantity As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtBatch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtExpiryDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtOriginalMrp As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents ddlMrpType As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtMrp As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents ddlProdType As Global.System.Web.UI.HtmlControls.HtmlSelect
    ''' <summary>
    ''' Ingredient grid. Each item carries its row data in hidden inputs, and the repeater's last
    ''' control is the footer entry row that the item commands read and fill.
    ''' </summary>
    Protected WithEvents rptItemSelection As Global.System.Web.UI.WebControls.Repeater
    ''' <summary>
    ''' Set to "E" by the EditRow command and cleared by AddRow once the edited row is found; while
    ''' it holds "E", AddRow updates an existing row instead of appending one.
    ''' </summary>
    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidmccode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divMedicine As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivLeftSelection As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtSerialNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDateFrom As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDateTo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtItem As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidItemCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Production-type filter of the search panel, bound to the same table as ddlProdType and given
    ''' a "--Select--" placeholder at index 0.
    ''' </summary>
    Protected WithEvents txtStrlizeType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents BtnSearch As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents rptSearchProduct As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents div_SearchItem As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ViewButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnLoadIngredients As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Number of days added to today to get the earliest expiry date btSave_Click accepts; set to 1
    ''' on the first load.
    ''' </summary>
    Protected WithEvents hdnGracePeriod As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divDisplay As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm


    ''' <summary>
    ''' Runs on every request. The hospital decimal count is refreshed each time, while the outlet
    ''' label, product number, date, production types, mandatory-field state and date pickers are
    ''' set up only on the first GET. The two Try blocks are independent, so a failure while reading
    ''' the outlet does not stop the product number from loading.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim objHo As New Cylaza.Mediware.CAS.Core.HospitalDto
        Dim objHos As New Cylaza.Mediware.CAS.Domain.HospitalBLL
        Dim Cria As New Cylaza.Mediware.CAS.Core.Criteria
        ' Takes the first hospital record returned for a freshly created Criteria; this sits
        ' outside any Try, so an empty result raises an exception that stops the page.
        objHo = objHos.Retrieve(Cria)(0)
        hfDecimalCount.Value = objHo.HospitalDecimal
        If Not IsPostBack Then
            Dim objGen As New GenFunction
            objGen.CheckSession()
            hdnGracePeriod.Value = 1
            Try
                Dim objIp As New DialysisBLL
                Dim dtOutlet As New DataTable
                dtOutlet = objIp.GetOutlets("", "C")
                Dim OutLet As String = ""
                ' A missing OutletCode makes ToString fail on Nothing, and a code with no matching
                ' OU_CODE row makes the (0) index fail. Both land in the Catch, which only logs,
                ' so the outlet label stays empty and btSave.Enabled is not changed here.
                If Session("OutletCode").ToString.Length > 0 Then
                    OutLet = dtOutlet.[Select]("OU_CODE='" & Session("OutletCode") & "'")(0)("OUC_DESC")
                End If
                SpnOutLte.InnerText = OutLet
                ' The server-side button starts disabled; Save's Finally block turns it back on,
                ' and the client scripts from LoadRights also toggle the rendered disabled
                ' attribute.
                btSave.Enabled = False
            Catch ex As Exception
                objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
            Try

                Dim objProdBll As New Cylaza.Mediware.CAS.Domain.MedProductionBLL
                ' Shown as a preview of the next production number; Save fetches it again after
                ' each successful save.
                txtProductNumber.Value = objProdBll.GetProductNo()
                ' Today's date as dd/MM/yyyy, the same format every date parse on this page
                ' expects.
                txtDate.Value = objGen.GetDateString(Date.Today, "dd/MM/yyyy")


            Catch ex As Exception
                objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                RunScript("ShowError('Warning','Failed to Load Page.');")
            End Try
            ' These three run after both Try blocks, so they still execute when either block has
            ' logged an error.
            loadProductionTypes()
            LoadMandatoryFields()
            objGen.RunScript(Me, "FromDatePicker();ToDatePicker();", True)
        End If
    End Sub

    ''' <summary>
    ''' Reads the production types once and fills two lists from the same table: ddlProdType for the
    ''' entry panel, with no placeholder, and txtStrlizeType for the search panel. When the table
    ''' has no rows neither list is touched, so both keep whatever items the markup declares.
    ''' </summary>
    Private Sub loadProductionTypes()

        Dim obj = New CssdBLL
        Dim dt = New Data.DataTable
        dt = obj.GetSteralitionProductionTypes

        If dt.Rows.Count > 0 Then
            With ddlProdType
                ' Cleared first so the items come only from the table; each item shows STC_DESC
                ' and carries ST_CODE as its value.
                .Items.Clear()
                For Each drow As DataRow In dt.Rows
                    .Items.Add(New ListItem(CStr(drow("STC_DESC")), CStr(drow("ST_CODE"))))
                Next
            End With

            txtStrlizeType.DataSource = dt
            txtStrlizeType.DataTextField = "STC_DESC"
            txtStrlizeType.DataValueField = "ST_CODE"

            txtStrlizeType.DataBind()
            ' The placeholder is added as a plain string, so its value equals its text,
            ' "--Select--"; SearchProduct relies on that to ignore it.
            txtStrlizeType.Items.Insert(0, "--Select--")
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the session outlet code is non-blank after trimming; otherwise it
    ''' registers a warning and returns False, leaving each caller to stop. A missing OutletCode
    ''' entry raises an exception from ToString rather than returning False.
    ''' </summary>
    Private Function CheckOutlet() As Boolean
        If Session("OutletCode").ToString.Trim.Length > 0 Then
            Return True
        Else
            RunScript("ShowError('Warning','Please Select An Outlet');")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks MedProductionBLL for the ingredients of the product in hdnMedicine for the session
    ''' outlet and the batch quantity, and binds them to the grid. Val turns a blank or non-numeric
    ''' quantity into 0 instead of failing. The grid is hidden first, so a failed outlet check or an
    ''' exception leaves it hidden; it is shown again only after a bind.
    ''' </summary>
    Protected Sub btnLoadIngredients_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadIngredients.Click

        Dim objProdBll As New MedProductionBLL
        Dim dtIngredient As New DataTable
        Dim objGen As New GenFunction
        Dim ErrMsg As String = ""

        Try
            rptItemSelection.Visible = False

            If Not CheckOutlet() Then
                Return
            End If
            ' ErrMsg goes in empty and is checked after the call; any text it holds then is shown
            ' as an info message, and the returned rows are still bound.
            dtIngredient = objProdBll.GetProductIngredients(hdnMedicine.Value, Session("OutletCode"), Val(txtQuantity.Value), ErrMsg)
            If Not ErrMsg = "" Then
                RunScript("ShowError('Info','" & ErrMsg & "');")
            End If
            ' divMedicine is switched on here only for a non-empty result; an empty or Nothing
            ' result leaves it as it was.
            If Not IsNothing(dtIngredient) Then
                If dtIngredient.Rows.Count > 0 Then
                    divMedicine.Visible = True
                End If
            End If
            rptItemSelection.DataSource = dtIngredient
            rptItemSelection.DataBind()
            rptItemSelection.Visible = True

            ' Registers the mandatory-field styling and rights scripts again for the refreshed
            ' panel.
            LoadMandatoryFields()
            LoadRights()
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Warning','Failed to Fill Product Ingredients.');")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure: the grid must have rows;
    ''' quantity, batch and expiry must be filled; the expiry must parse as dd/MM/yyyy; the batch
    ''' must not be reported as duplicate; the expiry must not fall before today plus the grace
    ''' period; and, when MRP is mandatory, it must be filled and not below the original MRP. Only
    ''' then is Save called, which repeats several of these checks. Each exit path registers the
    ''' mandatory-field and rights scripts again.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Dim ExpiryDate As DateTime
        Dim objGen As New GenFunction
        If rptItemSelection.Items.Count > 0 Then

            Dim blncheck As Integer
            ' The duplicate query runs before any field is validated, so it is made even when the
            ' batch box is blank; its result is used only once the expiry has parsed. Any value
            ' above zero counts as a duplicate.
            blncheck = (New CssdBLL).ConfirmBatchDuplication(Trim(txtBatch.Value))
            If txtQuantity.Value = "" Then
                RunScript("ShowError('Warning','Quantity cannot be blank');")
                txtQuantity.Focus()
                LoadMandatoryFields()
                LoadRights()
                Exit Sub
            Else

                If txtBatch.Value = "" Then
                    RunScript("ShowError('Warning','Batch Number cannot be blank');")
                    txtBatch.Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                Else

                    If txtExpiryDate.Value = "" Then
                        RunScript("ShowError('Warning','Expiry Date cannot be blank');")
                        txtExpiryDate.Focus()
                        LoadMandatoryFields()
                        LoadRights()
                        Exit Sub
                    Else
                        ' Example: with hdnGracePeriod at 1 the limit is tomorrow, so an expiry of
                        ' today is rejected and an expiry of tomorrow is accepted. Val makes a
                        ' blank grace period 0, and today itself would then pass.
                        Dim GracePeriod = Now.Date.AddDays(Val(Trim(hdnGracePeriod.Value)))
                        If Not objGen.ConvertToDate(Trim(txtExpiryDate.Value), ExpiryDate, "dd/MM/yyyy") Then
                            objGen.RunScript(Me, "ShowError('Warning','Invalid expiry date')", False)
                            LoadMandatoryFields()
                            LoadRights()
                            Exit Sub
                        End If
                        If blncheck <= 0 Then
                            If ExpiryDate < GracePeriod Then
                                objGen.RunScript(Me, "ShowError('Warning','Invalid expiry date')", False)
                                LoadMandatoryFields()
                                LoadRights()
                                Exit Sub
                            End If

                            ' ViewState("Madatory") is filled by LoadMandatoryFields on an earlier
                            ' request; when it is Nothing the MRP rules are skipped entirely.
                            If Not IsNothing(ViewState("Madatory")) Then
                                Dim mandatoryFields As DataTable = ViewState("Madatory")

                                If mandatoryFields.[Select]("[MDC_SCREEN]='PRODUCTION OF KITS' AND [MDC_FIELD]='PMN_MRP'").Count > 0 Then
                                    If txtMrp.Value = "" Then
                                        RunScript("ShowError('Warning','MRP cannot be blank');")
                                        LoadMandatoryFields()
                                        txtMrp.Focus()
                                        LoadRights()
                                        Exit Sub
                                    Else
                                        ' Both sides go through Val, so the comparison is numeric:
                                        ' an MRP of 9.5 against an original of 10 is rejected, and
                                        ' a blank original MRP counts as 0 and never blocks.
                                        If Val(txtMrp.Value) < Val(txtOriginalMrp.Value) Then

                                            objGen.RunScript(Me, "ShowError('Warning','MRP cannot be less than Orginal MRP')", False)
                                            LoadMandatoryFields()
                                            LoadRights()
                                            Exit Sub

                                        End If

                                    End If
                                End If
                            End If
                            ' Save returns a Boolean that this caller does not read; Save shows
                            ' its own success and failure messages.
                            Save()
                        Else

                            ' Reached when ConfirmBatchDuplication returned a positive value for
                            ' the trimmed batch.
                            objGen.RunScript(Me, "ShowError('Warning','Batch duplication')", False)
                            LoadMandatoryFields()
                            LoadRights()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else
            objGen.RunScript(Me, "ShowError('Info','Please Add Items')", False)
            txtMedicine.Focus()
            LoadMandatoryFields()
            LoadRights()

        End If
        ' These run after Save and after the no-items branch; the other branches have already
        ' registered them and exited.
        LoadMandatoryFields()
        LoadRights()
    End Sub

    ''' <summary>
    ''' Page method for the client's autocomplete lists. It returns an HTML list of links whose
    ''' javascript: hrefs call a client function with the chosen row's fields. paramData("Type")
    ''' selects the lookup, paramData("sFilter") is the typed text, and GetMedicine also reads
    ''' oucode and mc_code. An unrecognised Type returns an empty string, and any exception, a
    ''' missing dictionary key included, is logged and returned as "0".
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String
        Dim objCSSD As New CssdBLL
        Dim dt As New DataTable
        Dim strConsumable As String = ""

        Dim retStr As New System.Text.StringBuilder
        Try
            Dim strType As String
            strType = paramData("Type")
            ' Medicine and txtItem run the same product query and build the same markup; they
            ' differ only in the client function the link calls, InsertMedProduct or
            ' InsertMedItem.
            If strType = "Medicine" Then
                dt = objCSSD.GetCSSDProducts(paramData("sFilter"))
                If dt.Rows.Count > 0 Then
                    retStr.AppendLine("<Ul>")
                End If
                For Each dr As DataRow In dt.Rows
                    ' Each argument passes through JsArg because it sits inside a quoted
                    ' JavaScript string inside an HTML attribute; the visible label goes through
                    ' HighlightMatch, which HTML-encodes it and marks each occurrence of the
                    ' filter.
                    retStr.AppendLine("<li><a href=""javascript:InsertMedProduct('" & JsArg(dr("ITC_DESC")) & "','" & JsArg(dr("IT_CODE")) & "','" & JsArg(dr("ITN_ORIGINALMRP")) & "','" & JsArg(dr("ITN_MRP")) & "','" & JsArg(dr("ITC_MRPTYPE")) & "');"">" & HighlightMatch(dr("ITC_DESC").ToString(), System.Text.RegularExpressions.Regex.Escape(paramData("sFilter")), paramData("sFilter")) & "</a></li>")
                Next
                If dt.Rows.Count > 0 Then
                    retStr.AppendLine("</Ul>")
                Else
                    ' An empty result still returns a list with one red notice, so the client gets
                    ' a visible "No Data Found" entry instead of nothing.
                    retStr.AppendLine("<Ul>")
                    retStr.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                    retStr.AppendLine("</Ul>")
                End If

            ElseIf strType = "txtItem" Then
                dt = objCSSD.GetCSSDProducts(paramData("sFilter"))
                If dt.Rows.Count > 0 Then
                    retStr.AppendLine("<Ul>")
                End If
                For Each dr As DataRow In dt.Rows
                    retStr.AppendLine("<li><a href=""javascript:InsertMedItem('" & JsArg(dr("ITC_DESC")) & "','" & JsArg(dr("IT_CODE")) & "','" & JsArg(dr("ITN_ORIGINALMRP")) & "','" & JsArg(dr("ITN_MRP")) & "','" & JsArg(dr("ITC_MRPTYPE")) & "');"">" & HighlightMatch(dr("ITC_DESC").ToString(), System.Text.RegularExpressions.Regex.Escape(paramData("sFilter")), paramData("sFilter")) & "</a></li>")
                Next
                If dt.Rows.Count > 0 Then
                    retStr.AppendLine("</Ul>")
                Else
                    retStr.AppendLine("<Ul>")
                    retStr.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                    retStr.AppendLine("</Ul>")
                End If

            ElseIf strType = "Category" Then
                Dim ObjInd As New IndentBLL
                dt = ObjInd.StockConsumGetMedCat(paramData("sFilter"))
                ' When some category description equals the trimmed, upper-cased filter exactly,
                ' the list is narrowed to those rows; otherwise all rows from the query stay.
                ' Single quotes are doubled so the DataTable filter expression stays valid.
                ' Example: typing " gauze" keeps only a GAUZE row when one exists.
                If dt.[Select]("MCC_DESC='" & UCase(Trim(paramData("sFilter"))).Replace("'", "''") & "'").Count > 0 Then
                    dt = dt.[Select]("MCC_DESC='" & UCase(Trim(paramData("sFilter"))).Replace("'", "''") & "'").CopyToDataTable
                End If

                ' Unlike the other lookups, an empty category result produces no notice, so the
                ' method returns an empty string.
                If dt.Rows.Count > 0 Then
                    retStr.AppendLine("<Ul>")
                End If
                For Each dr As DataRow In dt.Rows
                    retStr.AppendLine("<li><a href=""javascript:InsertMedCat('" & JsArg(dr("MCC_DESC")) & "','" & JsArg(dr("MC_CODE")) & "');"">" & HighlightMatch(dr("MCC_DESC").ToString(), System.Text.RegularExpressions.Regex.Escape(paramData("sFilter")), paramData("sFilter")) & "</a></li>")

                Next
                If dt.Rows.Count > 0 Then
                    retStr.AppendLine("</Ul>")
                End If

            ElseIf strType = "GetMedicine" Then

                Dim desc As String = ""
                strConsumable = ""

                ' desc goes in empty and is read after the call; when it comes back as "AL", the
                ' highlighted label is taken from Itc_Alias instead of MedDesc, while the link
                ' arguments stay the same.
                dt = objCSSD.StockConsumGetMedList(paramData("sFilter"), paramData("oucode"), paramData("mc_code"), desc)


                If dt.Rows.Count > 0 Then

                    If dt.Rows.Count > 0 Then
                        retStr.AppendLine("<Ul>")
                    End If
                    For Each dr As DataRow In dt.Rows
                        ' A CONSUMABLE value of "Y" adds a "C" marker both to the visible row and
                        ' as the last FillMedList argument; any other value sends an empty string.
                        If dr("CONSUMABLE").ToString = "Y" Then
                            strConsumable = "C"
                        Else
                            strConsumable = ""
                        End If
                        If desc = "AL" Then
                            retStr.AppendLine("<li><a href=""javascript:FillMedList('" & JsArg(dr("MedDesc")) & "','" & JsArg(dr("MedCode")) & "', '" & JsArg(dr("MC_CODE")) & "','" & JsArg(dr("MCC_DESC")) & "' ,'" & JsArg(dr("Itc_Alias")) & "','" & strConsumable & "' );"">" & HighlightMatch(dr("Itc_Alias").ToString(), System.Text.RegularExpressions.Regex.Escape(paramData("sFilter")), paramData("sFilter")) & "<i style=""padding-left:10px; margin-top: -11px; float:right""> " & strConsumable & "</i><div class=""Clear""></div></a></li>")
                        Else
                            retStr.AppendLine("<li><a href=""javascript:FillMedList('" & JsArg(dr("MedDesc")) & "','" & JsArg(dr("MedCode")) & "', '" & JsArg(dr("MC_CODE")) & "','" & JsArg(dr("MCC_DESC")) & "' ,'" & JsArg(dr("Itc_Alias")) & "','" & strConsumable & "' );"">" & HighlightMatch(dr("MedDesc").ToString(), System.Text.RegularExpressions.Regex.Escape(paramData("sFilter")), paramData("sFilter")) & "<i style=""padding-left:10px; margin-top: -11px; float:right""> " & strConsumable & "</i><div class=""Clear""></div></a></li>")


                        End If

                    Next

                    If dt.Rows.Count > 0 Then
                        retStr.AppendLine("</Ul>")
                    End If

                Else

                    ' No rows produces a single "No Items Found" entry.
                    retStr.AppendLine("<Ul>")
                    retStr.AppendLine("<li><a><span style='color:red'>No Items Found </span></a><li>")
                    retStr.AppendLine("</Ul>")

                End If


            End If


            Return retStr.ToString()

        Catch ex As Exception
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' "0" is the failure signal to the client, distinct from the empty string an unknown
            ' Type produces.
            Return "0"

        End Try

    End Function

    Private Shared Function JsArg(value As Object) As String
        Return HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(value)).Replace("%", "\u0025"))
    End Function

    ''' <summary>
    ''' Rebuilds text with each case-insensitive match of pattern wrapped in a red span; the
    ''' unmatched pieces are HTML-encoded, and each match is replaced by the encoded filter as typed
    ''' rather than the original characters. Example: "Cotton Roll" with filter "roll" gives "Cotton
    ''' " followed by a red "roll". Callers pass Regex.Escape of the filter, so characters such as
    ''' "." or "(" match literally. An empty filter matches at every position and inserts an empty
    ''' span before, between and after the characters.
    ''' </summary>
    Private Shared Function HighlightMatch(text As String, pattern As String, filter As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim last As Integer = 0
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(text, pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            sb.Append(HttpUtility.HtmlEncode(text.Substring(last, m.Index - last)))
            sb.Append("<span style='color:red'>" & HttpUtility.HtmlEncode(filter) & "</span>")
            ' last moves past the match, so the next Substring starts right after it, and the tail
            ' appended after the loop is whatever follows the final match.
            last = m.Index + m.Length
        Next
        sb.Append(HttpUtility.HtmlEncode(text.Substring(last)))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Page method returning an HTML table of the stock batches of itemCode at the session outlet,
    ''' one clickable row per batch. Each row shows serial number, batch, expiry and quantity on
    ''' hand, and carries the full batch record in hidden inputs that getItemDetails receives
    ''' through the clicked row. With no rows it returns a "not found" notice; on any exception,
    ''' such as a missing column, it logs and returns Nothing.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function BindBatch(itemCode As String) As String
        Dim objGen As New GenFunction
        Dim objItemBll = New CssdBLL
        Dim sb As String
        Dim dtItemDetails As New DataTable
        Try
            objGen.CheckSession()
            dtItemDetails = objItemBll.GetBatchList(itemCode, System.Web.HttpContext.Current.Session("OutletCode"), "")
            If Not IsNothing(dtItemDetails) AndAlso dtItemDetails.Rows.Count > 0 Then
                ' Visible cell text goes through HtmlEncode and hidden values through
                ' HtmlAttributeEncode, which also encodes the single quotes that delimit these
                ' attributes.
                sb = "    <table width='100%'  border='0' cellspacing='0' cellpadding='4' class='CommonTable' id='tblIpList' >"
                sb &= "    <thead>"
                sb &= "      <tr>"
                sb &= "        <th>Sl#</th>"
                sb &= "        <th>Batch</th>"
                sb &= "        <th>Expiry Date</th>"
                sb &= "        <th align='right'>QOH</th>"
                sb &= "        <th></th>"
                sb &= "      </tr>"
                sb &= "     </thead>"
                sb &= "     <tbody >"
                For i As Integer = 0 To dtItemDetails.Rows.Count - 1
                    ' The same ids repeat in every row; the row element passed to getItemDetails
                    ' is what separates one batch's values from another's.
                    sb &= "<tr title='Click on  the row to select Batch' onclick='getItemDetails(this);' >"
                    sb &= "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dtItemDetails.Rows(i).Item("lblSlNo")))
                    sb &= "</td>"
                    sb &= "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dtItemDetails.Rows(i).Item("batch"))) & " </td>"
                    sb &= "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itd_Expdate"))) & " </td>"
                    sb &= "<td align='right' style='padding-right: 17px;'>" & HttpUtility.HtmlEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itn_Qty"))) & " </td>"
                    sb &= "<td>"
                    sb &= "<input type='hidden' id='hdnslno' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("lblSlNo"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_mcCode' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("mc_code"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_mcc_desc' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("mcc_desc"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_it_code' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("it_code"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_itc_Desc' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("itc_desc"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_batch' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("batch"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_expdate' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itd_Expdate"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_qoh' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itn_Qty"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_itcDoctypeval' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("itc_doctype"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_itcdocnoval' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("itc_docno"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_itcSlno' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("itc_slno"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_txper' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("TXN_SALPER"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_purtype' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itc_Purtype"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_prate' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itn_Prate"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_mrp' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itn_Mrp"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_strip' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itn_Strip"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_pack' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itn_Pack"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_taxcode' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Tx_Code"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_mrptype' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Itc_Mrptype"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_docdate' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("itd_docdt"))) & "'/>"
                    sb &= "<input type='hidden' id='hdn_sucode' value='" & HttpUtility.HtmlAttributeEncode(Convert.ToString(dtItemDetails.Rows(i).Item("Su_Code"))) & "'/>"
                    sb &= "</td>"
                    sb &= "</tr>"
                Next
                sb &= "</table>"
            Else
                sb = "<div style='margin-top:10px' class='cssNoContent'>Item Details Not Found.</div>"
            End If
            Return sb
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Repeats the header checks, then builds a MedProductionDto from the header fields and one
    ''' MedIngredientsDto per grid row, read back from each row's hidden inputs, and hands them to
    ''' MedProductionBLL.Save with the chosen production type. The product rate is the total of the
    ''' row amounts divided by the batch quantity. On success it refreshes the product number and
    ''' clears the form; any exception, an unparseable ingredient date included, is logged and
    ''' reported as a failed save. The outer Finally re-enables the save button on every path.
    ''' </summary>
    Private Function Save() As Boolean
        Dim objGen As New GenFunction
        Dim objProduct As New MedProductionDto
        Dim objIngredients As New List(Of MedIngredientsDto)
        Dim objProdBll As New MedProductionBLL
        Dim ExpiryDate As DateTime
        Dim ProductAmount As Double

        objGen.CheckSession()
        Try
            Try
                If hdnMedicine.Value = "" Then

                    RunScript("ShowError('Warning','Medicine cannot be blank');")
                    txtMedicine.Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Return False
                Else
                    If txtQuantity.Value = "" Then

                        RunScript("ShowError('Warning','Quantity cannot be blank');")
                        txtQuantity.Focus()
                        LoadMandatoryFields()
                        LoadRights()
                        Return False
                    Else
                        If txtBatch.Value = "" Then
                            RunScript("ShowError('Warning','Batch Number cannot be blank');")
                            txtBatch.Focus()
                            LoadMandatoryFields()
                            LoadRights()
                            Return False
                        Else
                            If txtExpiryDate.Value = "" Then

                                RunScript("ShowError('Warning','Expiry Date cannot be blank');")
                                txtExpiryDate.Focus()
                                LoadMandatoryFields()
                                LoadRights()
                                Return False
                            Else
                                If Not objGen.ConvertToDate(txtExpiryDate.Value, ExpiryDate, "dd/MM/yyyy") Then

                                    RunScript("ShowError('Warning','Invalid Expiry Date');")
                                    txtExpiryDate.Focus()
                                    LoadMandatoryFields()
                                    LoadRights()
                                    Return False
                                Else
                                    If txtMrp.Value = "" Then
                                        ' Only a blank mandatory MRP is refused here; the
                                        ' comparison with the original MRP is made only in
                                        ' btSave_Click.
                                        If Not IsNothing(ViewState("Madatory")) Then
                                            Dim mandatoryFields As DataTable = ViewState("Madatory")

                                            If mandatoryFields.[Select]("[MDC_SCREEN]='PRODUCTION OF KITS' AND [MDC_FIELD]='PMN_MRP'").Count > 0 Then
                                                RunScript("ShowError('Warning','MRP cannot be blank');")
                                                LoadMandatoryFields()
                                                LoadRights()
                                                txtMrp.Focus()

                                                Return False
                                            End If
                                        End If
                                    End If
                                    If CheckOutlet() = False Then
                                        Return False
                                    End If

                                    ' The batch is trimmed and stripped of apostrophes before it
                                    ' is stored.
                                    objProduct.BatchNo = Trim(txtBatch.Value.Trim.Replace("'", ""))
                                    ' The header expiry is copied now because the loop below
                                    ' reuses ExpiryDate for each ingredient's expiry; moving this
                                    ' after the loop would store the last ingredient's date.
                                    objProduct.ExpiryDate = ExpiryDate
                                    If txtMrp.Value.Trim.Length > 0 Then
                                        objProduct.Mrp = txtMrp.Value.Trim
                                    Else
                                        ' A blank MRP is saved as 0.
                                        objProduct.Mrp = 0
                                    End If
                                    objProduct.MrpType = ddlMrpType.Value
                                    objProduct.OutletCode = Session("OutletCode")
                                    objProduct.ProductMedCode = hdnMedicine.Value
                                    ' Val keeps only the leading number, so "10x" becomes 10 and
                                    ' non-numeric text becomes 0.
                                    objProduct.Quantity = Val(txtQuantity.Value)
                                    objProduct.UserCode = Session("UserCode")
                                    objProduct.MedProMH_Code = Session("HoCode")
                                    Dim IngredientDate As New DateTime

                                    ' Each row must carry dd/MM/yyyy dates in hdnDocDate and
                                    ' hidExpiryDate; the first row that does not aborts the whole
                                    ' save through the Catch, before anything reaches the BLL.
                                    For index As Integer = 0 To rptItemSelection.Items.Count - 1
                                        If Not objGen.ConvertToDate(CType(rptItemSelection.Items(index).FindControl("hdnDocDate"), HtmlInputHidden).Value, IngredientDate, "dd/MM/yyyy") Then
                                            Throw New Exception("Invalid Doc-Date")
                                        End If
                                        If Not objGen.ConvertToDate(CType(rptItemSelection.Items(index).FindControl("hidExpiryDate"), HtmlInputHidden).Value, ExpiryDate, "dd/MM/yyyy") Then
                                            Throw New Exception("Invalid expiry date")
                                        End If
                                        Dim objIng As New MedIngredientsDto
                                        objIng.BatchNo = CType(rptItemSelection.Items(index).FindControl("hidBatch"), HtmlInputHidden).Value
                                        objIng.DocDate = IngredientDate
                                        objIng.DocNo = CType(rptItemSelection.Items(index).FindControl("hdnDocNo"), HtmlInputHidden).Value
                                        objIng.DocType = CType(rptItemSelection.Items(index).FindControl("hdnDocType"), HtmlInputHidden).Value
                                        objIng.ExpiryDate = ExpiryDate
                                        objIng.IngredientMedCode = CType(rptItemSelection.Items(index).FindControl("hdnMedicinecode"), HtmlInputHidden).Value
                                        objIng.ItscSlno = CType(rptItemSelection.Items(index).FindControl("hdnItcSlno"), HtmlInputHidden).Value
                                        objIng.Mrp = CType(rptItemSelection.Items(index).FindControl("hdnMrp"), HtmlInputHidden).Value
                                        objIng.MrpType = CType(rptItemSelection.Items(index).FindControl("hdnMrpType"), HtmlInputHidden).Value
                                        objIng.Pack = CType(rptItemSelection.Items(index).FindControl("hdnPack"), HtmlInputHidden).Value
                                        objIng.PurchaseType = CType(rptItemSelection.Items(index).FindControl("hdnPurchaseType"), HtmlInputHidden).Value
                                        objIng.Quantity = CType(rptItemSelection.Items(index).FindControl("hidQty"), HtmlInputHidden).Value
                                        objIng.Rate = CType(rptItemSelection.Items(index).FindControl("lblRate"), Label).Text
                                        objIng.Strip = CType(rptItemSelection.Items(index).FindControl("hdnStrip"), HtmlInputHidden).Value
                                        objIng.SupplierCode = CType(rptItemSelection.Items(index).FindControl("hdnSupplierCode"), HtmlInputHidden).Value
                                        objIng.TaxCode = CType(rptItemSelection.Items(index).FindControl("hdnTaxCode"), HtmlInputHidden).Value
                                        objIng.MedInc_MH_Code = Session("HoCode")
                                        ' The flag inputs are compared with numbers, so they must
                                        ' hold numeric text: "1" sets IsEdited and IsRemoved, and
                                        ' any non-zero value sets IsSaved.
                                        objIng.IsEdited = CType(rptItemSelection.Items(index).FindControl("hidEdited"), HtmlInputHidden).Value = 1
                                        objIng.IsRemoved = CType(rptItemSelection.Items(index).FindControl("hidRemoved"), HtmlInputHidden).Value = 1
                                        objIng.IsSaved = CType(rptItemSelection.Items(index).FindControl("hidSaved"), HtmlInputHidden).Value <> 0
                                        objIngredients.Add(objIng)
                                        ' lblAmount text is added as a number; example: row
                                        ' amounts 120 and 80 give a total of 200.
                                        ProductAmount = ProductAmount + CType(rptItemSelection.Items(index).FindControl("lblAmount"), Label).Text
                                    Next

                                    ' Example: a total of 200 for a batch quantity of 4 gives a
                                    ' product rate of 50.
                                    objProduct.ProductRate = ProductAmount / Val(txtQuantity.Value)

                                    objProduct.IngredientsList = objIngredients
                                    ' With no selected item the production type is sent as an
                                    ' empty string.
                                    If ddlProdType.SelectedIndex > -1 Then
                                        objProdBll.Save(objProduct, ddlProdType.Value)
                                    Else
                                        objProdBll.Save(objProduct, "")
                                    End If

                                    objGen.RunScript(Me, "ShowError('Info','Data saved successfully')", False)
                                    ' Re-enables the client-side button; btSave_Click then runs
                                    ' LoadRights, whose scripts may disable it again.
                                    objGen.RunScript(Me, "$('#btSave').removeAttr('disabled');", True)
                                    txtProductNumber.Value = objProdBll.GetProductNo()

                                    ' Clear runs after the new product number is fetched and
                                    ' leaves that number in place.
                                    Clear()
                                    Return True
                                End If
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                RunScript("ShowError('Warning','Failed to Save Data.');")
                Return False
            End Try

        Finally
            ' Runs on every exit, the validation returns included, so the server-side button is
            ' enabled again after any save attempt.
            btSave.Enabled = True
        End Try

    End Function
    ''' <summary>
    ''' Resets the header inputs and empties the ingredient grid after a save, setting the date back
    ''' to today. hdnMedicine, ddlMrpType, ddlProdType and txtProductNumber keep their values.
    ''' </summary>
    Private Sub Clear()
        divMedicine.Visible = False
        txtBatch.Value = ""
        txtDate.Value = (New GenFunction).GetDateString(Date.Today, "dd/MM/yyyy")
        txtExpiryDate.Value = ""
        txtMedicine.Value = ""
        txtMrp.Value = ""
        txtOriginalMrp.Value = ""
        txtQuantity.Value = ""
        ' Binding Nothing leaves the repeater with no items, so a following save is refused for an
        ' empty grid.
        rptItemSelection.DataSource = Nothing
        rptItemSelection.DataBind()
    End Sub

    ''' <summary>
    ''' Registers a script block through ScriptManager, which also works during UpdatePanel partial
    ''' postbacks. The key joins the current second with a random number so that several scripts
    ''' registered in one request get distinct keys; a repeated type and key would be skipped by the
    ''' registration. With addScriptTag the script is wrapped in a jQuery ready handler.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' Rnd with a positive argument returns the next number of the random sequence, between 0
        ' and 1.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)

    End Sub

    ''' <summary>
    ''' Loads the mandatory-field rules and stores them in ViewState("Madatory"), where btSave_Click
    ''' and Save read them on the next postback; an empty rule set stores Nothing, which turns those
    ''' checks off. It then marks txtMrp as mandatory or not, both on the server attribute and
    ''' through client scripts, and repeats the rights check that shows or hides the row check boxes
    ''' and disables or enables the save button. Errors are logged and shown as a warning without
    ''' rethrowing.
    ''' </summary>
    Private Sub LoadMandatoryFields()
        Dim objGen As New GenFunction
        Try

            Dim tbs As DataTable = (New SettingsBLL).GetMandatoryFieldsForModule("CD")

            If tbs.Rows.Count > 0 Then
                ViewState("Madatory") = tbs

                ' MRP is mandatory only when a rule names screen 'PRODUCTION OF KITS' and field
                ' 'PMN_MRP'; these strings must match the settings data exactly, and btSave_Click
                ' and Save use the same filter.
                If tbs.[Select]("[MDC_SCREEN]='PRODUCTION OF KITS' AND [MDC_FIELD]='PMN_MRP'").Count > 0 Then
                    objGen.RunScript(Me, "$('#txtMrp').addClass('Mandatory');", True)
                    objGen.RunScript(Me, "$('#txtMrp').addClass('advamnt');", True)
                    ' Attributes.Add with "class" replaces the server-side class with "Mandatory"
                    ' alone; the advamnt class is added by the client scripts after render.
                    txtMrp.Attributes.Add("class", "Mandatory")
                Else
                    txtMrp.Attributes.Remove("Mandatory")
                    objGen.RunScript(Me, "$('#txtMrp').removeClass('Mandatory');", True)
                    objGen.RunScript(Me, "$('#txtMrp').addClass('advamnt');", True)

                End If

            Else
                ViewState("Madatory") = Nothing
                objGen.RunScript(Me, "$('#txtMrp').removeClass('Mandatory');", True)
                objGen.RunScript(Me, "$('#txtMrp').addClass('advamnt');", True)

            End If

            Dim dt As New DataTable
            Dim objMenu As New MenuBLL
            dt = objMenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "CD", "S", "")

            If dt.Rows.Count > 0 Then
                ' When the user's menu data contains ENABLEITEMCHECKLISTINKP, the row check boxes
                ' are shown and save is disabled; otherwise the boxes are hidden and save is
                ' enabled. With no menu rows at all, neither script is registered.
                If dt.Select("CMENU_UNIQUEID='ENABLEITEMCHECKLISTINKP'").Count > 0 Then
                    objGen.RunScript(Me, "$('.chkSelect').css('display','');", True)
                    objGen.RunScript(Me, "$('#btSave').attr('disabled', 'disabled');", True)
                Else
                    objGen.RunScript(Me, "$('.chkSelect').css('display','none');", True)
                    objGen.RunScript(Me, "$('#btSave').removeAttr('disabled');", True)
                End If
            End If

        Catch ex As Exception
            objGen.RunScript(Me, "ShowError('Warning','Failed to load mandatory fields !');", True)
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rights rule as the end of LoadMandatoryFields, and in the enabled case also
    ''' calls changeBTNStatus on the client. Every caller here runs it after LoadMandatoryFields, so
    ''' its scripts are registered last.
    ''' </summary>
    Private Sub LoadRights()
        Dim objGen As New GenFunction
        Try


            Dim dt As New DataTable
            Dim objMenu As New MenuBLL
            dt = objMenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "CD", "S", "")

            If dt.Rows.Count > 0 Then
                If dt.Select("CMENU_UNIQUEID='ENABLEITEMCHECKLISTINKP'").Count > 0 Then
                    objGen.RunScript(Me, "$('.chkSelect').css('display','');", True)
                    objGen.RunScript(Me, "$('#btSave').attr('disabled', 'disabled');", True)
                    objGen.RunScript(Me, "changeBTNStatus()", True)
                Else
                    objGen.RunScript(Me, "$('.chkSelect').css('display','none');", True)
                    objGen.RunScript(Me, "$('#btSave').removeAttr('disabled');", True)
                End If

            End If

        Catch ex As Exception
            ' The warning text is the same as in LoadMandatoryFields, so a failure here is
            ' reported as a mandatory-fields failure.
            objGen.RunScript(Me, "ShowError('Warning','Failed to load mandatory fields !');", True)
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Handles the grid commands. Because the grid keeps no data on the server, AddRow and
    ''' DeleteRow rebuild a DataTable from each item's hidden inputs, change it and rebind; EditRow
    ''' copies one row into the footer inputs, and ClearItem blanks the footer. Slno is renumbered
    ''' 1..n on each rebuild, while ItemSlno stays the row key that EditRow, DeleteRow and the
    ''' footer's hidFootItemSlno refer to.
    ''' </summary>
    Protected Sub rptItemSelection_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptItemSelection.ItemCommand
        Dim dtitem As New DataTable
        Dim drnew As DataRow
        Dim intSerialno As Integer = 0
        Dim intRemoveItemSlno As Integer
        intRemoveItemSlno = 0
        Dim objGen As New GenFunction

        ' Called first so ViewState("Madatory") and the client styling are refreshed even when a
        ' command exits early.
        LoadMandatoryFields()


        ' Columns added by name alone are string columns, so the flags and numbers read from
        ' hidden inputs pass through as text.
        dtitem.Columns.Add("Slno")

        dtitem.Columns.Add("MedCategory")
        dtitem.Columns.Add("MedicineCode")
        dtitem.Columns.Add("Medicine")

        dtitem.Columns.Add("SupplierCode")
        dtitem.Columns.Add("DOCNO")
        dtitem.Columns.Add("DOCDT")
        dtitem.Columns.Add("DOCTYPE")
        dtitem.Columns.Add("ITC_SLNO")

        dtitem.Columns.Add("TotalAmount")
        dtitem.Columns.Add("ItemSlno")
        dtitem.Columns.Add("PurchaseType")
        dtitem.Columns.Add("Rate")
        dtitem.Columns.Add("MRP")
        dtitem.Columns.Add("MRPTYPE")
        dtitem.Columns.Add("Strip")
        dtitem.Columns.Add("PACK")
        dtitem.Columns.Add("TAXCODE")
        dtitem.Columns.Add("Batch")
        dtitem.Columns.Add("ExpiryDate")
        dtitem.Columns.Add("Qty")
        dtitem.Columns.Add("ITN_QTY")
        dtitem.Columns.Add("LOOSE")
        dtitem.Columns.Add("ChkStatus")
        dtitem.Columns.Add("Saved")
        dtitem.Columns.Add("Removed")
        dtitem.Columns.Add("Edited")

        Select Case e.CommandName
            Case "AddRow"
                ' The repeater's last control is taken as the footer, and FindControl on its first
                ' child searches within the footer item.
                Dim ctrl = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)

                If CType(ctrl.FindControl("txtCategory"), HtmlInputText).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Category cannot be blank');", False)
                    CType(ctrl.FindControl("txtCategory"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If

                ' Both the visible name and the hidden code are required; a name without a code is
                ' rejected.
                If CType(ctrl.FindControl("TxtMedicineName"), HtmlInputText).Value = "" Or CType(ctrl.FindControl("hidMedicineCode"), HtmlInputHidden).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Medicine cannot be blank');", False)
                    CType(ctrl.FindControl("TxtMedicineName"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If

                If CType(ctrl.FindControl("txtBatch"), HtmlInputText).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Batch cannot be blank');", False)
                    CType(ctrl.FindControl("txtBatch"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If


                If CType(ctrl.FindControl("txtExpiryDate"), HtmlInputText).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Expiry cannot be blank');", False)
                    CType(ctrl.FindControl("txtExpiryDate"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()

                    Exit Sub
                End If


                If CType(ctrl.FindControl("txtQTY"), HtmlInputText).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Quantity cannot be blank');", False)
                    CType(ctrl.FindControl("txtQTY"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If


                If CType(ctrl.FindControl("txtRate"), HtmlInputText).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Rate cannot be blank');", False)
                    CType(ctrl.FindControl("txtRate"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If

                If CType(ctrl.FindControl("txtAmount"), HtmlInputText).Value = "" Then
                    objGen.RunScript(Me, "ShowError('Warning','Amount cannot be blank');", False)
                    CType(ctrl.FindControl("txtAmount"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If

                ' The header batch quantity must be non-zero before the footer quantity is checked
                ' against it, which also keeps the Mod below from dividing by zero.
                If Val(txtQuantity.Value) = 0 Then
                    objGen.RunScript(Me, "ShowError('Warning','Batch Quantity cannot be blank');", False)
                    txtQuantity.Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If
                ' Val results are converted to Integer, so fractional entries are rounded before
                ' the checks.
                Dim Qty As Integer = Val(CType(ctrl.FindControl("txtQTY"), HtmlInputText).Value)
                Dim Qoh As Integer = Val(CType(ctrl.FindControl("txtQoh"), HtmlInputText).Value)
                Dim BatQnt As Integer
                BatQnt = Val(txtQuantity.Value)
                Dim QtyRemainder As Integer
                ' Example with a batch quantity of 5: a quantity of 3 fails as too small, 12 fails
                ' with remainder 2, 15 fails when only 10 are on hand, and 10 with 20 on hand
                ' passes.
                QtyRemainder = Qty Mod BatQnt
                If Qty < BatQnt Then
                    objGen.RunScript(Me, "ShowError('Warning','Quantity Cannot be less than Batch Qty');", False)
                    CType(ctrl.FindControl("txtQTY"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub

                ElseIf QtyRemainder <> 0 Then
                    objGen.RunScript(Me, "ShowError('Warning','Quantity must be multiples of Batch Qty');", False)
                    CType(ctrl.FindControl("txtQTY"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub

                ElseIf Qty > Qoh Then
                    objGen.RunScript(Me, "ShowError('Warning','Quantity Cannot be greater than Quantity in hand');", False)
                    CType(ctrl.FindControl("txtQTY"), HtmlInputText).Focus()
                    LoadMandatoryFields()
                    LoadRights()
                    Exit Sub
                End If
                ctrl = Nothing

                With rptItemSelection
                    dtitem.Clear()

                    ' Copies each current item into the table; intRemoveItemSlno ends as the last
                    ' row's ItemSlno, which seeds the key of an added row.
                    For i As Integer = 0 To rptItemSelection.Items.Count - 1
                        drnew = dtitem.NewRow()
                        intSerialno = intSerialno + 1
                        drnew("Slno") = intSerialno

                        drnew("MedCategory") = CType(.Items(i).FindControl("hidCategory"), HtmlInputHidden).Value
                        drnew("MedicineCode") = CType(.Items(i).FindControl("hdnMedicinecode"), HtmlInputHidden).Value
                        drnew("Medicine") = CType(.Items(i).FindControl("hidMedicine"), HtmlInputHidden).Value

                        drnew("SupplierCode") = CType(.Items(i).FindControl("hdnSupplierCode"), HtmlInputHidden).Value
                        drnew("DOCNO") = CType(.Items(i).FindControl("hdnDocNo"), HtmlInputHidden).Value
                        drnew("DOCDT") = CType(.Items(i).FindControl("hdnDocDate"), HtmlInputHidden).Value
                        drnew("DOCTYPE") = CType(.Items(i).FindControl("hdnDocType"), HtmlInputHidden).Value
                        drnew("ITC_SLNO") = CType(.Items(i).FindControl("hdnItcSlno"), HtmlInputHidden).Value

                        drnew("PurchaseType") = CType(.Items(i).FindControl("hdnPurchaseType"), HtmlInputHidden).Value
                        drnew("Rate") = CType(.Items(i).FindControl("hdnRate"), HtmlInputHidden).Value


                        drnew("MRP") = CType(.Items(i).FindControl("hdnMrp"), HtmlInputHidden).Value
                        drnew("MRPTYPE") = CType(.Items(i).FindControl("hdnMrpType"), HtmlInputHidden).Value

                        drnew("Strip") = CType(.Items(i).FindControl("hdnStrip"), HtmlInputHidden).Value
                        drnew("PACK") = CType(.Items(i).FindControl("hdnPack"), HtmlInputHidden).Value

                        drnew("TAXCODE") = CType(.Items(i).FindControl("hdnTaxCode"), HtmlInputHidden).Value
                        drnew("Batch") = CType(.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value
                        drnew("ExpiryDate") = CType(.Items(i).FindControl("hidExpiryDate"), HtmlInputHidden).Value


                        drnew("Qty") = CType(.Items(i).FindControl("hidQty"), HtmlInputHidden).Value
                        drnew("ITN_QTY") = CType(.Items(i).FindControl("hidqoh"), HtmlInputHidden).Value
                        drnew("LOOSE") = CType(.Items(i).FindControl("hidLOOSE"), HtmlInputHidden).Value

                        drnew("Saved") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                        drnew("Removed") = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        drnew("Edited") = CType(.Items(i).FindControl("hidEdited"), HtmlInputHidden).Value
                        drnew("ItemSlno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value


                        If CType(.Items(i).FindControl("chkSelect"), HtmlInputCheckBox).Checked = True Then
                            drnew("ChkStatus") = "Y"
                        Else
                            drnew("ChkStatus") = "N"
                        End If

                        intRemoveItemSlno = CInt(drnew("ItemSlno"))

                        dtitem.Rows.Add(drnew)


                    Next

                End With

                Dim cntrl = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)

                ' An edit is applied only when hdnMode is "E" and a row has the footer's
                ' hidFootItemSlno; the mode is then cleared so the next add appends.
                If Not dtitem.[Select]("ItemSlno='" & CType(cntrl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then

                    hdnMode.Value = ""

                    drnew = dtitem.[Select]("ItemSlno='" & CType(cntrl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    drnew("Edited") = 1

                Else

                    ' A new row is allowed only when no existing row has the footer's medicine
                    ' code; a duplicate is refused with a warning.
                    If dtitem.[Select]("MedicineCode='" & CType(cntrl.FindControl("hidMedicineCode"), HtmlInputHidden).Value & "'").Count = 0 Then

                        drnew = dtitem.NewRow()
                        intSerialno = intSerialno + 1
                        drnew("Slno") = intSerialno

                        drnew("Saved") = 0
                        drnew("Removed") = 0
                        drnew("Edited") = 0
                        ' Example: when the last row has ItemSlno 3, the new row starts with 4;
                        ' this key is then overwritten by the footer's hdnslno further down.
                        drnew("ItemSlno") = intRemoveItemSlno + 1
                    Else
                        objGen.RunScript(Me, "ShowError('Warning','Medicine Already added');", False)
                        CType(cntrl.FindControl("TxtMedicineName"), HtmlInputText).Focus()
                        Exit Sub
                    End If

                End If


                ' From here the same assignments fill either the found row or the new one with the
                ' footer's values.
                drnew("MedCategory") = CType(cntrl.FindControl("hidCategoryName"), HtmlInputHidden).Value
                drnew("MedicineCode") = CType(cntrl.FindControl("hidMedicineCode"), HtmlInputHidden).Value
                drnew("Medicine") = CType(cntrl.FindControl("hidMedicineName"), HtmlInputHidden).Value

                drnew("SupplierCode") = CType(cntrl.FindControl("foothdnSupplierCode"), HtmlInputHidden).Value
                drnew("DOCNO") = CType(cntrl.FindControl("foothdnDocNo"), HtmlInputHidden).Value
                drnew("DOCDT") = CType(cntrl.FindControl("foothdnDocDate"), HtmlInputHidden).Value
                drnew("DOCTYPE") = CType(cntrl.FindControl("foothdnDoctype"), HtmlInputHidden).Value
                drnew("ITC_SLNO") = CType(cntrl.FindControl("foothdnItcSlno"), HtmlInputHidden).Value


                drnew("PurchaseType") = CType(cntrl.FindControl("foothdnPurchaseType"), HtmlInputHidden).Value
                drnew("Rate") = CType(cntrl.FindControl("foothdnRate"), HtmlInputHidden).Value


                drnew("MRP") = CType(cntrl.FindControl("foothdnMrp"), HtmlInputHidden).Value
                drnew("MRPTYPE") = CType(cntrl.FindControl("foothdnMrpType"), HtmlInputHidden).Value

                drnew("Strip") = CType(cntrl.FindControl("foothdnStrip"), HtmlInputHidden).Value
                drnew("PACK") = CType(cntrl.FindControl("foothdnPack"), HtmlInputHidden).Value

                drnew("TAXCODE") = CType(cntrl.FindControl("foothdnTaxCode"), HtmlInputHidden).Value
                drnew("Batch") = CType(cntrl.FindControl("hidBatch"), HtmlInputHidden).Value
                drnew("ExpiryDate") = CType(cntrl.FindControl("txtExpiryDate"), HtmlInputText).Value

                drnew("Qty") = CType(cntrl.FindControl("txtQTY"), HtmlInputText).Value
                drnew("ITN_QTY") = CType(cntrl.FindControl("txtQoh"), HtmlInputText).Value
                drnew("LOOSE") = CType(cntrl.FindControl("txtLoose"), HtmlInputText).Value

                ' hidchkstatus is the footer's copy of the row check box, set to "Y" or "N" by
                ' EditRow.
                drnew("ChkStatus") = CType(cntrl.FindControl("hidchkstatus"), HtmlInputHidden).Value

                ' Takes the key from the footer's hdnslno, which EditRow sets to the edited row's
                ' ItemSlno.
                drnew("ItemSlno") = CType(cntrl.FindControl("hdnslno"), HtmlInputHidden).Value

                ' Only a row not yet in the table is added; an edited row already belongs to it.
                If dtitem.[Select]("MedicineCode='" & CType(cntrl.FindControl("hidMedicineCode"), HtmlInputHidden).Value & "'").Count = 0 Then
                    dtitem.Rows.Add(drnew)
                End If

                cntrl = Nothing

                dtitem.AcceptChanges()
                rptItemSelection.DataSource = dtitem
                rptItemSelection.DataBind()

                Session("Temp") = dtitem
                ViewState("Added") = "Y"




            ' Switches to edit mode and loads the chosen row into the footer; the grid is not
            ' rebound, so the row stays listed until AddRow writes the changes back to it.
            Case "EditRow"
                hdnMode.Value = "E"
                With rptItemSelection
                    dtitem.Clear()

                    For i As Integer = 0 To rptItemSelection.Items.Count - 1
                        If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                            Dim cntrl = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)


                            drnew = dtitem.NewRow()
                            intSerialno = intSerialno + 1
                            drnew("Slno") = intSerialno

                            ' hidFootItemSlno is the link AddRow uses to find the row to update.
                            CType(cntrl.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("hidCategoryName"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hidCategory"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("txtCategory"), HtmlInputText).Value = CType(.Items(i).FindControl("hidCategory"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("hidMedicineCode"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnMedicinecode"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("TxtMedicineName"), HtmlInputText).Value = CType(.Items(i).FindControl("hidMedicine"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("hidMedicineName"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hidMedicine"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("foothdnSupplierCode"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnSupplierCode"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnDocNo"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnDocNo"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnDocDate"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnDocDate"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnDocType"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnDocType"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnItcSlno"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnItcSlno"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnPurchaseType"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnPurchaseType"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("foothdnRate"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnRate"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("txtRate"), HtmlInputText).Value = CType(.Items(i).FindControl("hdnRate"), HtmlInputHidden).Value


                            CType(cntrl.FindControl("foothdnMrp"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnMrp"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnMrpType"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnMrpType"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("foothdnStrip"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnStrip"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("foothdnPack"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnPack"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("foothdnTaxCode"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hdnTaxCode"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("hidBatch"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("txtBatch"), HtmlInputText).Value = CType(.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value


                            CType(cntrl.FindControl("txtQTY"), HtmlInputText).Value = CType(.Items(i).FindControl("hidQty"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("txtQoh"), HtmlInputText).Value = CType(.Items(i).FindControl("hidqoh"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("txtLoose"), HtmlInputText).Value = CType(.Items(i).FindControl("hidLOOSE"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("hdnslno"), HtmlInputHidden).Value = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            CType(cntrl.FindControl("txtAmount"), HtmlInputText).Value = CType(.Items(i).FindControl("hidAmount"), HtmlInputHidden).Value

                            CType(cntrl.FindControl("txtExpiryDate"), HtmlInputText).Value = CType(.Items(i).FindControl("hidExpiryDate"), HtmlInputHidden).Value

                            If CType(.Items(i).FindControl("chkSelect"), HtmlInputCheckBox).Checked = True Then
                                CType(cntrl.FindControl("hidchkstatus"), HtmlInputHidden).Value = "Y"
                            Else
                                CType(cntrl.FindControl("hidchkstatus"), HtmlInputHidden).Value = "N"
                            End If
                            cntrl = Nothing
                        End If


                    Next

                End With

            ' Drops the target row unless it was already saved; a saved row is kept and flagged
            ' Removed, which Save passes on as IsRemoved. Example: rows with keys 1, 2, 3 where 2
            ' is unsaved become rows 1 and 3, renumbered Slno 1 and 2; if 2 were saved, all three
            ' stay and row 2 has Removed 1.
            Case "DeleteRow"

                With rptItemSelection
                    dtitem.Clear()

                    For i As Integer = 0 To rptItemSelection.Items.Count - 1
                        If e.CommandArgument <> CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then
                            drnew = dtitem.NewRow()
                            intSerialno = intSerialno + 1
                            drnew("Slno") = intSerialno

                            drnew("MedCategory") = CType(.Items(i).FindControl("hidCategory"), HtmlInputHidden).Value
                            drnew("MedicineCode") = CType(.Items(i).FindControl("hdnMedicinecode"), HtmlInputHidden).Value
                            drnew("Medicine") = CType(.Items(i).FindControl("hidMedicine"), HtmlInputHidden).Value

                            drnew("SupplierCode") = CType(.Items(i).FindControl("hdnSupplierCode"), HtmlInputHidden).Value
                            drnew("DOCNO") = CType(.Items(i).FindControl("hdnDocNo"), HtmlInputHidden).Value
                            drnew("DOCDT") = CType(.Items(i).FindControl("hdnDocDate"), HtmlInputHidden).Value
                            drnew("DOCTYPE") = CType(.Items(i).FindControl("hdnDocType"), HtmlInputHidden).Value
                            drnew("ITC_SLNO") = CType(.Items(i).FindControl("hdnItcSlno"), HtmlInputHidden).Value


                            drnew("PurchaseType") = CType(.Items(i).FindControl("hdnPurchaseType"), HtmlInputHidden).Value
                            drnew("Rate") = CType(.Items(i).FindControl("hdnRate"), HtmlInputHidden).Value

                            drnew("MRP") = CType(.Items(i).FindControl("hdnMrp"), HtmlInputHidden).Value
                            drnew("MRPTYPE") = CType(.Items(i).FindControl("hdnMrpType"), HtmlInputHidden).Value

                            drnew("Strip") = CType(.Items(i).FindControl("hdnStrip"), HtmlInputHidden).Value
                            drnew("PACK") = CType(.Items(i).FindControl("hdnPack"), HtmlInputHidden).Value

                            drnew("TAXCODE") = CType(.Items(i).FindControl("hdnTaxCode"), HtmlInputHidden).Value
                            drnew("Batch") = CType(.Items(i).FindControl("hidBatch"), HtmlInputHidden).Value
                            drnew("ExpiryDate") = CType(.Items(i).FindControl("hidExpiryDate"), HtmlInputHidden).Value


                            drnew("Qty") = CType(.Items(i).FindControl("hidQty"), HtmlInputHidden).Value
                            drnew("ITN_QTY") = CType(.Items(i).FindControl("hidqoh"), HtmlInputHidden).Value
                            drnew("LOOSE") = CType(.Items(i).FindControl("hidLOOSE"), HtmlInputHidden).Value


                            If CType(.Items(i).FindControl("chkSelect"), HtmlInputCheckBox).Checked = True Then
                                drnew("ChkStatus") = "Y"
                            Else
                                drnew("ChkStatus") = "N"
                            End If

                            drnew("Saved") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                            drnew("Edited") = CType(.Items(i).FindControl("hidEdited"), HtmlInputHidden).Value

                            ' The target row reaches here only when it is saved, so this marks it;
                            ' other rows keep their current Removed flag.
                            If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value And CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then
                                drnew("Removed") = 1
                            Else
                                drnew("Removed") = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                            End If
                            drnew("ItemSlno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            intRemoveItemSlno = CInt(drnew("ItemSlno"))
                            dtitem.Rows.Add(drnew)
                        End If

                    Next

                End With

                dtitem.AcceptChanges()

                rptItemSelection.DataSource = dtitem
                rptItemSelection.DataBind()


            ' Blanks each footer input, the hidden codes included; hdnMode and hidFootItemSlno
            ' keep their values.
            Case "ClearItem"

                Dim cntrl = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)

                CType(cntrl.FindControl("hidCategoryCode"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("txtCategory"), HtmlInputText).Value = ""
                CType(cntrl.FindControl("hidCategoryName"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("hidMedicineCode"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("TxtMedicineName"), HtmlInputText).Value = ""
                CType(cntrl.FindControl("hidMedicineName"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("foothdnSupplierCode"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnDocNo"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnDocDate"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnDocType"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnItcSlno"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnPurchaseType"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("foothdnRate"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("txtRate"), HtmlInputText).Value = ""

                CType(cntrl.FindControl("foothdnMrp"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnMrpType"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("foothdnStrip"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("foothdnPack"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("foothdnTaxCode"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("hidBatch"), HtmlInputHidden).Value = ""

                CType(cntrl.FindControl("txtBatch"), HtmlInputText).Value = ""

                CType(cntrl.FindControl("txtQTY"), HtmlInputText).Value = ""
                CType(cntrl.FindControl("txtQoh"), HtmlInputText).Value = ""
                CType(cntrl.FindControl("txtLoose"), HtmlInputText).Value = ""

                CType(cntrl.FindControl("hdnslno"), HtmlInputHidden).Value = ""
                CType(cntrl.FindControl("txtAmount"), HtmlInputText).Value = ""

                CType(cntrl.FindControl("txtExpiryDate"), HtmlInputText).Value = ""
                CType(cntrl.FindControl("hidchkstatus"), HtmlInputHidden).Value = ""

                cntrl = Nothing

        End Select
        ' Registered again after each command that did not exit early.
        LoadMandatoryFields()
        LoadRights()
    End Sub

    ''' <summary>
    ''' Toggles between the entry panel and the search panel, using the button text as the state.
    ''' Each click first sets the search range to the last ten days, today minus 10 to today,
    ''' formatted dd/MM/yyyy with the invariant culture. Going back clears the item and serial
    ''' filters; going to search runs a search at once.
    ''' </summary>
    Protected Sub ViewButton_Click(sender As Object, e As EventArgs) Handles ViewButton.Click
        txtDateTo.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtDateFrom.Value = DateTime.Now.AddDays(-10).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

        If ViewButton.Text = "Back" Then
            DivLeftSelection.Visible = True
            DivSearch.Visible = False
            ViewButton.Text = "Search"
            txtItem.Value = ""
            hidItemCode.Value = ""
            txtSerialNo.Value = ""
            Exit Sub
        Else
            DivLeftSelection.Visible = False
            DivSearch.Visible = True
            ViewButton.Text = "Back"
            SearchProduct()
        End If
    End Sub

    ''' <summary>
    ''' Runs SearchProduct and registers SetPagination in the Finally block, so paging is applied
    ''' again even when the search fails or stops on a validation message.
    ''' </summary>
    Protected Sub BtnSearch_ServerClick(sender As Object, e As EventArgs) Handles BtnSearch.ServerClick
        Dim objGen As New GenFunction
        Try
            SearchProduct()
        Catch ex As Exception
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            objGen.RunScript(Me, "ShowError('Warning','Failed Search');", True)
        Finally
            objGen.RunScript(Me, "SetPagination();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an SQL condition string from the filters, passes it to GetProdcuctionItem and binds
    ''' the result to rptSearchProduct. The outlet and both dates are required; item code, serial
    ''' number and production type are optional substring filters. The results are cleared first, so
    ''' any early exit leaves an empty list.
    ''' </summary>
    Private Sub SearchProduct()
        Dim dtFrom As New Date
        Dim dtTo As New Date
        Dim dt As DataTable = New DataTable
        Dim objGen As New GenFunction()
        Dim objData = New CssdBLL()
        Dim strCriteria As String = ""
        Try
            rptSearchProduct.DataSource = Nothing
            rptSearchProduct.DataBind()
            Dim OutletCode = Session("OutletCode")
            ' Session returns Nothing for a missing key, and VB treats Nothing as equal to "", so
            ' a missing outlet gets this warning too.
            If OutletCode = "" Then
                RunScript("ShowError('Warning','Select Valid Outlet')")
                Exit Sub
            Else
                strCriteria = " A.OU_CODE ='" & OutletCode & "'"
            End If
            If txtDateFrom.Value.ToString = "" Then
                RunScript("ShowError('Warning','Please Enter from Date')")
                txtDateFrom.Focus()
                Exit Sub
            ElseIf Not objGen.ConvertToDate(txtDateFrom.Value, dtFrom, "dd/MM/yyyy") Then
                RunScript("ShowError('Warning','Invalid from Date')")
                txtDateFrom.Focus()
                Exit Sub
            End If
            If txtDateTo.Value.ToString = "" Then
                RunScript("ShowError('Warning','Please Enter To Date')")
                txtDateTo.Focus()
                Exit Sub
            ElseIf Not objGen.ConvertToDate(txtDateTo.Value, dtTo, "dd/MM/yyyy") Then
                RunScript("ShowError('Warning','Invalid To Date')")
                txtDateTo.Focus()
                Exit Sub
            End If
            ' The range uses Oracle-style TRUNC and TO_DATE on PMD_DATE, so both ends are whole
            ' days and inclusive: a range from day 1 to day 10 of a month includes records made at
            ' any time on day 10.
            If dtFrom.ToString.Trim.Length > 0 And dtTo.ToString.Trim.Length > 0 Then
                strCriteria += "and TRUNC (A.PMD_DATE) BETWEEN TO_DATE ('" & dtFrom.ToString("dd/MM/yyyy") & "', " & " 'dd-MM-yyyy hh24:mi:ss')  And " _
                               & "TO_DATE ('" & dtTo.ToString("dd/MM/yyyy") & "', " & " 'dd-MM-yyyy hh24:mi:ss')  "
            End If
            If hidItemCode.Value.Trim.Length > 0 Then
                ' Apostrophes are removed from the typed value before it goes between quotes in
                ' the condition, and %...% makes it match anywhere in the column.
                strCriteria += "and A.IT_CODE LIKE '%" & hidItemCode.Value.Trim.ToUpper.Replace("'", "") & "%'  "
            End If
            If txtSerialNo.Value.Trim.Length > 0 Then
                strCriteria += " AND  A.PM_NO LIKE '%" & txtSerialNo.Value.Trim.ToUpper.Replace("'", "") & "%' "
            End If
            ' An empty value and the "--Select--" placeholder both mean no production-type filter.
            If txtStrlizeType.SelectedValue <> "" AndAlso txtStrlizeType.SelectedValue <> "--Select--" Then
                strCriteria += "and A.PRC_STCODE_CSSD LIKE '%" & txtStrlizeType.SelectedValue.ToUpper.Replace("'", "") & "%'  "
            End If
            If strCriteria = "" Then
                objGen.RunScript(Me, "ShowError('Warning','Give atleast one criteria');", False)
                txtSerialNo.Focus()
                Exit Sub
            End If
            dt = objData.GetProdcuctionItem(strCriteria)

            rptSearchProduct.DataSource = dt
            rptSearchProduct.DataBind()
            ' Pagination is registered here, and BtnSearch_ServerClick registers it again
            ' afterwards.
            objGen.RunScript(Me, "SetPagination();", True)
            If dt.Rows.Count = 0 Then
                objGen.RunScript(Me, "ShowError('Warning','No Data found in given criteria');", False)
            End If
            txtSerialNo.Focus()

        Catch ex As Exception
            ' The list stays empty from the reset at the start; the failure is logged and shown as
            ' a warning.
            dt.Dispose()
            objGen.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            objGen.RunScript(Me, "ShowError('Warning','Failed Search');", True)
        End Try
    End Sub

End Class
