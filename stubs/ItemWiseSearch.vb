' Stand-in for the application's item-wise batch search (/Stubs/ItemWiseSearch.aspx?term=TEXT&supplier=SU_CODE&wise=Y|N),
' the page that the claim page's ItemWiseSearch frame shows on F4: lists the batches received into the
' signed-in store of the items matching TEXT (only those of SU_CODE when wise is Y); picking one fills the
' parent page's entry row (the footer of rptPurchaseClaim, found by id suffix: Mono renders it as rptPurchaseClaim_ctlNN_<id>)
' and calls window.parent.ItemWiseSearchPicked().
Public Class Stubs_ItemWiseSearch
    Inherits Web.UI.Page
    Implements Web.SessionState.IRequiresSessionState

    ' entry row field id = grndetail / item column
    Private Shared ReadOnly Fields() As String = Split("hidFooterItemCode=it_code,txtFooterItemDesc=itc_desc,txtFooterBatchName=itc_batchno," &
        "hidFooterBatchCode=itc_batchno,txtFooterExpDate=itd_expdate,hidFooterExpDate=itd_expdate,txtFooterRate=itn_rate,txtFooterTaxPer=itn_taxper," &
        "hidfootersucode=su_code,hidfooterbatchqty=itnbatch_qty,hidfooterdoctype=itc_doctype,hidfooterdocno=itc_docno,hidfooterdocdt=itd_docdate," &
        "hidfooteritcslno=itc_slno,hidfooterprate=itn_prate,hidfooterpcnstval=itn_pcnstval,hidfooterpurtype=itc_purtype,hidfootermrptype=itn_mrptype," &
        "hidfootermrprate=itn_mrprate,hidfooteritnstrip=itn_strip,hidfooteritnbox=itn_pack,hidfootertxcode=tx_code,hidfooterorigmrp=itn_originalmrp," &
        "hidfooterbarcode=pdn_barcode,hidfooterPQoh=itn_qoh,hidfooterstockable=mcc_stockable,hidfooterbatchrqd=mcc_batchrqd,hidfootsalper=txn_salper", ",")

    Private Shared Function Text(ByVal v As Object) As String
        If TypeOf v Is Date Then Return CDate(v).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
    End Function

    Protected Overrides Sub Render(ByVal w As Web.UI.HtmlTextWriter)
        Dim dt As DataTable = StubDb.Table("SELECT g.*, i.itc_desc, i.mcc_batchrqd, i.mcc_stockable, s.suc_name FROM grndetail g" &
            " JOIN item i ON i.it_code = g.it_code JOIN supplier s ON s.su_code = g.su_code" &
            " WHERE g.st_code = @p0 AND (i.itc_desc ILIKE @p1 OR i.it_code ILIKE @p1) AND (@p2 <> 'Y' OR g.su_code = @p3)" &
            " ORDER BY i.itc_desc, g.itd_expdate, s.suc_name",
            CStr(Session("StoreCounter")), "%" & Request("term") & "%", CStr(Request("wise")), CStr(Request("supplier")))
        Dim rows As New List(Of Dictionary(Of String, String))
        w.Write("<!DOCTYPE html><html><head><title>Item-wise search</title><style>table{border-collapse:collapse;font:12px sans-serif;width:100%}" &
            "th{background:#ccc}td,th{padding:2px 4px;border:1px solid #ddd}tr.b{cursor:pointer}tr.b:hover,tr.b:focus{background:#ffe8a0}</style></head><body>" &
            "<table id=""tblBatches""><tr><th>Item</th><th>Batch</th><th>Expiry</th><th>Supplier</th><th>GRN No</th><th>GRN Date</th><th>Batch Qty</th><th>QOH</th><th>Rate</th><th>MRP</th><th>Tax %</th></tr>")
        For Each r As DataRow In dt.Rows
            w.Write("<tr class=""b"" tabindex=""0"" onclick=""pick(" & rows.Count & ")"" onkeydown=""if(event.keyCode==13)pick(" & rows.Count & ")"">")
            For Each c As String In Split("itc_desc,itc_batchno,itd_expdate,suc_name,itc_docno,itd_docdate,itnbatch_qty,itn_qoh,itn_rate,itn_mrprate,itn_taxper", ",")
                w.Write("<td>" & HttpUtility.HtmlEncode(Text(r(c))) & "</td>")
            Next
            w.Write("</tr>")
            rows.Add(Fields.ToDictionary(Function(f) f.Split("="c)(0), Function(f) Text(r(f.Split("="c)(1)))))
        Next
        If rows.Count = 0 Then w.Write("<tr><td colspan=""11"">No batches found</td></tr>")
        w.Write("</table><script>var rows=" & New Web.Script.Serialization.JavaScriptSerializer().Serialize(rows) & ";" &
            "function pick(i){var d=window.parent.document;for(var k in rows[i])d.querySelector('[id^=rptPurchaseClaim_][id$=_'+k+']').value=rows[i][k];window.parent.ItemWiseSearchPicked();}" &
            "</script></body></html>")
    End Sub

End Class
