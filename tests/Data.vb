' The tests' own rows: each Store is a fresh store with its own suppliers, items and received batches.
Public Class Store
    Public Shared ReadOnly Conn As String = If(Environment.GetEnvironmentVariable("PHARMACY_DB"), "Host=127.0.0.1;Port=5432;Database=pharmacy;Username=pharmacy;Password=pharmacy")
    Public Code As String = NewCode("T"), Sup1 As String = NewCode("S"), Sup2 As String = NewCode("S")
    Public Item As String = NewCode("I"), Item2 As String = NewCode("J")

    Shared Function NewCode(ByVal head As String) As String
        Return head & Guid.NewGuid().ToString("N").Substring(0, 9).ToUpper()
    End Function

    Public Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As Data.DataTable
        Dim dt As New Data.DataTable
        Using cn As New Npgsql.NpgsqlConnection(Conn), cmd As New Npgsql.NpgsqlCommand(sql, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            cn.Open()
            dt.Load(cmd.ExecuteReader())
        End Using
        Return dt
    End Function

    ' Batches: (item, batch, supplier, GRN line, rate, tax %). Batch B1 of Item came from both suppliers.
    Public Sub New()
        Rows("INSERT INTO hospitalsettings SELECT 2, 2 WHERE NOT EXISTS (SELECT 1 FROM hospitalsettings)")
        Rows("INSERT INTO storeparam VALUES (@p0, 0, @p0, 1); INSERT INTO purchaseparam VALUES (@p0, 'HO1', 'N')", Code)
        Rows("INSERT INTO supplier VALUES (@p0, @p0 || ' Traders'), (@p1, @p1 || ' Pharma')", Sup1, Sup2)
        Rows("INSERT INTO item VALUES (@p0, 'Paracetamol ' || @p0, 'Y', 'Y'), (@p1, 'Amoxicillin ' || @p1, 'Y', 'Y')", Item, Item2)
        For Each b In {({Item, "B1", Sup1, "1", "10.50", "5"}), ({Item, "B2", Sup1, "2", "4", "0"}), ({Item2, "B3", Sup2, "3", "20", "12"}), ({Item, "B1", Sup2, "4", "11", "5"})}
            Rows("INSERT INTO grndetail VALUES ('GRN', @p0, @p1, current_date - 30, @p0, @p2, @p3, @p4, current_date + 365, 'N'," &
                 " @p5::numeric, @p5::numeric, 0, 'M', 15, 15, 10, 1, 'T5', @p6::numeric, 0, '', 100, 80)",
                 Code, b(3), b(2), b(0), b(1), b(4), b(5))
        Next
    End Sub

    ' The entry row's fields as the item-wise search fills them for a batch (GRN line 1..4), and the quantity typed.
    Public Function Pick(ByVal page As Browser, ByVal line As Integer, ByVal qty As String) As Double
        Dim r = Rows("SELECT g.*, i.itc_desc, to_char(itd_expdate, 'DD/MM/YYYY') AS exp, to_char(itd_docdate, 'DD/MM/YYYY') AS docdt" &
                     " FROM grndetail g JOIN item i USING (it_code) WHERE itc_docno = @p0 AND itc_slno = @p1", Code, CStr(line)).Rows(0)
        Dim tax As Double = Math.Round(Val(qty) * r("itn_rate") * r("itn_taxper") / 100, 2), amt As Double = Math.Round(Val(qty) * r("itn_rate") + tax, 2)
        Dim f() As Object = {"hidFooterItemCode", r("it_code"), "txtFooterItemDesc", r("itc_desc"), "txtFooterBatchName", r("itc_batchno"),
            "hidFooterBatchCode", r("itc_batchno"), "txtFooterExpDate", r("exp"), "hidFooterExpDate", r("exp"),
            "txtFooterQty", qty, "txtFooterRate", r("itn_rate"), "hidfooterpcnstval", r("itn_pcnstval"),
            "txtFooterTaxPer", r("itn_taxper"), "txtFooterTaxAmt", tax, "txtFooterAmt", amt, "hidfootersucode", r("su_code"),
            "hidfooterbatchqty", r("itnbatch_qty"), "hidfooterdoctype", r("itc_doctype"), "hidfooterdocno", r("itc_docno"),
            "hidfooterdocdt", r("docdt"), "hidfooteritcslno", r("itc_slno"), "hidfooterprate", r("itn_prate"),
            "hidfooterpurtype", r("itc_purtype"), "hidfootermrptype", r("itn_mrptype"), "hidfootermrprate", r("itn_mrprate"),
            "hidfooteritnstrip", r("itn_strip"), "hidfooteritnbox", r("itn_pack"), "hidfootertxcode", r("tx_code"),
            "hidfooterorigmrp", r("itn_originalmrp"), "hidfooterbarcode", r("pdn_barcode"), "hidfooterPQoh", r("itn_qoh"),
            "hidfootsalper", r("txn_salper"), "hidfooterbatchrqd", "Y", "hidfooterstockable", "Y"}
        For i = 0 To f.Length - 1 Step 2
            page(f(i)) = Convert.ToString(f(i + 1), Globalization.CultureInfo.InvariantCulture)
        Next
        Return amt
    End Function

    ' Adds GRN lines through the entry row (AddRow) and keeps the Total as the page's script does.
    Public Function Add(ByVal page As Browser, ByVal ParamArray lines() As Integer) As Decimal
        Dim total = Val(page("txtTotal"))
        For Each l In lines
            total += Pick(page, l, "2")
            page.Click("imgAdd")
            page("txtTotal") = total.ToString(Globalization.CultureInfo.InvariantCulture)
        Next
        Return total
    End Function

    ' A claim of this store (Credit, one line of batch B2), written straight to the tables (history tests).
    Public Function Claim(ByVal no As String, ByVal supplier As String, ByVal daysAgo As Integer, Optional ByVal store As String = Nothing) As String
        Return Rows("WITH m AS (INSERT INTO purclaimast (pc_no, pcd_date, st_code, su_code, pcc_cacr, pcn_amount) VALUES (@p0, current_date - @p1, @p2, @p3, 'R', 12)" &
                    " RETURNING pcc_slno) INSERT INTO purclaimdet (pcc_slno, pdn_lineno, it_code, itc_batchno, pdn_qty, itc_purtype, prc_rettype, pdn_rate, pdn_amount)" &
                    " SELECT pcc_slno, 1, @p4, 'B2', 3, 'N', 'D', 4, 12 FROM m RETURNING pcc_slno", no, daysAgo, If(store, Code), supplier, Item).Rows(0)(0)
    End Function

    ' Signs in, saves a claim (number Code-H1) and opens it from the claim history.
    Public Function Viewed() As Browser
        Claim(Code & "-H1", Sup1, 0)
        Dim b = New Browser().Open(Code)
        b("cmbType") = "C"
        b.Click("btnClaimHistory")
        b.Click("btnedit")
        Return b
    End Function
End Class
