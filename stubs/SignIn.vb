' Stand-in for the application's sign-in service (/Stubs/SignIn.aspx, no password check): choose a
' store, a user and an HO; signing in sets Session("StoreCounter"), Session("UserCode") and
' Session("HoCode") and opens the calling shell. GenFunction.CheckSession sends an unsigned browser here.
Public Class Stubs_SignIn
    Inherits Web.UI.Page
    Implements Web.SessionState.IRequiresSessionState

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If Request.HttpMethod = "POST" Then
            Session("StoreCounter") = Request.Form("store")
            Session("UserCode") = Request.Form("user")
            Session("HoCode") = Request.Form("ho")
            Response.Redirect("/Stubs/Shell.aspx")
        End If
    End Sub

    Protected Overrides Sub Render(ByVal w As Web.UI.HtmlTextWriter)
        w.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in</h3><form method=""post"" action=""/Stubs/SignIn.aspx"">")
        Choice(w, "Store", "store", "SELECT st_code, st_code FROM storeparam ORDER BY 1")
        Choice(w, "User", "user", "SELECT us_code, us_code || ' ' || usc_name FROM appuser ORDER BY 1")
        Choice(w, "HO", "ho", "SELECT DISTINCT ho_code, ho_code FROM purchaseparam ORDER BY 1")
        w.Write("<p><input type=""submit"" id=""btnSignIn"" value=""Sign in""/></p></form></body></html>")
    End Sub

    Private Sub Choice(ByVal w As Web.UI.HtmlTextWriter, ByVal label As String, ByVal name As String, ByVal sql As String)
        w.Write("<p><label>" & label & " <select name=""" & name & """ id=""" & name & """>")
        For Each r As DataRow In StubDb.Table(sql).Rows
            w.Write("<option value=""" & HttpUtility.HtmlAttributeEncode(r(0)) & """>" & HttpUtility.HtmlEncode(r(1)) & "</option>")
        Next
        w.Write("</select></label></p>")
    End Sub

End Class
