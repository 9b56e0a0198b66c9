Imports Npgsql
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The pharmacy store's data layer for purchase returns.
    ''' </summary>
    Public Class PharmacyStoreBLL

        Public Function GetInventorySettingsForHospital() As DataTable
            Return GetTable("SELECT hon_inventorydecimal, hon_decimal FROM ho_settings")
        End Function

        Public Function GetStoreParams(ByVal StoreCounter As String) As DataTable
            Return GetTable("SELECT psn_grnqtydecimal FROM store WHERE st_code = @p0", StoreCounter)
        End Function

        ''' <summary>
        ''' The inner join yields a row only when the store belongs to the given hospital; otherwise
        ''' the table is empty.
        ''' </summary>
        Public Function GetPurchaseOrderParameters(ByVal StoreCounter As String, ByVal HoCode As String) As DataTable
            Return GetTable("SELECT s.psc_supp_item, h.mhc_gst FROM store s JOIN hospital h ON h.ho_code = s.ho_code WHERE s.st_code = @p0 AND s.ho_code = @p1", StoreCounter, HoCode)
        End Function

        ''' <summary>
        ''' Reads the first row's hoc_stockadjval. If ho_settings has no row, GetValue returns
        ''' Nothing and the ToString call throws, while a null value gives an empty string.
        ''' </summary>
        Public Function GetHOCStockAdjvalParam() As String
            Return GetValue("SELECT hoc_stockadjval FROM ho_settings").ToString()
        End Function

        ''' <summary>
        ''' The store's next return number, six digits.
        ''' </summary>
        Public Function GetPurchaseRetNumber(ByVal StoreCounter As String) As String
            ' Takes the store's highest numeric pr_no and adds one: a highest of 000041 gives
            ' 000042, and a store with no returns gives 000001. The number is only read, not
            ' reserved; SavePurchaseReturn computes it again under a table lock.
            Return GetValue(NextNumberSql, StoreCounter).ToString()
        End Function

        ''' <summary>
        ''' The integer cast needs every pr_no of the store to be numeric text, or the query fails.
        ''' lpad both pads and cuts to six characters, so a value past 999999 comes back shortened.
        ''' </summary>
        Private Const NextNumberSql As String = "SELECT lpad((coalesce(max(pr_no::integer), 0) + 1)::text, 6, '0') FROM prmast WHERE st_code = @p0"

        ''' <summary>
        ''' 1 when the store's month of the date is closed for the module, else 0.
        ''' </summary>
        Public Function CheckMonthlyProcessExists(ByVal StoreCounter As String, ByVal _Date As Date, ByVal ModuleName As String) As Integer
            ' count(*) comes back as a bigint, hence CLng. Any count above zero becomes 1, so
            ' callers see only 0 or 1.
            Return If(CLng(GetValue(MonthClosedSql, StoreCounter, _Date, ModuleName)) > 0, 1, 0)
        End Function

        ''' <summary>
        ''' date_trunc maps the date to the first day of its month, so a date on the 17th matches
        ''' the row whose mcd_month is the 1st of that month.
        ''' </summary>
        Private Const MonthClosedSql As String = "SELECT count(*) FROM store_monthclose WHERE st_code = @p0 AND mcd_month = date_trunc('month', @p1::date)::date AND mcc_module = @p2"

        Public Function GetSupplierListofItem(ByVal ItemCode As String, ByVal BatchName As String) As DataTable
            Return GetTable("SELECT DISTINCT s.suc_name FROM itembatch b JOIN supplier s ON s.su_code = b.su_code WHERE b.it_code = @p0 AND b.itc_batchno = @p1 ORDER BY s.suc_name", ItemCode, BatchName)
        End Function

        ''' <summary>
        ''' The supplier's purchase bills in the store; Condition is SQL appended as given.
        ''' </summary>
        Public Function GRNloadPurchasebills(ByVal StoreCounter As String, ByVal SuCode As String, ByVal Condition As String) As DataTable
            ' Condition is pasted between the fixed filters and ORDER BY, so it must begin with
            ' AND or be empty, as btnImgLoadBill_Click builds it. Only StoreCounter and SuCode go
            ' as parameters, and the bill date comes back as dd/MM/yyyy text.
            Return GetTable("SELECT Purmast.puc_finyear, Purmast.puc_billno, to_char(Purmast.pud_billdate, 'dd/MM/yyyy') AS pud_billdate, Purmast.pu_no, Purmast.puc_slno, Purmast.puc_type, Purmast.amount" &
                " FROM purmast Purmast WHERE Purmast.st_code = @p0 AND Purmast.su_code = @p1 " & Condition & " ORDER BY Purmast.pud_billdate, Purmast.puc_slno", StoreCounter, SuCode)
        End Function

        ''' <summary>
        ''' The quantity and free quantity of the purchase line that the document names.
        ''' </summary>
        Public Function GetGRNQtyAndFreeQty(ByVal ItCode As String, ByVal DocNo As String, ByVal DocType As String, ByVal ItcSlno As String) As DataTable
            ' The line is found through its header: DocNo is matched on purmast.pu_no, DocType on
            ' puc_type, and ItcSlno picks the line. No match gives an empty table.
            Return GetTable("SELECT d.itn_qty AS qty, d.itn_free AS free FROM purdetl d JOIN purmast m ON m.puc_slno = d.puc_slno" &
                " WHERE d.it_code = @p0 AND m.pu_no = @p1 AND m.puc_type = @p2 AND d.itc_slno = @p3", ItCode, DocNo, DocType, ItcSlno)
        End Function

        ''' <summary>
        ''' The supplier's batches in the store that have expired by the return date, as grid lines
        ''' returning their whole stock.
        ''' </summary>
        Public Function GetPurchaseReturnExpiryDetails(ByVal SuCode As String, ByVal ReturnDate As Date, ByVal StoreCounter As String) As DataTable
            ' Tax and total are worked out in SQL and rounded to hon_decimal places: 10 units at a
            ' rate of 20 with 12 percent tax give 24 tax and 224 total. A batch expiring on the
            ' return date itself counts, and only batches with stock above zero come back. The
            ' CROSS JOIN repeats each batch once per ho_settings row.
            Return GetTable("SELECT b.it_code, i.itc_desc, b.itc_batchno AS itc_batch, to_char(b.itd_expdate, 'dd/MM/yyyy') AS itd_expdt, i.mcc_batchrqd," &
                " b.itn_qoh AS itn_qty, 0::numeric AS itn_fqty, i.itc_purtype AS itc_unit, b.itn_prate AS itn_rate, t.txn_per AS itn_taxper, t.txc_desc, t.txc_freeqtytax," &
                " t.txn_cgstratio AS cgstratio, t.txn_sgstratio AS sgstratio," &
                " round(b.itn_qoh * b.itn_prate * t.txn_per / 100, h.hon_decimal) AS itn_taxamt," &
                " round(b.itn_qoh * b.itn_prate * (100 + t.txn_per) / 100, h.hon_decimal) AS itn_totamnt," &
                " 'E' AS prc_rettype, b.su_code, b.itn_qoh AS itnbatch_qty, b.itc_doctype, b.itc_docno, to_char(b.itd_docdate, 'dd/MM/yyyy') AS itd_docdate, b.itc_slno," &
                " b.itn_prate, b.itn_qoh * b.itn_prate AS itn_prnstval, i.itc_purtype AS itn_purtype, i.itc_mrptype AS itn_mrptype, b.itn_mrprate, i.itn_strip, i.itn_pack," &
                " i.mcc_stockable, b.pdn_barcode, b.itn_originalmrp, i.tx_code, b.itn_qoh, 0 AS saved, 0 AS removed, t.txn_salper" &
                " FROM itembatch b JOIN item i ON i.it_code = b.it_code JOIN tax t ON t.tx_code = i.tx_code CROSS JOIN ho_settings h" &
                " WHERE b.st_code = @p0 AND b.su_code = @p1 AND b.itd_expdate <= @p2::date AND b.itn_qoh > 0 ORDER BY i.itc_desc, b.itc_batchno", StoreCounter, SuCode, ReturnDate)
        End Function

        ''' <summary>
        ''' On an IGST bill the prn_cgstamt column carries prn_igstamt instead, so readers use one
        ''' column for either kind of bill.
        ''' </summary>
        Public Function GetPurchaseReturnMaster(ByVal PrcSlno As String) As DataTable
            Return GetTable("SELECT s.suc_name, m.su_code, m.prc_billno, to_char(m.pud_billdate, 'dd/MM/yyyy') AS pud_billdate, m.prc_narr, m.prc_igstbill," &
                " CASE WHEN m.prc_igstbill = 'Y' THEN m.prn_igstamt ELSE m.prn_cgstamt END AS prn_cgstamt, m.prn_sgstamt, m.prc_type, m.prn_amount, m.prn_tax," &
                " m.pr_no, m.prd_date, m.prc_cancel FROM prmast m JOIN supplier s ON s.su_code = m.su_code WHERE m.prc_slno = @p0", PrcSlno)
        End Function

        ''' <summary>
        ''' The same IGST swap is made per line, and lines come back in prn_lineno order, the order
        ''' in which SavePurchaseReturn numbered them.
        ''' </summary>
        Public Function GetPurchaseReturnDetails(ByVal PrcSlno As String) As DataTable
            Return GetTable("SELECT i.itc_desc, d.itc_batchno, i.mcc_batchrqd, d.itd_expdate, d.prc_rettype, d.prn_qty, d.prn_free, d.itc_purtype, d.itn_prate, d.prn_taxper," &
                " CASE WHEN m.prc_igstbill = 'Y' THEN d.prn_igstamt ELSE d.prn_cgstamt END AS prn_cgstamt, d.prn_sgstamt, d.prn_taxamt, d.prn_amount" &
                " FROM prdetl d JOIN prmast m ON m.prc_slno = d.prc_slno JOIN item i ON i.it_code = d.it_code WHERE d.prc_slno = @p0 ORDER BY d.prn_lineno", PrcSlno)
        End Function

        ''' <summary>
        ''' The hospital's returns dated from FromDate to ToDate; a blank return number or supplier
        ''' matches any.
        ''' </summary>
        Public Function GetPurchaseReturnDataList(ByVal FromDate As Date, ByVal ToDate As Date, ByVal HoCode As String, ByVal RetNo As String, ByVal SuCode As String) As DataTable
            ' BETWEEN includes both end dates. An empty RetNo or SuCode makes its test true for
            ' every row; RetNo is compared to pr_no as text, so it must carry the six-digit
            ' padding.
            Return GetTable("SELECT m.prc_slno, m.pr_no, m.prd_date, m.prc_type, s.suc_name, m.prc_cancel FROM prmast m JOIN supplier s ON s.su_code = m.su_code" &
                " WHERE m.prd_date BETWEEN @p0::date AND @p1::date AND m.ho_code = @p2 AND (@p3 = '' OR m.pr_no = @p3) AND (@p4 = '' OR m.su_code = @p4)" &
                " ORDER BY m.prd_date, m.prc_slno", FromDate, ToDate, HoCode, RetNo, SuCode)
        End Function

        ''' <summary>
        ''' Stores the return with the store's next number and its lines that are not removed, and
        ''' takes their quantity and free quantity out of the batches' stock. Answers the new
        ''' 10-character serial, a message when the month is closed, or False on failure.
        ''' </summary>
        Public Function SavePurchaseReturn(ByVal Dto As PurchaseReturnDTO, ByVal ModuleName As String) As Object
            ' The result is a String serial, a String message or Boolean False, so callers must
            ' tell the two strings apart by their content. Any exception is logged and turns into
            ' False.
            Try
                Using con As NpgsqlConnection = OpenConnection()
                    Using tran As NpgsqlTransaction = con.BeginTransaction()
                        ' The closed-month test uses today's date, not a date from the DTO, and
                        ' runs inside the transaction. Returning here disposes the uncommitted
                        ' transaction, which rolls it back; nothing has been written yet.
                        If CLng(NewCommand(con, MonthClosedSql, {Dto.StCode, Date.Now.Date, ModuleName}).ExecuteScalar()) > 0 Then
                            Return "Month is closed, return cannot be saved"
                        End If
                        ' EXCLUSIVE mode blocks other writers to prmast until commit or rollback,
                        ' while plain reads still run. Two saves therefore cannot compute the same
                        ' return number.
                        NewCommand(con, "LOCK TABLE prmast IN EXCLUSIVE MODE", {}).ExecuteNonQuery()
                        ' The number is computed here under the lock, so it can differ from the
                        ' one the page showed from GetPurchaseRetNumber.
                        Dim PrNo As String = NewCommand(con, NextNumberSql, {Dto.StCode}).ExecuteScalar().ToString()
                        ' The serial comes from the prmast_slno sequence padded to ten characters,
                        ' so 1234 becomes 0000001234. Sequence values are not given back on
                        ' rollback, so failed saves leave gaps in the serials.
                        Dim PrcSlno As String = NewCommand(con, "SELECT lpad(nextval('prmast_slno')::text, 10, '0')", {}).ExecuteScalar().ToString()
                        ' prd_date is set by the database to current_date. A blank bill number or
                        ' purchase serial and a BillDate of Date.MinValue are stored as NULL;
                        ' InterStateGST becomes Y or N in prc_igstbill.
                        NewCommand(con, "INSERT INTO prmast (prc_slno, st_code, ho_code, pr_no, prd_date, su_code, prc_billno, pud_billdate, puc_slno, prc_narr, prc_type," &
                            " prn_amount, prn_tax, prn_cgstamt, prn_sgstamt, prn_igstamt, prc_igstbill, prc_regsupplier, uc_code)" &
                            " VALUES (@p0, @p1, @p2, @p3, current_date, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17)",
                            {PrcSlno, Dto.StCode, Dto.MultiHospitalCode, PrNo, Dto.MastSuCode, NullIfBlank(Dto.BillNo), If(Dto.BillDate = Date.MinValue, Nothing, CObj(Dto.BillDate)),
                             NullIfBlank(Dto.PucSlno), Dto.Narration, Dto.Prc_Type, Dto.PrnAmount, Dto.PrnTax, Dto.CGSTAMT, Dto.SGSTAMT, Dto.IGSTAMT,
                             If(Dto.InterStateGST, "Y", "N"), Dto.RegisteredSupplier, Dto.UserCode}).ExecuteNonQuery()
                        ' Only kept lines are counted, so they are numbered 1, 2, 3 without gaps
                        ' even when removed lines sit between them.
                        Dim LineNo As Integer = 0
                        ' PurchaseRetDetl must not be Nothing. Removed lines are neither stored
                        ' nor taken out of stock.
                        For Each Line As PurchaseReturnDetlDTO In Dto.PurchaseRetDetl.FindAll(Function(a) a.Removed = False)
                            LineNo += 1
                            NewCommand(con, "INSERT INTO prdetl (prc_slno, prn_lineno, it_code, itc_batchno, itd_expdate, prc_rettype, prn_qty, prn_free, itc_purtype, itn_prate," &
                                " prn_prnstval, prn_taxper, prn_taxamt, prn_amount, prn_cgstper, prn_sgstper, prn_igstper, prn_cgstamt, prn_sgstamt, prn_igstamt," &
                                " itc_doctype, itc_docno, itd_docdate, itc_slno, tx_code)" &
                                " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24)",
                                {PrcSlno, LineNo, Line.ItCode, Line.Batchno, If(Line.ExpDate = Date.MinValue, Nothing, CObj(Line.ExpDate)), Line.RtnType, Line.Qty, Line.FreeQty,
                                 Line.PurType, Line.PRate, Line.PRNSTVAL, Line.TaxPer, Line.TaxAmt, Line.Amount, Line.Cper, Line.Sper, Line.Iper, Line.Camt, Line.Samt, Line.Iamt,
                                 Line.DocType, Line.DocNo, If(Line.DocDate = Date.MinValue, Nothing, CObj(Line.DocDate)), Line.ItcSlno, Line.TaxCode}).ExecuteNonQuery()
                            ' Stock falls by quantity plus free quantity: 10 returned with 2 free
                            ' lowers the batch by 12. If no batch matches the store, item and
                            ' batch number, no row changes and the save goes on.
                            NewCommand(con, "UPDATE itembatch SET itn_qoh = itn_qoh - @p0 WHERE st_code = @p1 AND it_code = @p2 AND itc_batchno = @p3",
                                {Line.Qty + Line.FreeQty, Dto.StCode, Line.ItCode, Line.Batchno}).ExecuteNonQuery()
                        Next
                        ' The commit comes only after the header and every line. An exception
                        ' before this point leaves the transaction uncommitted, Using rolls it
                        ' back, and the Catch returns False.
                        tran.Commit()
                        Return PrcSlno
                    End Using
                End Using
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SavePurchaseReturn , Exception: " & ex.Message, ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Marks the return cancelled with the reason and puts its goods back into the batches'
        ''' stock. True when cancelled, False when there is no such return, or a message.
        ''' </summary>
        Public Function CancelPurchaseReturn(ByVal PrcSlno As String, ByVal StoreCounter As String, ByVal PrNo As String, ByVal Reason As String) As Object
            ' There is no Try here, so a database error reaches the caller as an exception.
            Using con As NpgsqlConnection = OpenConnection()
                Using tran As NpgsqlTransaction = con.BeginTransaction()
                    ' FOR UPDATE locks the header row until the transaction ends, so two cancels
                    ' of the same return run one after the other and the second sees Y. All three
                    ' keys must match; otherwise ExecuteScalar gives Nothing.
                    Dim Cancelled As Object = NewCommand(con, "SELECT prc_cancel FROM prmast WHERE prc_slno = @p0 AND st_code = @p1 AND pr_no = @p2 FOR UPDATE",
                        {PrcSlno, StoreCounter, PrNo}).ExecuteScalar()
                    If Cancelled Is Nothing Then Return False
                    If Cancelled.ToString() = "Y" Then Return "This return is already cancelled"
                    NewCommand(con, "UPDATE prmast SET prc_cancel = 'Y', prc_cancelreason = @p1, prd_canceldate = now() WHERE prc_slno = @p0", {PrcSlno, Reason}).ExecuteNonQuery()
                    ' Lines are summed per item and batch first, because UPDATE ... FROM applies
                    ' only one joined row to each target row. Lines of 5+1 and 3+0 for one batch
                    ' add back 9 at once.
                    NewCommand(con, "UPDATE itembatch b SET itn_qoh = b.itn_qoh + r.qty FROM (SELECT it_code, itc_batchno, sum(prn_qty + prn_free) AS qty FROM prdetl" &
                        " WHERE prc_slno = @p0 GROUP BY it_code, itc_batchno) r WHERE b.st_code = @p1 AND b.it_code = r.it_code AND b.itc_batchno = r.itc_batchno",
                        {PrcSlno, StoreCounter}).ExecuteNonQuery()
                    tran.Commit()
                    Return True
                End Using
            End Using
        End Function

        ''' <summary>
        ''' VB's Trim of Nothing gives an empty string, so Nothing and all-blank text both become
        ''' Nothing, stored as NULL. Any other value is returned untrimmed.
        ''' </summary>
        Private Function NullIfBlank(ByVal Value As String) As Object
            Return If(Len(Trim(Value)) = 0, Nothing, Value)
        End Function

    End Class

End Namespace
