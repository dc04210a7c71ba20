''' <summary>
''' Stand-in for the hospital system's assessment editor (not part of this page): shows the
''' PAssNo and Mode it was opened with; Save returns to the list with FrmPage=ASS.
''' </summary>
Public Class AssessmentStub
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Assessment (stand-in)</title></head><body>" &
            "<p>Assessment " & HttpUtility.HtmlEncode(context.Request("PAssNo")) & ", mode " & HttpUtility.HtmlEncode(context.Request("Mode")) & "</p>" &
            "<form method=""get"" action=""AssessmentStayIncreaseList.aspx""><input type=""hidden"" name=""FrmPage"" value=""ASS"">" &
            "<button type=""submit"">Save</button></form></body></html>")
    End Sub
End Class
