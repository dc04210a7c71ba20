''' <summary>
''' Shared page helpers: client scripts, the session check and the error log.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Registers a script to run in the browser after a full load or an UpdatePanel partial
    ''' postback. Every call gets its own key, so scripts registered in one request all run, and
    ''' each is closed with ";" because the startup scripts are written one after another.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
        ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script & ";" & vbCrLf, addScriptTags)
    End Sub

    ''' <summary>
    ''' Ends the request with a redirect to the sign-in when the session holds no hospital code.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("HoCode") Is Nothing Then
            context.Response.Redirect("~/Login.aspx", True)
        End If
    End Sub

    ''' <summary>
    ''' Appends a dated entry with the message and the exception to App_Data/ErrorLog.txt.
    ''' The last two arguments are taken for the callers' form; the callers pass them empty.
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal formName As String, ByVal userName As String)
        Dim folder As String = HttpContext.Current.Server.MapPath("~/App_Data")
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf & ex.ToString() & vbCrLf & vbCrLf)
    End Sub
End Class
