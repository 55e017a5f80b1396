Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    Public Class MedProductionBLL

        ''' <summary>
        ''' pm_no is text, so the highest value is taken after casting to integer. With '9' and '10'
        ''' stored this gives 11, whereas comparing the text would pick '9'. An empty table gives 0
        ''' + 1 = 1, and a pm_no that is not an integer makes the cast fail.
        ''' </summary>
        Private Const NextNoSql As String = "SELECT COALESCE(MAX(CAST(pm_no AS integer)), 0) + 1 FROM production"

        ' The number the next Save will give.
        Public Function GetProductNo() As String
            ' This is only a preview. Save reads the number again inside its own transaction, so
            ' another save in between can shift it.
            Return Convert.ToString(Scalar(NextNoSql))
        End Function

        ' Each ingredient of the kit, its quantity per kit times the kits asked, taken from the outlet's
        ' batches earliest expiry first: a row per batch used. errMsg names the ingredients short of stock.
        Public Function GetProductIngredients(ByVal productCode As String, ByVal outletCode As String, ByVal quantity As Double, ByRef errMsg As String) As DataTable
            ' The LEFT JOIN on stock keeps an ingredient with no positive stock in the outlet as
            ' one row with null batch fields, so it still reaches the shortage check. The ORDER BY
            ' keeps each ingredient's rows together, earliest expiry first. quantity is passed as
            ' Decimal so need stays numeric.
            Dim dt As DataTable = GetTable("SELECT K.it_code AS ""MedicineCode"", I.itc_desc AS ""Medicine"", C.mcc_desc AS ""MedCategory"", " &
                "K.kin_qty * @p2 AS need, S.su_code AS ""SupplierCode"", S.itc_docno AS ""DOCNO"", to_char(S.itd_docdt, 'DD/MM/YYYY') AS ""DOCDT"", " &
                "S.itc_doctype AS ""DOCTYPE"", S.itc_slno AS ""ITC_SLNO"", S.itc_purtype AS ""PurchaseType"", S.itn_prate AS ""Rate"", " &
                "S.itn_mrp AS ""MRP"", S.itc_mrptype AS ""MRPTYPE"", S.itn_strip AS ""Strip"", S.itn_pack AS ""PACK"", S.tx_code AS ""TAXCODE"", " &
                "S.itc_batch AS ""Batch"", to_char(S.itd_expdate, 'DD/MM/YYYY') AS ""ExpiryDate"", S.itn_qty AS ""ITN_QTY"" " &
                "FROM kit_ingredient K JOIN item I ON I.it_code = K.it_code LEFT JOIN med_category C ON C.mc_code = I.mc_code " &
                "LEFT JOIN item_stock S ON S.it_code = K.it_code AND S.ou_code = @p1 AND S.itn_qty > 0 " &
                "WHERE K.kit_code = @p0 ORDER BY I.itc_desc, K.it_code, S.itd_expdate, S.itc_batch",
                productCode, Convert.ToString(outletCode), CDec(quantity))
            ' Clone copies the columns but no rows. The added columns hold the quantity drawn from
            ' each batch and the row state the page tracks.
            Dim result As DataTable = dt.Clone()
            result.Columns.Add("Qty", GetType(Decimal))
            result.Columns.Add("LOOSE", GetType(Decimal))
            result.Columns.Add("ChkStatus", GetType(String))
            result.Columns.Add("Saved", GetType(Integer))
            result.Columns.Add("Removed", GetType(Integer))
            result.Columns.Add("Edited", GetType(Integer))
            Dim shortOf As New List(Of String)
            ' GroupBy keeps the order in which ingredients first appear and the SQL order of rows
            ' within each group, so batches are visited earliest expiry first.
            For Each ingredient In dt.AsEnumerable().GroupBy(Function(r) CStr(r("MedicineCode")))
                ' need is the same on every row of an ingredient, so the first row's value serves
                ' for all of them.
                Dim need As Decimal = CDec(ingredient.First()("need"))
                For Each batch As DataRow In ingredient
                    ' The loop stops once the need is met, or at the null-batch row of an
                    ' ingredient with no stock. Any later batches are left out.
                    If need <= 0 OrElse IsDBNull(batch("Batch")) Then Exit For
                    ' Each batch gives all it holds or just what is still needed. For example, 3
                    ' kits at 2 of G1 per kit need 6: GB2 holds 3, so 3 are taken and need drops
                    ' to 3; GB1 holds 5, so 3 are taken and need reaches 0.
                    Dim take As Decimal = Math.Min(need, CDec(batch("ITN_QTY")))
                    result.ImportRow(batch)
                    ' ImportRow appends a copy of the row, so the last row of result is the one
                    ' just added.
                    Dim row As DataRow = result.Rows(result.Rows.Count - 1)
                    row("Qty") = take
                    row("LOOSE") = 0
                    ' A new row starts unchecked and not saved, removed or edited.
                    row("ChkStatus") = "N"
                    row("Saved") = 0
                    row("Removed") = 0
                    row("Edited") = 0
                    need -= take
                Next
                ' A remainder above zero means the outlet is short. The rows already taken stay in
                ' the result, so the caller gets what stock there is along with the message.
                ' Apostrophes are removed from the name.
                If need > 0 Then shortOf.Add(CStr(ingredient.First()("Medicine")).Replace("'", ""))
            Next
            ' need is removed, so callers see the query's other columns plus the six added ones.
            result.Columns.Remove("need")
            ' errMsg is set only on a shortage and never cleared, so a caller should pass it in
            ' empty. Names are joined in ingredient order, for example "Insufficient stock for
            ' Gauze Pad, Suture Set".
            If shortOf.Count > 0 Then errMsg = "Insufficient stock for " & String.Join(", ", shortOf)
            Return result
        End Function

        ' Records the production and its ingredients, takes the ingredients off their batches and
        ' puts the kits into the outlet's stock under the new batch, in one transaction.
        Public Function Save(ByVal objProduct As MedProductionDto, ByVal productionType As String) As String
            ' Every statement below shares one connection and one transaction. Leaving the Using
            ' without Commit, as the exception below does, disposes the transaction, which rolls
            ' back all of its inserts and updates.
            Using con = Connect(), tx = con.BeginTransaction()
                ' Because the number is read inside the transaction, it is the one both stored and
                ' returned.
                Dim pmNo As String = Convert.ToString(Command(con, tx, NextNoSql, {}).ExecuteScalar())
                With objProduct
                    ' productionType goes into prc_stcode_cssd and pmc_cssdstatus starts as 'N'.
                    ' pmd_date takes the database's local time, and only the date part of the
                    ' expiry is stored.
                    Command(con, tx, "INSERT INTO production (pm_no, pmd_date, ou_code, it_code, pmn_qty, pmc_batchno, pmd_expdate, pmn_mrp, " &
                            "pmc_mrptype, pmn_rate, prc_stcode_cssd, pmc_cssdstatus, us_code, mh_code) " &
                            "VALUES (@p0, LOCALTIMESTAMP, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, 'N', @p10, @p11)",
                            {pmNo, .OutletCode, .ProductMedCode, .Quantity, .BatchNo, .ExpiryDate.Date, .Mrp, .MrpType, .ProductRate,
                             productionType, .UserCode, .MedProMH_Code}).ExecuteNonQuery()
                    ' Removed entries are neither recorded nor taken off stock.
                    For Each ing As MedIngredientsDto In .IngredientsList.Where(Function(i) Not i.IsRemoved)
                        Command(con, tx, "INSERT INTO production_ingredient (pm_no, it_code, itc_batch, itd_expdate, itn_qty, itn_rate, itn_mrp, " &
                                "itc_mrptype, itc_doctype, itc_docno, itd_docdt, itc_slno, su_code, tx_code, itc_purtype, itn_strip, itn_pack, mh_code) " &
                                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17)",
                                {pmNo, ing.IngredientMedCode, ing.BatchNo, ing.ExpiryDate.Date, ing.Quantity, ing.Rate, ing.Mrp, ing.MrpType,
                                 ing.DocType, ing.DocNo, ing.DocDate.Date, ing.ItscSlno, ing.SupplierCode, ing.TaxCode, ing.PurchaseType,
                                 ing.Strip, ing.Pack, ing.MedInc_MH_Code}).ExecuteNonQuery()
                        ' The itn_qty >= @p0 guard makes the update touch no row when the batch
                        ' holds less than asked, and a missing batch also touches none. Any count
                        ' other than exactly one aborts the whole save.
                        If Command(con, tx, "UPDATE item_stock SET itn_qty = itn_qty - @p0 WHERE ou_code = @p1 AND it_code = @p2 AND itc_batch = @p3 AND itn_qty >= @p0",
                                   {ing.Quantity, .OutletCode, ing.IngredientMedCode, ing.BatchNo}).ExecuteNonQuery() <> 1 Then
                            Throw New InvalidOperationException("Stock of " & ing.IngredientMedCode & " batch " & ing.BatchNo & " is short")
                        End If
                    Next
                    ' The kits go into the outlet's stock as a new batch row with doc type 'KP'.
                    ' The production number becomes the doc number and the product rate becomes
                    ' the purchase rate.
                    Command(con, tx, "INSERT INTO item_stock (ou_code, it_code, itc_batch, itd_expdate, itn_qty, itn_prate, itn_mrp, itc_mrptype, " &
                            "itc_doctype, itc_docno, itd_docdt) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, 'KP', @p8, CURRENT_DATE)",
                            {.OutletCode, .ProductMedCode, .BatchNo, .ExpiryDate.Date, .Quantity, .ProductRate, .Mrp, .MrpType, pmNo}).ExecuteNonQuery()
                End With
                tx.Commit()
                Return pmNo
            End Using
        End Function

    End Class

End Namespace
