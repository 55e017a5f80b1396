Namespace Cylaza.Mediware.CAS.Domain

    Public Class CssdBLL

        Public Function GetSteralitionProductionTypes() As DataTable
            ' The quoted upper-case aliases keep the DataTable column names exactly as written,
            ' because PostgreSQL folds unquoted names to lower case.
            Return GetTable("SELECT st_code AS ""ST_CODE"", stc_desc AS ""STC_DESC"" FROM sterilization_type ORDER BY stc_desc")
        End Function

        ' How many productions carry this batch number.
        Public Function ConfirmBatchDuplication(ByVal batchNo As String) As Integer
            ' Npgsql returns COUNT(*) as a 64-bit value, and CInt narrows it. Save writes
            ' pmc_batchno, so any count above zero means the batch number is already used.
            Return CInt(Scalar("SELECT COUNT(*) FROM production WHERE pmc_batchno = @p0", batchNo))
        End Function

        ' The kits: items made of ingredients.
        Public Function GetCSSDProducts(ByVal filter As String) As DataTable
            ' ILIKE matches the filter anywhere in the description without regard to case. Only
            ' items that appear as kit_code in kit_ingredient are listed, and an empty filter
            ' lists every kit.
            Return GetTable("SELECT it_code AS ""IT_CODE"", itc_desc AS ""ITC_DESC"", itn_originalmrp AS ""ITN_ORIGINALMRP"", " &
                            "itn_mrp AS ""ITN_MRP"", itc_mrptype AS ""ITC_MRPTYPE"" FROM item I WHERE itc_desc ILIKE '%' || @p0 || '%' " &
                            "AND EXISTS (SELECT 1 FROM kit_ingredient K WHERE K.kit_code = I.it_code) ORDER BY itc_desc", Trim(filter))
        End Function

        ' Items in the outlet's stock, of the category when one is given, matched by name or else by alias (desc = "AL").
        Public Function StockConsumGetMedList(ByVal filter As String, ByVal outletCode As String, ByVal categoryCode As String, ByRef desc As String) As DataTable
            ' The {0} slot only ever receives the fixed column names itc_desc or itc_alias from
            ' the two calls below. @p1 = '' lets an empty category drop that test, and an item
            ' needs positive stock in the outlet to appear.
            Dim sql As String = "SELECT I.it_code AS ""MedCode"", I.itc_desc AS ""MedDesc"", I.mc_code AS ""MC_CODE"", C.mcc_desc AS ""MCC_DESC"", " &
                                "I.itc_alias AS ""Itc_Alias"", I.itc_consumable AS ""CONSUMABLE"" FROM item I JOIN med_category C ON C.mc_code = I.mc_code " &
                                "WHERE (@p1 = '' OR I.mc_code = @p1) AND EXISTS (SELECT 1 FROM item_stock S WHERE S.it_code = I.it_code " &
                                "AND S.ou_code = @p2 AND S.itn_qty > 0) AND I.{0} ILIKE '%' || @p0 || '%' ORDER BY I.itc_desc"
            ' Values bind in the order filter, category, outlet, which makes them @p0, @p1 and
            ' @p2.
            Dim dt As DataTable = GetTable(String.Format(sql, "itc_desc"), Trim(filter), Convert.ToString(categoryCode), outletCode)
            ' The alias search runs only when the name search finds nothing. For example, "cb"
            ' matches no description but matches B1's alias, so desc becomes "AL".
            If dt.Rows.Count = 0 Then
                dt = GetTable(String.Format(sql, "itc_alias"), Trim(filter), Convert.ToString(categoryCode), outletCode)
                ' desc is only ever set here. A successful name search leaves it as the caller
                ' passed it in.
                If dt.Rows.Count > 0 Then desc = "AL"
            End If
            Return dt
        End Function

        ' The item's batches in the outlet's stock, earliest expiry first.
        Public Function GetBatchList(ByVal itemCode As String, ByVal outletCode As String, ByVal batchNo As String) As DataTable
            ' row_number uses the same expiry-then-batch order as the ORDER BY, so lblSlNo counts
            ' 1, 2, ... down the list. An empty batchNo lists every batch with stock, for example
            ' G1's GB2 (31/03/2027) before GB1 (30/06/2027). Dates come back as dd/MM/yyyy text.
            Return GetTable("SELECT row_number() OVER (ORDER BY S.itd_expdate, S.itc_batch) AS ""lblSlNo"", S.itc_batch AS ""batch"", " &
                            "to_char(S.itd_expdate, 'DD/MM/YYYY') AS ""Itd_Expdate"", S.itn_qty AS ""Itn_Qty"", I.mc_code AS ""mc_code"", " &
                            "C.mcc_desc AS ""mcc_desc"", I.it_code AS ""it_code"", I.itc_desc AS ""itc_desc"", S.itc_doctype AS ""itc_doctype"", " &
                            "S.itc_docno AS ""itc_docno"", S.itc_slno AS ""itc_slno"", S.txn_salper AS ""TXN_SALPER"", S.itc_purtype AS ""Itc_Purtype"", " &
                            "S.itn_prate AS ""Itn_Prate"", S.itn_mrp AS ""Itn_Mrp"", S.itn_strip AS ""Itn_Strip"", S.itn_pack AS ""Itn_Pack"", " &
                            "S.tx_code AS ""Tx_Code"", S.itc_mrptype AS ""Itc_Mrptype"", to_char(S.itd_docdt, 'DD/MM/YYYY') AS ""itd_docdt"", " &
                            "S.su_code AS ""Su_Code"" FROM item_stock S JOIN item I ON I.it_code = S.it_code LEFT JOIN med_category C ON C.mc_code = I.mc_code " &
                            "WHERE S.it_code = @p0 AND S.ou_code = @p1 AND (@p2 = '' OR S.itc_batch = @p2) AND S.itn_qty > 0 " &
                            "ORDER BY S.itd_expdate, S.itc_batch", itemCode, Convert.ToString(outletCode), Convert.ToString(batchNo))
        End Function

        ' Productions matching the page's criteria on the production table, alias A.
        Public Function GetProdcuctionItem(ByVal strCriteria As String) As DataTable
            Return GetTable("SELECT A.pm_no AS ""PM_NO"", A.pmd_date AS ""PMD_DATE"", A.pmd_expdate AS ""PMD_EXPDATE"", I.itc_desc AS ""ITC_DESC"", " &
                            "A.pmn_qty AS ""PMN_QTY"", A.pmc_batchno AS ""PMC_BATCHNO"", T.stc_desc AS ""STC_DESC"", A.pmn_mrp AS ""PMN_MRP"", " &
                            "A.pmc_cssdstatus AS ""PMC_CSSDSTATUS"" FROM production A JOIN item I ON I.it_code = A.it_code " &
                            "LEFT JOIN sterilization_type T ON T.st_code = A.prc_stcode_cssd WHERE " & strCriteria & " ORDER BY A.pmd_date DESC, A.pm_no DESC")
        End Function

    End Class

End Namespace
