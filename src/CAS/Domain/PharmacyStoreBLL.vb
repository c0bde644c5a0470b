Namespace Cylaza.Mediware.CAS.Domain

    Public Class PharmacyStoreBLL

        ''' <summary>
        ''' Reads the "Pharmacy" connection string from configuration. The null-conditional gives
        ''' Nothing only when that entry is absent, and only then is the PHARMACY_DB environment
        ''' variable used.
        ''' </summary>
        Private Function ConnStr() As String
            Return If(Configuration.ConfigurationManager.ConnectionStrings("Pharmacy")?.ConnectionString, Environment.GetEnvironmentVariable("PHARMACY_DB"))
        End Function

        ' values become the parameters @p0, @p1, ...
        Private Function Command(ByVal sql As String, ByVal cn As Npgsql.NpgsqlConnection, ByVal values() As Object) As Npgsql.NpgsqlCommand
            ' AddWithValue lets each value's .NET type choose the database type. An empty values
            ' array adds no parameters.
            Dim cmd As New Npgsql.NpgsqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            Return cmd
        End Function

        Private Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As Data.DataTable
            Dim dt As New Data.DataTable
            ' Fill opens the closed connection itself and closes it again afterwards, so callers
            ' pass only SQL and values. With no matching rows the table comes back empty but still
            ' has its columns.
            Using da As New Npgsql.NpgsqlDataAdapter(Command(sql, New Npgsql.NpgsqlConnection(ConnStr()), values))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Public Function GetInventorySettingsForHospital() As Data.DataTable
            ' Returns at most one row holding the two decimal-place settings.
            Return GetTable("SELECT hon_inventorydecimal, hon_decimal FROM hospitalsettings LIMIT 1")
        End Function

        Public Function GetStoreParams(ByVal store As String) As Data.DataTable
            Return GetTable("SELECT * FROM storeparam WHERE st_code = @p0", store)
        End Function

        Public Function GetPurchaseOrderParameters(ByVal store As String, ByVal hoCode As String) As Data.DataTable
            Return GetTable("SELECT psc_supp_item FROM purchaseparam WHERE st_code = @p0 AND ho_code = @p1", store, hoCode)
        End Function

        Public Function GetPurchaseClaimNumber(ByVal store As String) As String
            ' Shows the next claim number without taking it: the prefix followed by the counter
            ' padded to six digits. Prefix "PC" with counter 42 gives "PC000042". With no
            ' storeparam row for the store the result is "".
            Dim dt As Data.DataTable = GetTable("SELECT psc_claimprefix || lpad(psn_claimno::text, 6, '0') FROM storeparam WHERE st_code = @p0", store)
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0), "")
        End Function

        ' Takes the store's claim number (row locked by the UPDATE) and answers the new claim's PCC_SLNO.
        Public Function SavePurchaseClaim(ByVal dto As Core.PurchaseClaimDTO, ByVal mode As String) As Object
            Using cn As New Npgsql.NpgsqlConnection(ConnStr())
                cn.Open()
                Using tx As Npgsql.NpgsqlTransaction = cn.BeginTransaction()
                    ' RETURNING sees the counter after the increment, so subtracting 1 gives the
                    ' number this claim takes. A counter of 42 becomes 43 and the claim gets
                    ' prefix plus "000042", the same value GetPurchaseClaimNumber showed. If no
                    ' storeparam row matches, n is empty, no master row is inserted and slno is
                    ' Nothing.
                    Dim slno As Object = Command("WITH n AS (UPDATE storeparam SET psn_claimno = psn_claimno + 1 WHERE st_code = @p0" &
                        " RETURNING psc_claimprefix || lpad((psn_claimno - 1)::text, 6, '0') AS pc_no)" &
                        " INSERT INTO purclaimast (st_code, su_code, pcc_cacr, pcc_desc, pcn_amount, pcc_user, ho_code, pc_no)" &
                        " SELECT @p0, @p1, @p2, @p3, @p4, @p5, @p6, pc_no FROM n RETURNING pcc_slno", cn,
                        {dto.StoreCode, dto.SupplierCode, dto.CreditOrCash, dto.PurClaimDesc, dto.PurClaimTotalAmnt, dto.UserCode, dto.HoCode}).ExecuteScalar()
                    ' Line numbers count only kept lines. With three details where the second is
                    ' Removed, the stored lines are 1 and 2.
                    Dim line As Integer = 0
                    For Each d As Core.PurchaseClaimDetailDTO In dto.PurchaseClaimDetail.Where(Function(x) Not x.Removed)
                        line += 1
                        ' Enumerable.Range(0, 27) produces @p0 to @p26. The 27 values below bind
                        ' by position, so they must keep the same order as the 27 column names.
                        Command("INSERT INTO purclaimdet (pcc_slno, pdn_lineno, it_code, itc_batchno, itd_expdate, pdn_qty, prc_rettype, pdn_rate, pdn_pcnstval," &
                            " pdn_taxper, pdn_taxamt, pdn_amount, su_code, itc_doctype, itc_docno, itd_docdate, itc_slno, itc_purtype, pdc_mrptype, pdn_mrp," &
                            " pdn_prate, pdn_strip, pdn_pack, tx_code, pdn_originalmrp, pdn_barcode, pdn_qoh) VALUES (" &
                            String.Join(", ", Enumerable.Range(0, 27).Select(Function(i) "@p" & i)) & ")", cn,
                            {slno, line, d.ItemCode, d.BatchNo, d.ExpDate, d.Qty, d.PurClaimRetType, d.Rate, d.PCNSTVAL,
                             d.TaxPercent, d.TaxAmount, d.Amount, d.DetSupplierCode, d.DocType, d.DocNo, d.DocDate, d.ItemSlno, d.PurchaseType, d.MrpType, d.Mrp,
                             d.PurchaseRate, d.Strip, d.Pack, d.TaxCode, d.OriginalMrp, d.BarCode, d.Qoh}).ExecuteNonQuery()
                    Next
                    ' If any insert throws, Commit is never reached and disposing the transaction
                    ' rolls back the counter increment, the master row and any inserted lines
                    ' together.
                    tx.Commit()
                    Return slno
                End Using
            End Using
        End Function

        Public Function GetPurchaseClaimMaster(ByVal slno As String) As Data.DataTable
            ' Inner join: a claim whose supplier row is missing comes back as an empty table.
            Return GetTable("SELECT s.suc_name, m.pcc_desc, m.pcc_cacr, m.pcn_amount, m.pc_no, m.pcd_date" &
                " FROM purclaimast m JOIN supplier s ON s.su_code = m.su_code WHERE m.pcc_slno = @p0", slno)
        End Function

        Public Function GetPurchaseClaimDetails(ByVal slno As String) As Data.DataTable
            ' The LEFT JOIN keeps lines whose item row is missing, with itc_desc as DBNull. ORDER
            ' BY pdn_lineno returns the lines in the order they were saved.
            Return GetTable("SELECT i.itc_desc, d.itc_slno, d.it_code, d.itc_docno, d.itc_doctype, d.itc_batchno, d.itd_expdate, d.pdn_qty, d.itc_purtype," &
                " d.pdn_rate, d.pdn_taxper, d.pdn_taxamt, d.pdn_amount, d.prc_rettype" &
                " FROM purclaimdet d LEFT JOIN item i ON i.it_code = d.it_code WHERE d.pcc_slno = @p0 ORDER BY d.pdn_lineno", slno)
        End Function

        ' extraWhere is SQL built by the page, naming the tables purclaimast and Supplier
        Public Function GetPurchaseClaimList(ByVal store As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal extraWhere As String) As Data.DataTable
            ' extraWhere is appended directly after the date range, so it must be empty or start
            ' with " AND". BETWEEN includes both end dates. The highest pcc_slno, the newest
            ' claim, comes first.
            Return GetTable("SELECT purclaimast.pc_no, purclaimast.pcd_date, Supplier.suc_name, purclaimast.pcc_cacr, purclaimast.pcn_amount," &
                " purclaimast.pcc_cancel, purclaimast.pcc_slno FROM purclaimast JOIN supplier ON Supplier.su_code = purclaimast.su_code" &
                " WHERE purclaimast.st_code = @p0 AND purclaimast.pcd_date BETWEEN @p1 AND @p2" & extraWhere &
                " ORDER BY purclaimast.pcc_slno DESC", store, fromDate, toDate)
        End Function

        Public Function GetSupplierListofItem(ByVal itemCode As String, ByVal batch As String) As Data.DataTable
            ' DISTINCT with ORDER BY lists each supplier name once, in alphabetical order, for
            ' suppliers that have a grndetail row with this item and batch.
            Return GetTable("SELECT DISTINCT s.suc_name FROM grndetail g JOIN supplier s ON s.su_code = g.su_code" &
                " WHERE g.it_code = @p0 AND g.itc_batchno = @p1 ORDER BY s.suc_name", itemCode, batch)
        End Function

        Public Function CancelPurchaseClaim(ByVal slno As String, ByVal store As String, ByVal reason As String) As Object
            ' The pcc_cancel = 'N' condition lets a claim be cancelled only once. RETURNING yields
            ' a row only when a row changed, so zero rows means an unknown serial, another store's
            ' claim, or a claim already cancelled.
            If GetTable("UPDATE purclaimast SET pcc_cancel = 'Y', pcc_cancelreason = @p2" &
                " WHERE pcc_slno = @p0 AND st_code = @p1 AND pcc_cancel = 'N' RETURNING pcc_slno", slno, store, reason).Rows.Count = 0 Then
                Return "Claim not found or already cancelled"
            End If
            ' Success returns the Boolean True and failure returns a message String, so callers
            ' must check which one they got before using the result.
            Return True
        End Function

    End Class

End Namespace
