Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' xUnit builds a new instance for every test, so the constructor resets the data before each one,
''' and the assertions rely on the stock that TestData.Reset provides.
''' </summary>
Public Class DataLayerTests

    Public Sub New()
        TestData.Reset()
    End Sub

    ''' <summary>
    ''' Turns a GetProductIngredients row into what Save takes, parsing the dd/MM/yyyy text dates
    ''' back into dates. Stock fields that are not copied keep their defaults.
    ''' </summary>
    Private Function Ingredient(ByVal row As DataRow) As MedIngredientsDto
        Return New MedIngredientsDto With {.IngredientMedCode = CStr(row("MedicineCode")), .BatchNo = CStr(row("Batch")),
            .Quantity = CDbl(row("Qty")), .Rate = CDbl(row("Rate")), .Mrp = CDbl(row("MRP")), .ExpiryDate = Date.ParseExact(CStr(row("ExpiryDate")), "dd/MM/yyyy", Nothing),
            .DocDate = Date.ParseExact(CStr(row("DOCDT")), "dd/MM/yyyy", Nothing), .DocNo = CStr(row("DOCNO"))}
    End Function

    <Fact>
    Public Sub IngredientsAreTakenFromTheEarliestExpiringBatchesFirst()
        Dim errMsg As String = ""
        Dim dt As DataTable = New MedProductionBLL().GetProductIngredients("K1", "C1", 3, errMsg)
        Assert.Equal("", errMsg)
        ' G1 needs 6 and takes 3 from GB2, which expires first, then 3 from GB1. S1 needs 3 and
        ' takes all of them from SB1.
        Assert.Equal({"G1 GB2 3 31/03/2027", "G1 GB1 3 30/06/2027", "S1 SB1 3 31/01/2028"},
                     dt.AsEnumerable().Select(Function(r) $"{r("MedicineCode")} {r("Batch")} {CDec(r("Qty")):0} {r("ExpiryDate")}").ToArray())
        ' Convert.ToString turns the integer flags into text so all four can be compared as one
        ' array.
        Assert.Equal({"N", "0", "0", "0"}, {dt.Rows(0)("ChkStatus"), dt.Rows(0)("Saved"), dt.Rows(0)("Removed"), dt.Rows(0)("Edited")}.Select(AddressOf Convert.ToString).ToArray())
    End Sub

    <Fact>
    Public Sub ShortStockIsReportedWithWhatThereIs()
        Dim errMsg As String = ""
        ' 5 kits need 10 of G1, which is more than the outlet holds.
        Dim dt As DataTable = New MedProductionBLL().GetProductIngredients("K1", "C1", 5, errMsg)
        Assert.Equal("Insufficient stock for Gauze Pad", errMsg)
        ' The rows still carry all the G1 there is, 3 + 5 = 8, so a short load returns partial
        ' stock.
        Assert.Equal(8D, dt.Select("MedicineCode = 'G1'").Sum(Function(r) CDec(r("Qty"))))
        ' Outlet P1 holds neither ingredient, so both names are listed in ingredient order; the
        ' reused errMsg is overwritten.
        Call New MedProductionBLL().GetProductIngredients("K1", "P1", 1, errMsg)
        Assert.Equal("Insufficient stock for Gauze Pad, Suture Set", errMsg)
    End Sub

    <Fact>
    Public Sub SaveRecordsTheProductionMovesTheStockAndNumbersTheNext()
        Dim bll As New MedProductionBLL
        Dim errMsg As String = ""
        Dim ingredients = bll.GetProductIngredients("K1", "C1", 3, errMsg).AsEnumerable().Select(AddressOf Ingredient).ToList()
        ' A removed entry must neither be recorded nor reduce stock, which is why BB1 stays at 8
        ' below.
        ingredients.Add(New MedIngredientsDto With {.IngredientMedCode = "B1", .BatchNo = "BB1", .Quantity = 3, .IsRemoved = True})
        ' Nothing has been saved yet, so the next number is 1.
        Assert.Equal("1", bll.GetProductNo())
        Dim pmNo As String = bll.Save(New MedProductionDto With {.OutletCode = "C1", .ProductMedCode = "K1", .Quantity = 3, .BatchNo = "KB1",
            .ExpiryDate = #2027-01-31#, .Mrp = 60, .MrpType = "B", .ProductRate = 10, .UserCode = "U1", .MedProMH_Code = "H1", .IngredientsList = ingredients}, "ST1")
        Assert.Equal("1", pmNo)
        Assert.Equal("2", bll.GetProductNo())
        ' Save writes 'N' as the status, and the type passed in, ST1, lands in prc_stcode_cssd.
        Assert.Equal("K1 3 KB1 2027-01-31 ST1 N U1", Value("SELECT it_code || ' ' || pmn_qty::int || ' ' || pmc_batchno || ' ' || pmd_expdate || ' ' || prc_stcode_cssd || ' ' || pmc_cssdstatus || ' ' || us_code FROM production"))
        ' Only the three loaded rows are recorded; the removed B1 entry is absent.
        Assert.Equal("G1:GB1,G1:GB2,S1:SB1", Value("SELECT string_agg(it_code || ':' || itc_batch, ',' ORDER BY it_code, itc_batch) FROM production_ingredient"))
        ' After 3 kits, GB2 goes from 3 to 0, GB1 from 5 to 2 and SB1 from 10 to 7, and the new K1
        ' batch KB1 holds 3.
        Assert.Equal("B1:BB1:8,G1:GB1:2,G1:GB2:0,K1:KB1:3,S1:SB1:7", Value("SELECT string_agg(it_code || ':' || itc_batch || ':' || itn_qty::int, ',' ORDER BY it_code, itc_batch) FROM item_stock"))
        ' The saved batch now counts once, while an unused batch number counts 0.
        Assert.Equal(1, New CssdBLL().ConfirmBatchDuplication("KB1"))
        Assert.Equal(0, New CssdBLL().ConfirmBatchDuplication("KB2"))
    End Sub

    <Fact>
    Public Sub SaveIsUndoneWhenABatchIsShort()
        Dim bll As New MedProductionBLL
        ' SB1 can give 2, but GB2 holds only 3 of the 4 asked, so the second stock update touches
        ' no row and Save throws.
        Dim ingredients As New List(Of MedIngredientsDto) From {
            New MedIngredientsDto With {.IngredientMedCode = "S1", .BatchNo = "SB1", .Quantity = 2},
            New MedIngredientsDto With {.IngredientMedCode = "G1", .BatchNo = "GB2", .Quantity = 4}}
        ' By the time of the throw, the production row and S1's deduction are already written, so
        ' the checks below show they were rolled back.
        Assert.ThrowsAny(Of Exception)(Sub() bll.Save(New MedProductionDto With {.OutletCode = "C1", .ProductMedCode = "K1", .Quantity = 2, .BatchNo = "KB1",
            .ExpiryDate = #2027-01-31#, .IngredientsList = ingredients}, "ST1"))
        ' COUNT(*) comes back as a Long, hence 0L.
        Assert.Equal(0L, Value("SELECT COUNT(*) FROM production"))
        Assert.Equal(10D, CDec(Value("SELECT itn_qty FROM item_stock WHERE itc_batch = 'SB1'")))
    End Sub

    <Fact>
    Public Sub ThePagesSearchCriteriaRunOnPostgreSql()
        ' Two productions a day apart; only 7 meets every condition below.
        Execute("INSERT INTO production (pm_no, pmd_date, ou_code, it_code, pmn_qty, pmc_batchno, pmd_expdate, prc_stcode_cssd) VALUES " &
                "('7', '2026-12-10 15:30', 'C1', 'K1', 2, 'KB7', '2027-01-31', 'ST1'), ('8', '2026-12-11 09:00', 'C1', 'K1', 1, 'KB8', '2027-01-31', 'ST2')")
        ' Criteria written as the page's search builds them; the test shows such text runs on
        ' PostgreSQL and selects production 7 alone.
        Dim criteria As String = " A.OU_CODE ='C1'and TRUNC (A.PMD_DATE) BETWEEN TO_DATE ('10/12/2026',  'dd-MM-yyyy hh24:mi:ss')  And TO_DATE ('10/12/2026',  'dd-MM-yyyy hh24:mi:ss')  " &
                                 "and A.IT_CODE LIKE '%K1%'   AND  A.PM_NO LIKE '%7%' and A.PRC_STCODE_CSSD LIKE '%ST1%'  "
        Dim dt As DataTable = New CssdBLL().GetProdcuctionItem(criteria)
        ' ITC_DESC and STC_DESC come through the joins, with K1 shown as Dressing Kit and ST1 as
        ' Autoclave.
        Assert.Equal("7 Dressing Kit Autoclave", String.Join("|", dt.AsEnumerable().Select(Function(r) $"{r("PM_NO")} {r("ITC_DESC")} {r("STC_DESC")}")))
    End Sub

    <Fact>
    Public Sub MedicinesAreFoundByNameElseByAliasInTheOutletsStock()
        Dim desc As String = ""
        Dim bll As New CssdBLL
        ' A match on the description leaves desc as passed in, here empty.
        Assert.Equal("G1", bll.StockConsumGetMedList("gauze", "C1", "", desc).Rows(0)("MedCode"))
        Assert.Equal("", desc)
        ' "cb" matches no description, so the alias search finds B1 and sets desc to "AL".
        Assert.Equal("B1", bll.StockConsumGetMedList("cb", "C1", "MC2", desc).Rows(0)("MedCode"))
        Assert.Equal("AL", desc)
        ' G1 is filtered out by a category it does not belong to, and P1 holds no stock of it, so
        ' both give no rows.
        Assert.Equal(0, bll.StockConsumGetMedList("gauze", "C1", "MC1", desc).Rows.Count)
        Assert.Equal(0, bll.StockConsumGetMedList("gauze", "P1", "", desc).Rows.Count)
    End Sub

End Class
