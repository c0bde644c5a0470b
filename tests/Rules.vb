' The rules and error paths the jobs rest on.
Public Class Rules

    ' field blanked (or set) in a picked entry row; "" = the same batch added a second time
    <Theory>
    <InlineData("hidFooterItemCode", "", "Item Name Cannot be Empty")>
    <InlineData("hidFooterBatchCode", "", "Batch Name Cannot be Empty")>
    <InlineData("txtFooterQty", "", "Quantity Cannot be Empty")>
    <InlineData("txtFooterQty", "0", "Quantity Must be greater than 0")>
    <InlineData("txtFooterRate", "", "Rate Cannot be Empty")>
    <InlineData("", "", "Batch Already added")>
    Public Sub AddRowRefuses(ByVal field As String, ByVal value As String, ByVal message As String)
        Dim s As New Store, b = New Browser().Open(s.Code)
        s.Pick(b, 1, "2")
        ' An empty field stands for the duplicate case: the picked row is added once, then a row
        ' is picked again so that the second add meets the check for a batch already in the grid.
        If field = "" Then
            b.Click("imgAdd")
            s.Pick(b, 1, "3")
        Else
            b(field) = value
        End If
        b.Click("imgAdd")
        Assert.Contains("ShowError('Warning','" & message & "')", b.Html)
        ' The grid's quantities show what was accepted: only the duplicate case keeps the first
        ' row, with quantity "2" from the first pick, and every other refusal leaves the grid
        ' empty.
        Assert.Equal(If(field = "", {"2"}, {}), b.Values("hiditemqty"))
    End Sub

    <Theory>
    <InlineData(True, False, "Please Select a Supplier")>
    <InlineData(False, True, "No Item Found")>
    Public Sub SaveRefuses(ByVal withLine As Boolean, ByVal withSupplier As Boolean, ByVal message As String)
        Dim s As New Store, b = New Browser().Open(s.Code)
        If withLine Then s.Add(b, 1)
        ' The colon keeps both assignments inside the single-line If, so the supplier code and its
        ' display text are set together or not at all.
        If withSupplier Then b("hidSupplier") = s.Sup1 : b("txtSupplier") = s.Sup1 & " Traders"
        b.Click("btSave")
        Assert.Contains("ShowError('Warning','" & message & "')", b.Html)
        ' A refused save must write no master row for this store; count(*) comes back as a Long,
        ' hence 0L.
        Assert.Equal(0L, Store.Rows("SELECT count(*) FROM purclaimast WHERE st_code = @p0", s.Code).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub RemovedLinesAreNotSaved()
        Dim s As New Store, b = New Browser().Open(s.Code)
        b("hidSupplier") = s.Sup1
        s.Add(b, 1, 3)
        ' Index 0 deletes the first grid line, so the single saved line is expected to be Item2
        ' with batch B3.
        b.Click("imgDelete", 0)
        b.Click("btSave")
        Dim lines = Store.Rows("SELECT d.it_code, d.itc_batchno FROM purclaimdet d JOIN purclaimast m USING (pcc_slno) WHERE m.st_code = @p0", s.Code)
        Assert.Equal(1, lines.Rows.Count)
        Assert.Equal({s.Item2, "B3"}, lines.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub CancelNeedsReason()
        Dim s As New Store, b = s.Viewed()
        b.Click("btnEntryCancel")
        b.Click("btnOkCancel")
        Assert.Contains("ShowError('Warning','Enter cancel reason')", b.Html)
        ' Without a reason the claim stays uncancelled, with pcc_cancel still "N".
        Assert.Equal("N", Store.Rows("SELECT pcc_cancel FROM purclaimast WHERE st_code = @p0", s.Code).Rows(0)(0))
    End Sub

    <Theory>
    <InlineData("31/02/2026", "Error','Failed to load List")>
    <InlineData("", "Warning','No Data Found")>
    Public Sub HistoryErrors(ByVal fromDate As String, ByVal message As String)
        Dim b = New Browser().Open(New Store().Code)
        b.Click("btnClaimHistory")
        ' An impossible date such as 31/02 makes the search fail to load, while opening the
        ' history for a new store with no search gives the No Data Found warning.
        If fromDate <> "" Then
            b("txtFromDate") = fromDate
            b.PostBack(b.Names("btnSearch")(0))
        End If
        Assert.Contains("ShowError('" & message, b.Html)
        ' No edit buttons means no history rows were listed.
        Assert.Empty(b.Names("btnedit"))
    End Sub

    ' Each store numbers its own claims; the serial answered is 10 characters.
    <Fact>
    Public Sub Numbering()
        Dim a As New Store, c As New Store, bll As New PharmacyStoreBLL
        ' Each call saves an empty claim straight through the BLL in mode "S" and returns its
        ' serial as a string.
        Dim save = Function(st As Store) CStr(bll.SavePurchaseClaim(New PurchaseClaimDTO With {.StoreCode = st.Code, .SupplierCode = st.Sup1, .CreditOrCash = "C", .PurClaimDesc = "", .UserCode = "U001", .HoCode = "HO1",
                                                                                              .PurchaseClaimDetail = New List(Of PurchaseClaimDetailDTO)}, "S"))
        Dim serials = {save(a), save(a), save(c)}
        Assert.All(serials, Sub(x) Assert.Equal(10, x.Length))
        ' Serials count per store as store code plus six digits, so a gets 000001 and 000002 and c
        ' starts again at 000001; a length of 10 leaves a four-character store code.
        Assert.Equal({a.Code & "000001", a.Code & "000002", c.Code & "000001"}, serials.Select(Function(x) CStr(bll.GetPurchaseClaimMaster(x).Rows(0)("pc_no"))))
        ' The next number for a is one past its two saves.
        Assert.Equal(a.Code & "000003", bll.GetPurchaseClaimNumber(a.Code))
    End Sub
End Class
