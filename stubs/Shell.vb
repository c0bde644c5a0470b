' Stand-in for the application's calling shell (/Stubs/Shell.aspx): opens the Purchase Claim screen
' in a jQuery UI dialog whose element is #CallingPageDiv (an iframe of the page inside it), the dialog
' that btnClose's script destroys (window.parent.$('#CallingPageDiv')...dialog('destroy')).
Public Class Stubs_Shell
    Inherits Web.UI.Page

    Protected Overrides Sub Render(ByVal w As Web.UI.HtmlTextWriter)
        w.Write("<!DOCTYPE html><html><head><title>Pharmacy Store</title>" &
            "<link rel=""stylesheet"" href=""/Scripts/jquery-ui/dist/themes/base/jquery-ui.min.css""/>" &
            "<script src=""/Scripts/jquery/dist/jquery.min.js""></script><script src=""/Scripts/jquery-ui/dist/jquery-ui.min.js""></script>" &
            "</head><body><h3>Pharmacy Store</h3><p><a href=""#"" id=""lnkPurchaseClaim"" onclick=""openClaim();return false;"">Purchase Claim</a>" &
            " | <a href=""/Stubs/SignIn.aspx"">Sign in</a></p><div id=""CallingPageDiv"" style=""display:none""></div><script>" &
            "function openClaim(){$('#CallingPageDiv').html('<iframe src=""/PharmacyStore/PurchaseClaim.aspx"" style=""display:block;width:100%;height:99%;border:0""></iframe>')" &
            ".dialog({title:'Purchase Claim',modal:true,width:$(window).width()-40,height:$(window).height()-40,close:function(){$(this).dialog('destroy');}});}" &
            "$(openClaim);</script></body></html>")
    End Sub

End Class
