''' <summary>
''' Checks the forms sign-in around the consultation page: without sign-in it redirects, and once
''' signed in it shows the user's name.
''' </summary>
Public Class PaginaTest

    <Fact>
    Sub SinIngresarLaPaginaLlevaAlIngreso()
        Using cliente As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri(Url)}
            Dim respuesta = cliente.GetAsync(Pagina).Result
            Assert.Equal(HttpStatusCode.Found, respuesta.StatusCode)
            ' Redirects are turned off so that the 302 and its Location header can be read.
            Assert.StartsWith("/login.aspx?ReturnUrl=", respuesta.Headers.Location.OriginalString)
        End Using
    End Sub

    <Fact>
    Sub IngresadoLaPaginaMuestraElUsuario()
        Using cliente = Ingresar("drlopez", "lopez2026")
            Dim html = cliente.GetStringAsync(Pagina).Result
            Assert.Matches("<span id=""idusuario""[^>]*>drlopez</span>", html)
        End Using
    End Sub

End Class
