''' <summary>
''' Stand-in for the hospital system's sign-in (not part of this page): asks for a hospital
''' code, puts it in Session("HoCode") and opens the stay increase list. An empty code signs
''' nobody in.
''' </summary>
Public Class LoginStub
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim hoCode As String = Trim(context.Request.Form("HoCode"))
        If hoCode <> "" Then
            context.Session("HoCode") = hoCode
            context.Response.Redirect("~/PAssessment/AssessmentStayIncreaseList.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
            "<form method=""post"" action=""Login.aspx""><label>Hospital code <input name=""HoCode""></label> " &
            "<button type=""submit"">Sign in</button></form></body></html>")
    End Sub
End Class
