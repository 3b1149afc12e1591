' Stand-in for the hospital's sign-in, which is not part of this program. At ~/Login.aspx a plain form asks a
' user code and an outlet code, puts them into Session("UserCode") and Session("OutletCode") and returns to ReturnUrl.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("OutletCode") = context.Request.Form("OutletCode")
            context.Response.Redirect(If(context.Request.QueryString("ReturnUrl"), "~/Radiology/RadiologyPendingRequisition.aspx"))
        Else
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body style=""font-family: Arial, sans-serif;"">" &
                "<h3>Sign in (stand-in)</h3><form method=""post"">" &
                "<p><label>User code <input type=""text"" name=""UserCode"" /></label></p>" &
                "<p><label>Outlet code <input type=""text"" name=""OutletCode"" /></label></p>" &
                "<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
        End If
    End Sub
End Class
