Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class pharmacystore_purchaseclaim_aspx
    Inherits Global.PharmacyStore_PurchaseClaim

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_purchaseclaim_aspx)
        ' Culture is set before any child control exists, so later steps such as the data-binding
        ' handlers that format with CurrentCulture see the page's culture rather than the thread
        ' default.
        Me.InitializeCulture()

        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        ' Literals and built controls are appended in document order, which is render order:
        ' doctype and html opening, then head, then body with the form, then the closing tags.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &vbCrLf &"<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" &vbCrLf &"<html xmlns="""&"http://www.w3.org/1999/xhtml"&""">" &vbCrLf))

        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlHead

        __ctrl5 = Me.__BuildControl__control2()

        __parser.AddParsedSubObject(__ctrl5)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &"<body>" &vbCrLf &"    "))

        Dim __ctrl6 As Global.System.Web.UI.HtmlControls.HtmlForm

        ' The form is built whole here, with all its descendants, before it is attached between
        ' the body literals.
        __ctrl6 = Me.__BuildControlform1()

        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf &"</body>" &vbCrLf &"</html>" &vbCrLf))

    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        ' The child tree is built during framework initialization, before the page lifecycle
        ' events run, so every control exists by Init.
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for the Form, QueryString and Cookies collections; the check
        ' runs when code next reads one of them.
        Me.Request.ValidateInput()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1236048909
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        ' Delegates straight to the base page handler, with no extra per-request work here.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
