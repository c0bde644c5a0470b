' One test for each job of the page, driven through the site as a browser's posts.
Public Class Jobs
    Shared ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

    Shared Function Shown(ByVal message As String) As String
        Return "ShowError('" & message & "')"
    End Function

    ' The claim numbers the history list shows (claims written by Store.Claim are numbered Code-Hn).
    Shared Function Listed(ByVal b As Browser, ByVal s As Store) As String()
        Return Regex.Matches(b.Html, Regex.Escape(s.Code) & "-H\d").Cast(Of Match).Select(Function(m) m.Value).Distinct().OrderBy(Function(x) x).ToArray()
    End Function

    <Fact>
    Public Sub OpenNewClaim()
        Dim s As New Store, b = New Browser().Open(s.Code)
        Assert.Equal(s.Code & "000001", b("txtDocNo"))
        Assert.Equal(Today, b("txtClaimDate"))
        Dim anonymous As New Browser
        anonymous.Send(Browser.Page)
        Assert.Equal(302, anonymous.Status)
        Assert.Contains("/Stubs/SignIn.aspx", anonymous.Location)
    End Sub

    <Fact>
    Public Sub AddLine()
        Dim s As New Store, b = New Browser().Open(s.Code)
        s.Pick(b, 1, "2")
        b.Click("imgAdd")
        Assert.Equal({s.Item}, b.Values("hiditemitcode"))
        Assert.Equal({"B1"}, b.Values("hiditembatchno"))
        Assert.Equal({"2"}, b.Values("hiditemqty"))
        Assert.Equal("", b("hidFooterItemCode"))
        ' a quantity below one, where the store takes decimal quantities
        Store.Rows("UPDATE storeparam SET psn_grnqtydecimal = 2 WHERE st_code = @p0", s.Code)
        s.Pick(b, 3, "0.5")
        b.Click("imgAdd")
        Assert.Equal({"2", "0.5"}, b.Values("hiditemqty"))
    End Sub

    <Fact>
    Public Sub EditLine()
        Dim s As New Store, b = New Browser().Open(s.Code)
        s.Add(b, 1, 3)
        b.Click("ImageButton1", 0)
        Assert.Equal(s.Item, b("hidFooterItemCode"))
        Assert.Equal("B1", b("hidFooterBatchCode"))
        Assert.Equal("2", b("txtFooterQty"))
        b("txtFooterQty") = "5"
        b.Click("imgAdd")
        Assert.Equal({s.Item, s.Item2}, b.Values("hiditemitcode"))
        Assert.Equal({"5", "2"}, b.Values("hiditemqty"))
    End Sub

    <Fact>
    Public Sub DeleteLine()
        Dim s As New Store, b = New Browser().Open(s.Code)
        s.Add(b, 1, 3)
        b.Click("imgDelete", 0)
        Assert.Equal({s.Item2}, b.Values("hiditemitcode"))
        Assert.Equal(44.8, Val(b("txtTotal")))   ' 2 x 20 + 12 % tax
    End Sub

    <Fact>
    Public Sub ClearEntryRow()
        Dim s As New Store, b = New Browser().Open(s.Code)
        s.Pick(b, 1, "2")
        b.Click("imgbtnclear")
        For Each f In {"hidFooterItemCode", "txtFooterItemDesc", "hidFooterBatchCode", "txtFooterQty", "txtFooterRate", "txtFooterAmt", "hidfootersucode", "hidfooterdocno"}
            Assert.Equal("", b(f))
        Next
    End Sub

    <Fact>
    Public Sub SaveClaim()
        Dim s As New Store, b = New Browser().Open(s.Code)
        b("txtSupplier") = s.Sup1 & " Traders"
        b("hidSupplier") = s.Sup1
        Dim total = s.Add(b, 1, 3)
        b.Click("btSave")
        Assert.Contains(Shown("Info','Data Saved Successfully"), b.Html)
        Assert.Equal(Store.Rows("SELECT pcc_slno FROM purclaimast WHERE st_code = @p0", s.Code).Rows(0)(0), b("hdnPurslno"))
        Assert.Empty(b.Names("imgAdd"))
        Assert.Equal(s.Code & "000001", b("txtDocNo"))
        Assert.Equal(s.Sup1 & " Traders", b("txtSupplier"))
        Assert.Contains("Paracetamol " & s.Item, b.Html)
        Assert.Contains("Amoxicillin " & s.Item2, b.Html)
        Assert.Equal(total, Val(b("txtTotal")))
        Assert.Equal({10.5D, 20D}, Store.Rows("SELECT d.pdn_prate FROM purclaimdet d JOIN purclaimast m USING (pcc_slno) WHERE m.st_code = @p0 ORDER BY pdn_lineno", s.Code).Rows.Cast(Of Data.DataRow).Select(Function(r) CDec(r(0))))
    End Sub

    <Fact>
    Public Sub SupplierListOfBatch()
        Dim s As New Store, b As New Browser
        b.Send(Browser.Page & "/SupplierList", "{""ItemCode"":""" & s.Item & """,""BatchName"":""B1""}", "application/json; charset=utf-8")
        Assert.Contains(s.Sup1 & " Traders", b.Html)
        Assert.Contains(s.Sup2 & " Pharma", b.Html)
        b.Send(Browser.Page & "/SupplierList", "{""ItemCode"":""" & s.Item & """,""BatchName"":""B9""}", "application/json; charset=utf-8")
        Assert.Contains("No Data Found", b.Html)
    End Sub

    ' Lists this store's claims of the last three months only; the number and supplier searches narrow it.
    <Fact>
    Public Sub ClaimHistory()
        Dim s As New Store
        s.Claim(s.Code & "-H1", s.Sup1, 0)
        s.Claim(s.Code & "-H2", s.Sup2, 10)
        s.Claim(s.Code & "-H3", s.Sup1, 120)
        s.Claim(s.Code & "-H4", s.Sup1, 0, New Store().Code)
        Dim b = New Browser().Open(s.Code)
        b.Click("btnClaimHistory")
        Assert.Equal({s.Code & "-H1", s.Code & "-H2"}, Listed(b, s))
        b("txtDocNoSearch") = s.Code & "-H1"
        b.PostBack(b.Names("btnSearch")(0))
        Assert.Equal({s.Code & "-H1"}, Listed(b, s))
        b("txtDocNoSearch") = ""
        b("txtSupplier_history") = s.Sup2 & " Pharma"
        b("hidSupplier_history") = s.Sup2
        b.PostBack(b.Names("btnSearch")(0))
        Assert.Equal({s.Code & "-H2"}, Listed(b, s))
        b.PostBack(b.Names("btnClear")(0))
        Assert.Equal({s.Code & "-H1", s.Code & "-H2"}, Listed(b, s))
    End Sub

    <Fact>
    Public Sub ViewClaim()
        Dim s As New Store, b = s.Viewed()
        Assert.Equal(s.Code & "-H1", b("txtDocNo"))
        Assert.Equal(s.Sup1 & " Traders", b("txtSupplier"))
        Assert.Equal("R", b("cmbType"))
        Assert.Contains("Paracetamol " & s.Item, b.Html)
        Assert.Empty(b.Names("imgAdd"))
    End Sub

    <Fact>
    Public Sub CloseHistory()
        Dim s As New Store
        s.Claim(s.Code & "-H1", s.Sup1, 0)
        Dim b = New Browser().Open(s.Code)
        b.Click("btnClaimHistory")
        b.Click("BtnCancel")
        Assert.Empty(Listed(b, s))
        Assert.Single(b.Names("btSave"))
    End Sub

    <Fact>
    Public Sub CancelClaim()
        Dim s As New Store, b = s.Viewed()
        b.Click("btnEntryCancel")
        b("txtCancelReason") = "wrong supplier"
        b.Click("btnOkCancel")
        Assert.Contains(Shown("Info','Data Deleted Successfully"), b.Html)
        Assert.Equal({s.Code & "-H1"}, Listed(b, s))
        Assert.Contains("Cancelled", b.Html)
        Assert.Empty(b.Names("btnedit"))
        Assert.Equal("Y", Store.Rows("SELECT pcc_cancel FROM purclaimast WHERE st_code = @p0", s.Code).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub NewClaimAfterView()
        Dim s As New Store, b = s.Viewed()
        Store.Rows("UPDATE storeparam SET psn_claimno = 7 WHERE st_code = @p0", s.Code)
        b.Click("btnAddNew")
        Assert.Equal(s.Code & "000007", b("txtDocNo"))
        Assert.Equal("", b("txtSupplier"))
        Assert.Equal("", b("hdnPurslno"))
        Assert.Equal(Today, b("txtClaimDate"))
        Assert.Single(b.Names("imgAdd"))
    End Sub

    <Fact>
    Public Sub CloseDialog()
        Dim b = New Browser().Open(New Store().Code)
        b.Click("btnClose")
        Assert.Contains("window.parent.$('#CallingPageDiv')", b.Html)
        Assert.Contains("dialog('destroy')", b.Html)
    End Sub
End Class
