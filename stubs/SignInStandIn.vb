' STAND-IN for the clinic's own sign-in page, which is not part of this code. It serves the forms
' loginUrl: a user/password form checked against the <credentials> users in web.config, then back
' to the page that asked for sign-in. Nothing else of the real sign-in is rebuilt here.
Public Class SignInStandIn
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim mensaje As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim usuario As String = context.Request.Form("usuario")
            If FormsAuthentication.Authenticate(usuario, context.Request.Form("clave")) Then
                FormsAuthentication.RedirectFromLoginPage(usuario, False)
                Return
            End If
            mensaje = "Usuario o clave incorrectos"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!doctype html><html><head><meta charset=""utf-8""/><title>Ingreso</title></head><body>" &
            "<form method=""post"" action=""" & HttpUtility.HtmlAttributeEncode(context.Request.RawUrl) & """>" &
            "<p id=""mensaje"">" & HttpUtility.HtmlEncode(mensaje) & "</p>" &
            "<label>Usuario <input name=""usuario""/></label> <label>Clave <input name=""clave"" type=""password""/></label> " &
            "<input type=""submit"" value=""Ingresar""/></form></body></html>")
    End Sub

End Class
