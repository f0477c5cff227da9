''' <summary>The body map: subparts of an area or subpart, and the symptoms of a subpart.</summary>
Public Class CuerpoTest

    Private Shared Function SubPartes(ByVal idparte As Integer, ByVal sexo As String) As Dictionary(Of String, Integer)
        Dim lista = Llamar("WSConsultamedica.asmx/cargaSubPartes", "{idparte: """ & idparte & """,sexo: """ & sexo & """}")
        ' Maps each subpart's name to its hijos count. Comparing Keys as an array depends on the
        ' service's idparte order.
        Return lista.EnumerateArray().ToDictionary(Function(p) p.GetProperty("nombre").GetString(), Function(p) p.GetProperty("hijos").GetInt32())
    End Function

    Private Shared Function Sintomas(ByVal idsubparte As Integer, ByVal sexo As String) As JsonElement()
        Return Llamar("WSConsultamedica.asmx/ConsultaDatos", "{idsubpartedelcuerpo: """ & idsubparte & """,sexo: """ & sexo & """}").EnumerateArray().ToArray()
    End Function

    Private Shared Function Descripciones(ByVal sintomas As JsonElement()) As String()
        Return sintomas.Select(Function(s) s.GetProperty("descripcion").GetString()).ToArray()
    End Function

    <Fact>
    Sub SubPartesDeLaCabezaConSusHijos()
        Dim cabeza = SubPartes(1, "M")
        Assert.Equal({"Ojos", "Oidos", "Nariz", "Boca", "Cuero cabelludo"}, cabeza.Keys.ToArray())
        ' A count of 0, as for Ojos, marks a subpart with no children, so the page goes on to its
        ' symptoms.
        Assert.Equal(3, cabeza("Boca"))
        Assert.Equal(0, cabeza("Ojos"))
    End Sub

    <Fact>
    Sub SubParteConHijosDevuelveSusHijos()
        ' A subpart id works as a parent just like an area id, since both are compared with
        ' idpadre.
        Assert.Equal({"Dientes", "Lengua", "Garganta"}, SubPartes(14, "F").Keys.ToArray())
    End Sub

    <Fact>
    Sub SintomasDeUnaSubParte()
        Dim ojos = Sintomas(11, "F")
        ' Symptoms come sorted by descripcion, not by id.
        Assert.Equal({"Lagrimeo", "Ojos rojos", "Vision borrosa"}, Descripciones(ojos))
        ' The page keeps idsintoma as the option's value and sends it back on saving.
        Assert.Equal(3, ojos(0).GetProperty("idsintoma").GetInt32())
    End Sub

    <Fact>
    Sub ElSexoFiltraPartesHijosYSintomas()
        ' Rows with sexo 'A' appear for both sexes. The hijos count is filtered by sex too, so
        ' Vias urinarias counts 3 children for M but 2 for F.
        Dim hombre = SubPartes(6, "M"), mujer = SubPartes(6, "F")
        Assert.Equal({"Pene", "Testiculos", "Vias urinarias"}, hombre.Keys.ToArray())
        Assert.Equal({"Utero", "Ovarios", "Vagina", "Vias urinarias"}, mujer.Keys.ToArray())
        Assert.Equal(3, hombre("Vias urinarias"))
        Assert.Equal(2, mujer("Vias urinarias"))
        Assert.Equal({"Dolor mamario", "Ginecomastia"}, Descripciones(Sintomas(44, "M")))
        Assert.Equal({"Dolor mamario", "Secrecion del pezon"}, Descripciones(Sintomas(44, "F")))
    End Sub

    <Fact>
    Sub EnLaPaginaElAbdomenSeAbreConElTecladoYSuDuodecimaSubParteCargaSusSintomas()
        Using navegador = Abrir("drlopez", "lopez2026")
            Elegir(navegador, "Juan")
            navegador.FindElement(By.Id("abdom5")).SendKeys(Keys.Enter)
            Dim abdomen = SubPartesMostradas(navegador)
            Assert.Equal(12, abdomen.Length)
            ' Index 11 is the twelfth link, in the order the subparts box shows them.
            abdomen(11).Click()
            Esperar(navegador, Function() True)
            Assert.Equal({"Hernia"}, SintomasOfrecidos(navegador))
        End Using
    End Sub

End Class
