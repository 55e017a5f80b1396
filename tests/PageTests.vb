' The page's jobs over HTTP against the started site (./run.sh test starts it), as a signed-in user runs them.
Public Class PageTests

    ''' <summary>
    ''' Today's date in the dd/MM/yyyy text the page shows, computed once when the class loads.
    ''' </summary>
    Private Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

    Public Sub New()
        ' xUnit creates a new instance per test, so each page test starts from freshly reset data.
        TestData.Reset()
    End Sub

    ''' <summary>
    ''' Runs any extra SQL first so the page sees it, then signs in, picks Dressing Kit (K1) with
    ''' the given number of kits and loads its ingredients into the grid.
    ''' </summary>
    Private Shared Function Loaded(kits As String, ParamArray extraSql() As String) As WebForm
        For Each sql As String In extraSql
            TestData.Execute(sql)
        Next
        Dim page = WebForm.SignedIn()
        page.SetFields("txtMedicine", "Dressing Kit", "hdnMedicine", "K1", "txtQuantity", kits)
        page.Click("btnLoadIngredients")
        Return page
    End Function

    ''' <summary>
    ''' Fills every footer field for a Crepe Bandage (B1) row from batch BB1 with 8 on hand; only
    ''' the quantity varies.
    ''' </summary>
    Private Shared Sub FillFooterWithBandage(page As WebForm, qty As String)
        page.SetFooter("txtCategory", "DRESSINGS", "hidCategoryName", "DRESSINGS", "hidMedicineCode", "B1", "TxtMedicineName", "Crepe Bandage",
                       "hidMedicineName", "Crepe Bandage", "hidBatch", "BB1", "txtBatch", "BB1", "txtExpiryDate", "31/05/2028", "txtQTY", qty,
                       "txtQoh", "8", "txtRate", "25", "foothdnRate", "25", "txtAmount", "100", "foothdnDocNo", "D4", "foothdnDocDate", "05/04/2026", "hdnslno", "1")
    End Sub

    ''' <summary>
    ''' Fills the footer, then overrides any name/value pairs given, for example a blank category,
    ''' and clicks the add image. The returned page carries any refusal message.
    ''' </summary>
    Private Shared Function TryAdd(page As WebForm, qty As String, ParamArray fields() As String) As WebForm
        FillFooterWithBandage(page, qty)
        page.SetFooter(fields)
        page.Click(page.Field("imgAdd"), "image")
        Return page
    End Function

    ''' <summary>
    ''' Joins one field's values across the grid rows, for example "G1,G1,S1" for hdnMedicinecode.
    ''' </summary>
    Private Shared Function RowValues(page As WebForm, id As String) As String
        Return String.Join(",", page.Rows(id).Select(Function(n) page.Fields(n)))
    End Function

    <Fact>
    Public Sub TheScreenOpensAfterSignInAndAnUnsignedUserIsSentToSignIn()
        ' A client with no session ends up redirected to /Login.aspx.
        Dim stranger As New WebForm
        stranger.Send("CSSD/KitProduction.aspx")
        Assert.EndsWith("/Login.aspx", stranger.Location)
        Dim page = WebForm.SignedIn()
        ' No production exists yet, so the number shown is the next one, 1.
        Assert.Equal("1", page.Fields("txtProductNumber"))
        Assert.Equal(Today, page.Fields("txtDate"))
        Assert.Contains(">CSSD Store", page.Html)
        ' Sterilization types are listed by description, so Autoclave comes before ETO.
        Assert.Matches("<option value=""ST1"">Autoclave</option>\s*<option value=""ST2"">ETO</option>", page.Html)
    End Sub

    <Fact>
    Public Sub LoadAjaxListsMatchesOfEachTypeAndBindBatchListsTheBatches()
        Dim page = WebForm.SignedIn()
        ' Each JSON parameter object is wrapped under paramData before the page method is called.
        Dim ajax = Function(json As String) page.PageMethod("LoadAjax", "{""paramData"":" & json & "}")
        ' A kit match carries name, code, original MRP, MRP and MRP type, with the amounts shown
        ' to two decimals.
        Assert.Contains("InsertMedProduct('Dressing Kit','K1','50.00','60.00','B')", ajax("{""Type"":""Medicine"",""sFilter"":""kit""}"))
        Assert.Contains("InsertMedItem('Dressing Kit','K1'", ajax("{""Type"":""txtItem"",""sFilter"":""dress""}"))
        ' Gauze Pad is an item but not a kit, so this search finds nothing.
        Assert.Contains("No Data Found", ajax("{""Type"":""txtItem"",""sFilter"":""gauze""}"))
        Assert.Contains("InsertMedCat('DRESSINGS','MC2')", ajax("{""Type"":""Category"",""sFilter"":""dress""}"))
        ' An alias match also returns the alias CB along with the name, code and category.
        Assert.Contains("FillMedList('Crepe Bandage','B1', 'MC2','DRESSINGS' ,'CB',''", ajax("{""Type"":""GetMedicine"",""sFilter"":""cb"",""oucode"":""C1"",""mc_code"":""MC2""}"))
        Dim batches = page.PageMethod("BindBatch", "{""itemCode"":""G1""}")
        ' Batches come earliest expiry first: GB2 expires before GB1.
        Assert.Matches("GB2 .*31/03/2027.*GB1 .*30/06/2027", batches)
        TestData.Execute("UPDATE item SET itc_desc = 'Dressing Kit (Large)' WHERE it_code = 'K1'")
        ' A filter containing "(" still matches the renamed kit, and the matched part comes back
        ' in a red span exactly as the filter was typed.
        Assert.Contains("<span style='color:red'>kit (l</span>", ajax("{""Type"":""Medicine"",""sFilter"":""kit (l""}"))
    End Sub

    <Fact>
    Public Sub LoadingTheIngredientsTakesTheKitsQuantityFromTheEarliestBatches()
        Dim page = Loaded("3")
        ' Same split as the data layer gives: two G1 rows, GB2 then GB1, and one S1 row.
        Assert.Equal("G1,G1,S1", RowValues(page, "hdnMedicinecode"))
        Assert.Equal("GB2,GB1,SB1", RowValues(page, "hidBatch"))
        Assert.Equal("3.00,3.00,3.00", RowValues(page, "hidQty"))
    End Sub

    <Fact>
    Public Sub AddRowAddsTheFootersMedicine()
        ' 4 is a multiple of the 2 kits and within the 8 on hand, so the bandage row is accepted
        ' and appended last.
        Dim page = TryAdd(Loaded("2"), "4")
        Assert.Equal("G1,G1,S1,B1", RowValues(page, "hdnMedicinecode"))
        Assert.Equal("BB1", page.Fields(page.Rows("hidBatch")(3)))
    End Sub

    <Fact>
    Public Sub EditRowPutsTheRowInTheFooterAndAddRowWritesItBack()
        Dim page = Loaded("2")
        ' Edit on the first row, G1 from GB2, copies it into the footer.
        page.Click(page.Rows("imgEdit")(0), "image")
        Assert.Equal("Gauze Pad", page.Fields(page.Field("TxtMedicineName")))
        Assert.Equal("GB2", page.Fields(page.Footer("txtBatch")))
        page.SetFooter("txtQTY", "2")
        page.Click(page.Field("imgAdd"), "image")
        ' With 2 kits, G1 needs 4, taken as 3 from GB2 and 1 from GB1, plus 2 of S1. Only the
        ' edited first row changes, to 2 as typed, and only its edited flag is set.
        Assert.Equal("2,1.00,2.00", RowValues(page, "hidQty"))
        Assert.Equal("1,0,0", RowValues(page, "hidEdited"))
    End Sub

    <Fact>
    Public Sub DeleteRowRemovesTheRowAndClearItemEmptiesTheFooter()
        Dim page = Loaded("2")
        ' Deleting the second row drops GB1's share of G1, leaving GB2 and SB1.
        page.Click(page.Rows("imgDelete")(1), "image")
        Assert.Equal("GB2,SB1", RowValues(page, "hidBatch"))
        FillFooterWithBandage(page, "4")
        page.Click(page.Field("imgClear"), "image")
        ' After Clear, all three footer fields are empty.
        Assert.Equal("", page.Fields(page.Footer("TxtMedicineName")) & page.Fields(page.Footer("txtQTY")) & page.Fields(page.Footer("hidBatch")))
    End Sub

    <Fact>
    Public Sub SaveRecordsTheProductionMovesTheStockAndShowsTheNextNumber()
        Dim page = Loaded("3")
        ' An expiry 30 days ahead passes the expiry check, and ST2 is picked as the sterilization
        ' type.
        page.SetFields("txtBatch", "KB1", "txtExpiryDate", Date.Today.AddDays(30).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), "txtMrp", "60", "ddlProdType", "ST2")
        page.Click("btSave")
        Assert.True(page.Shows("Data saved successfully"))
        ' After the save the page shows the next number and the grid is emptied.
        Assert.Equal("2", page.Fields("txtProductNumber"))
        ' The production carries the signed-in user U1 and hospital H1.
        Assert.Equal("K1 3 KB1 ST2 U1 H1", Value("SELECT it_code || ' ' || pmn_qty::int || ' ' || pmc_batchno || ' ' || prc_stcode_cssd || ' ' || us_code || ' ' || mh_code FROM production WHERE pm_no = '1'"))
        ' B1 is left out because it was never an ingredient. The rest match the data-layer save:
        ' GB1 2, GB2 0, SB1 7 and the new KB1 3.
        Assert.Equal("G1:GB1:2,G1:GB2:0,K1:KB1:3,S1:SB1:7", Value("SELECT string_agg(it_code || ':' || itc_batch || ':' || itn_qty::int, ',' ORDER BY it_code, itc_batch) FROM item_stock WHERE it_code <> 'B1'"))
        Assert.Equal(0, page.RowCount)
    End Sub

    <Fact>
    Public Sub SearchListsTheOutletsRecentProductionsAndBackReturns()
        ' Four productions: two recent ones at C1, one at C1 that is 20 days old, and one at
        ' outlet P1.
        TestData.Execute("INSERT INTO production (pm_no, pmd_date, ou_code, it_code, pmn_qty, pmc_batchno, pmd_expdate, pmn_mrp, prc_stcode_cssd, pmc_cssdstatus) VALUES " &
                         "('7', LOCALTIMESTAMP - interval '2 days', 'C1', 'K1', 2, 'KB7', '2027-01-31', 60, 'ST1', 'N'), ('8', LOCALTIMESTAMP, 'C1', 'K1', 1, 'KB8', '2027-01-31', 60, 'ST2', 'Y')," &
                         "('9', LOCALTIMESTAMP - interval '20 days', 'C1', 'K1', 1, 'KB9', '2027-01-31', 60, 'ST2', 'N'), ('10', LOCALTIMESTAMP, 'P1', 'K1', 1, 'KB10', '2027-01-31', 60, 'ST2', 'N')")
        Dim page = WebForm.SignedIn()
        ' ViewButton switches between the entry form and the search list, with its caption
        ' changing from Search to Back.
        page.Click("ViewButton", "postback")
        Assert.Equal("Back", page.Buttons("ViewButton"))
        Assert.Equal(Today, page.Fields("txtDateTo"))
        ' Whitespace is collapsed so the pattern can span markup. The newest comes first, and
        ' status Y reads Sterilization Complete while N reads Not Sterilizad.
        Assert.Matches("KB8.*Sterilization Complete.*KB7.*Not Sterilizad", Text.RegularExpressions.Regex.Replace(page.Html, "\s+", " "))
        ' The 20-day-old production falls outside the default range, and P1's belongs to another
        ' outlet.
        Assert.DoesNotContain("KB9", page.Html)
        Assert.DoesNotContain("KB10", page.Html)
        page.Click("ViewButton", "postback")
        Assert.Equal("Search", page.Buttons("ViewButton"))
        Assert.True(page.Fields.ContainsKey("txtProductNumber"))
    End Sub

    <Fact>
    Public Sub BtnSearchAppliesTheCriteria()
        TestData.Execute("INSERT INTO production (pm_no, pmd_date, ou_code, it_code, pmn_qty, pmc_batchno, pmd_expdate, prc_stcode_cssd) VALUES " &
                         "('7', LOCALTIMESTAMP, 'C1', 'K1', 2, 'KB7', '2027-01-31', 'ST1'), ('8', LOCALTIMESTAMP, 'C1', 'K1', 1, 'KB8', '2027-01-31', 'ST2')")
        Dim page = WebForm.SignedIn()
        page.Click("ViewButton", "postback")
        ' Serial number 7 narrows the list to KB7.
        page.SetFields("txtSerialNo", "7", "hidItemCode", "K1", "txtItem", "Dressing Kit")
        page.Click("BtnSearch", "postback")
        Assert.Contains("KB7", page.Html)
        Assert.DoesNotContain("KB8", page.Html)
        ' With the serial cleared, type ST2 leaves only KB8.
        page.SetFields("txtSerialNo", "", "txtStrlizeType", "ST2")
        page.Click("BtnSearch", "postback")
        Assert.Contains("KB8", page.Html)
        Assert.DoesNotContain("KB7", page.Html)
        ' A from-date of tomorrow leaves nothing in range.
        page.SetFields("txtStrlizeType", "ST1", "txtDateFrom", Date.Today.AddDays(1).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture))
        page.Click("BtnSearch", "postback")
        Assert.True(page.Shows("No Data found in given criteria"))
        ' Month 13 cannot be parsed, so the search stops with a message.
        page.SetFields("txtDateFrom", "31/13/2026")
        page.Click("BtnSearch", "postback")
        Assert.True(page.Shows("Invalid from Date"))
    End Sub

    <Fact>
    Public Sub AddRowRefusesBlankFieldsBadQuantitiesAndAMedicineTwice()
        Dim page = Loaded("2")
        ' Every TryAdd refills the whole footer, so only the named field differs from a valid add.
        Assert.True(TryAdd(page, "4", "txtCategory", "").Shows("Category cannot be blank"))
        ' With 2 kits the batch quantity is 2: 1 is below it, 3 is not a multiple of it, and 10
        ' exceeds the 8 on hand.
        Assert.True(TryAdd(page, "1").Shows("Quantity Cannot be less than Batch Qty"))
        Assert.True(TryAdd(page, "3").Shows("Quantity must be multiples of Batch Qty"))
        Assert.True(TryAdd(page, "10").Shows("Quantity Cannot be greater than Quantity in hand"))
        ' S1 is already in the grid, so it is refused as a second entry.
        Assert.True(TryAdd(page, "2", "hidMedicineCode", "S1").Shows("Medicine Already added"))
        ' Text that is not a number gets the same message as a quantity below the batch quantity.
        Assert.True(TryAdd(page, "four").Shows("Quantity Cannot be less than Batch Qty"))
        page.SetFields("txtQuantity", "0")
        ' With the kit quantity set to 0, the add stops at the batch quantity check.
        Assert.True(TryAdd(page, "4").Shows("Batch Quantity cannot be blank"))
        ' None of the refused adds changed the three loaded rows.
        Assert.Equal(3, page.RowCount)
    End Sub

    <Fact>
    Public Sub SaveRefusesMissingFieldsADuplicateBatchAnEarlyExpiryAndAMrpBelowTheOriginal()
        Dim nextMonth = Date.Today.AddDays(30).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        Dim page = WebForm.SignedIn()
        ' With an empty grid the save is refused before any field is checked.
        page.Click("btSave")
        Assert.True(page.Shows("Please Add Items"))
        ' KB5 is already used by production 5, and the mandatory_field row is added before the
        ' page loads.
        page = Loaded("2", "INSERT INTO production (pm_no, pmd_date, ou_code, it_code, pmn_qty, pmc_batchno, pmd_expdate) VALUES ('5', LOCALTIMESTAMP, 'C1', 'K1', 1, 'KB5', '2027-01-31')",
                      "INSERT INTO mandatory_field VALUES ('CD', 'PRODUCTION OF KITS', 'PMN_MRP')")
        ' An MRP of 40 under the original 50 is kept for the last check, once every earlier check
        ' passes.
        page.SetFields("txtQuantity", "", "txtBatch", "KB1", "txtExpiryDate", nextMonth, "txtOriginalMrp", "50", "txtMrp", "40")
        page.Click("btSave")
        Assert.True(page.Shows("Quantity cannot be blank"))
        page.SetFields("txtQuantity", "2", "txtBatch", "KB5")
        page.Click("btSave")
        Assert.True(page.Shows("Batch duplication"))
        ' An expiry of today is refused, while the one 30 days ahead passes.
        page.SetFields("txtBatch", "KB1", "txtExpiryDate", Today)
        page.Click("btSave")
        Assert.True(page.Shows("Invalid expiry date"))
        page.SetFields("txtExpiryDate", nextMonth)
        page.Click("btSave")
        Assert.True(page.Shows("MRP cannot be less than Orginal MRP"))
        ' Only the production inserted by the test exists, so none of the refused saves wrote a
        ' row.
        Assert.Equal(1L, Value("SELECT COUNT(*) FROM production"))
    End Sub

End Class
