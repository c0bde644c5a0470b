Public Class GenFunction

    Public Sub CheckSession()
        If Web.HttpContext.Current.Session("UserCode") Is Nothing Then
            Web.HttpContext.Current.Response.Redirect("/Stubs/SignIn.aspx")
        End If
    End Sub

    Public Function GetDateString(ByVal dt As Date, ByVal format As String) As String
        Return dt.ToString(format, Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, result)
    End Function

    ' IsStartup True: runs after the page's markup (RegisterStartupScript);
    ' False: registered as a client script block, ahead of the startup scripts.
    Public Sub RunScript(ByVal page As Web.UI.Page, ByVal script As String, ByVal IsStartup As Boolean)
        If IsStartup Then
            Web.UI.ScriptManager.RegisterStartupScript(page, GetType(GenFunction), Guid.NewGuid().ToString(), script, True)
        Else
            Web.UI.ScriptManager.RegisterClientScriptBlock(page, GetType(GenFunction), Guid.NewGuid().ToString(), script, True)
        End If
    End Sub

    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal info1 As String, ByVal info2 As String)
        Dim path As String = IO.Path.Combine(Web.HttpRuntime.AppDomainAppPath, Configuration.ConfigurationManager.AppSettings("LogFile"))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.AppendAllText(path, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & info1 & info2 & Environment.NewLine & ex.ToString() & Environment.NewLine)
    End Sub

End Class
