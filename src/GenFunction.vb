Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Functions that the portal's pages share: the session check, client scripts and the error log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Ends the request in a redirect to the portal's sign-in page (appSetting PortalLoginUrl) when
        ''' the session holds no signed-in portal user.
        ''' </summary>
        Public Sub CheckPortalSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("PortalUserId") Is Nothing Then
                context.Response.Redirect(ConfigurationManager.AppSettings("PortalLoginUrl"), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers a script to run when the page loads, after a full or a partial postback. Each call
        ''' gets a key of its own, so every script registered in a request runs, in the order called. A
        ''' full postback writes the scripts into one block: the line break added ends each one there.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), If(addScriptTags, script & vbLf, script), addScriptTags)
        End Sub

        ''' <summary>
        ''' Appends one line, with the date and time, to the site's error log App_Data/ErrorLog.txt; line
        ''' breaks in what it is given are written as spaces.
        ''' </summary>
        Public Sub AddToLogFile(ByVal logText As String, ByVal pageName As String, ByVal methodName As String, ByVal ex As Exception)
            Dim line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & logText
            If pageName <> "" Then line &= " | " & pageName
            If methodName <> "" Then line &= " | " & methodName
            If ex IsNot Nothing Then line &= " | " & ex.ToString()
            File.AppendAllText(HttpContext.Current.Server.MapPath("~/App_Data/ErrorLog.txt"), line.Replace(Environment.NewLine, " ") & Environment.NewLine)
        End Sub

    End Class

End Namespace
