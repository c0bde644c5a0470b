' Stand-in for the application's supplier search (/Stubs/SupplierSearch.ashx?term=TEXT): answers the
' text typed into txtSupplier or txtSupplier_history with the matching suppliers of the supplier
' master as JSON [{"SU_CODE":..,"SUC_NAME":..}], for the page's script to fill hidSupplier / hidSupplier_history.
Public Class Stubs_SupplierSearch
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim dt As DataTable = StubDb.Table("SELECT su_code, suc_name FROM supplier WHERE suc_name ILIKE @p0 OR su_code ILIKE @p0 ORDER BY suc_name", "%" & context.Request("term") & "%")
        context.Response.ContentType = "application/json"
        context.Response.Write(New Web.Script.Serialization.JavaScriptSerializer().Serialize(
            dt.Rows.Cast(Of DataRow).Select(Function(r) New Dictionary(Of String, Object) From {{"SU_CODE", r("su_code")}, {"SUC_NAME", r("suc_name")}}).ToList()))
    End Sub

End Class
