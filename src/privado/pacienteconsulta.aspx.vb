''' <summary>
''' Code-behind of ~/privado/pacienteconsulta.aspx. The compiled page class fills the two fields
''' while it builds the control tree; the page's script reads the user label by its client id.
''' </summary>
Public Class privado_pacienteconsulta
    Inherits System.Web.UI.Page

    Protected formulario As HtmlForm
    Protected idusuario As Label

    ' The page turns auto events off, so the handler is wired with Handles.
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        idusuario.Text = User.Identity.Name
    End Sub

End Class
