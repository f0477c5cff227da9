''' <summary>
''' Reaches the started site over HTTP, as the browser and the page's script do.
''' </summary>
Module Sitio

    Public ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")

    Public Const Pagina As String = "/privado/pacienteconsulta.aspx"

    ''' <summary>A client that signed in at the sign-in page and followed it back to the page.</summary>
    Function Ingresar(ByVal usuario As String, ByVal clave As String) As HttpClient
        Dim cliente As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(Url)}
        Dim formulario As New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"usuario", usuario}, {"clave", clave}})
        cliente.PostAsync("/login.aspx?ReturnUrl=" & Uri.EscapeDataString(Pagina), formulario).Result.EnsureSuccessStatusCode()
        Return cliente
    End Function

    ''' <summary>Posts the JSON text the script sends to a service method and returns msg.d.</summary>
    Function Llamar(ByVal metodo As String, ByVal json As String) As JsonElement
        Using cliente As New HttpClient With {.BaseAddress = New Uri(Url)}
            Dim respuesta = cliente.PostAsync("/" & metodo, New StringContent(json, Text.Encoding.UTF8, "application/json")).Result
            respuesta.EnsureSuccessStatusCode()
            Return JsonDocument.Parse(respuesta.Content.ReadAsStringAsync().Result).RootElement.GetProperty("d").Clone()
        End Using
    End Function

    ''' <summary>The patient ids of a waiting list, in its order.</summary>
    Function Ids(ByVal lista As JsonElement) As Integer()
        Return lista.EnumerateArray().Select(Function(p) p.GetProperty("idpaciente").GetInt32()).ToArray()
    End Function

End Module
