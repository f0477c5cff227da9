''' <summary>Indications and medicines, saving the consultation and the history.</summary>
Public Class ConsultaTest

    ''' <summary>
    ''' Strings a medicine or indication so that one array comparison checks name, stock and order
    ''' together. The service returns the name under idtratamiento and sorts by it, so a row reads
    ''' like "Omeprazol 20 mg=45".
    ''' </summary>
    Private Shared Function Tratamientos(ByVal busqueda As String, ByVal opcion As Integer) As String()
        Dim lista = Llamar("WSConsultamedica.asmx/ConsultaTratamiento", "{ 'busqueda': '" & busqueda & "','opcion': " & opcion & " }")
        Return lista.EnumerateArray().Select(Function(t) t.GetProperty("idtratamiento").GetString() & "=" & t.GetProperty("existencia").GetInt32()).ToArray()
    End Function

    ''' <summary>
    ''' Each argument is the JSON text of the objects inside one array, and an empty string sends an
    ''' empty array. Every save goes under the same fixed user, so EnEspera for that user shows
    ''' whether the patient left the list.
    ''' </summary>
    Private Shared Function Guardar(ByVal sintomas As String, ByVal medicinas As String, ByVal tratamientos As String, ByVal idpaciente As Integer) As String
        Return Llamar("WSConsultamedica.asmx/RecetaGuardar", "{'arregloSintoma':[" & sintomas & "],'arregloMedicina':[" & medicinas &
                      "],'arregloTratamiento':[" & tratamientos & "],'usuario':'drgarcia','idpaciente':" & idpaciente & "}").GetString()
    End Function

    ''' <summary>
    ''' Both numbers go as JSON strings, which the script service converts to the Integer
    ''' parameters. tipoconsulta leaves no consultation out, so any value works.
    ''' </summary>
    Private Shared Function Historial(ByVal idpaciente As Integer) As JsonElement
        Return Llamar("WSConsultamedica.asmx/ConsultaHistorialNuevo", "{idpaciente: """ & idpaciente & """,tipoconsulta: ""2""}")
    End Function

    ''' <summary>
    ''' Joins each detail as "name: notes". An empty note still leaves the colon and space, as in
    ''' "Abundantes liquidos: ".
    ''' </summary>
    Private Shared Function Detalle(ByVal consulta As JsonElement, ByVal lista As String) As String()
        Return consulta.GetProperty(lista).EnumerateArray().Select(Function(d) d.GetProperty("nombre").GetString() & ": " & d.GetProperty("observaciones").GetString()).ToArray()
    End Function

    ''' <summary>
    ''' FIND_IN_SET on an empty list returns 0 for every id, so an empty cadenabusqueda leaves
    ''' nobody out.
    ''' </summary>
    Private Shared Function EnEspera(ByVal usuario As String) As Integer()
        Return Ids(Llamar("WSConsultamedica.asmx/ConsultaCreaPacientes", "{cadenabusqueda:"""",usuario: """ & usuario & """}"))
    End Function

    <Fact>
    Sub BuscaMedicamentosPorNombreConSuExistencia()
        ' The text matches anywhere in the name, through LIKE '%ol%', and only medicines (tipo 2)
        ' are searched.
        Assert.Equal({"Omeprazol 20 mg=45", "Paracetamol 500 mg=120", "Salbutamol inhalador=12"}, Tratamientos("ol", 2))
    End Sub

    <Fact>
    Sub LaOpcionEligeIndicacionesOMedicamentos()
        ' The same text gives disjoint lists under each option. Loratadina matches "Di" through
        ' its inner "di", so the match ignores case.
        Assert.Equal({"Dieta blanda=0", "Dieta sin sal=0"}, Tratamientos("Di", 1))
        Assert.Equal({"Diclofenaco gel=0", "Loratadina 10 mg=0"}, Tratamientos("Di", 2))
    End Sub

    <Fact>
    Sub HistorialDelPacienteDelMasReciente()
        Dim consultas = Historial(1).EnumerateArray().ToArray()
        ' Sorting is by the stored date, newest first, with idconsulta breaking ties, not by the
        ' formatted text.
        Assert.Equal({"20/11/2026 10:15", "14/09/2026 09:30"}, consultas.Select(Function(c) c.GetProperty("fecha").GetString()).ToArray())
        Assert.Equal({"Tos: Seca, por las noches"}, Detalle(consultas(0), "sintoma"))
        Assert.Equal({"Salbutamol inhalador: 2 inhalaciones cada 8 horas"}, Detalle(consultas(0), "medicamento"))
        ' A treatment lands in medicamento when its tipo is 2 and in indicacion otherwise.
        Assert.Equal({"Abundantes liquidos: "}, Detalle(consultas(0), "indicacion"))
    End Sub

    <Fact>
    Sub ConsultaGuardadaVaPrimeroEnElHistorialYElPacienteSaleDeEspera()
        ' Symptom 3 is Lagrimeo, as CuerpoTest also expects. The new row is dated NOW(), so it
        ' sorts ahead of the patient's earlier consultation.
        Dim mensaje = Guardar("{""observaciones"":""Desde ayer"",""idsintoma"":""3""}",
                              "{""observaciones"":""Cada 8 horas"",""idmedicina"":""Paracetamol 500 mg""}",
                              "{""observaciones"":""Tres dias"",""idtratamiento"":""Reposo en cama""}", 4)
        Assert.DoesNotMatch("^ERROR", mensaje)
        Dim consultas = Historial(4).EnumerateArray().ToArray()
        ' That is the saved consultation plus the one the patient already had, which is checked at
        ' index 1.
        Assert.Equal(2, consultas.Length)
        Assert.Equal({"Lagrimeo: Desde ayer"}, Detalle(consultas(0), "sintoma"))
        Assert.Equal({"Paracetamol 500 mg: Cada 8 horas"}, Detalle(consultas(0), "medicamento"))
        Assert.Equal({"Reposo en cama: Tres dias"}, Detalle(consultas(0), "indicacion"))
        Assert.Equal({"Acidez: Despues de comer"}, Detalle(consultas(1), "sintoma"))
        ' The save marks the waiting row atendido = 1, and the list keeps only atendido = 0.
        Assert.DoesNotContain(4, EnEspera("drgarcia"))
    End Sub

    <Fact>
    Sub LaPaginaGuardaLaConsultaBajoElUsuarioConectado()
        Using navegador = Abrir("drgarcia", "garcia2026")
            Elegir(navegador, "Luis")
            Tocar(navegador, 126, 30).First(Function(a) a.Text = "Ojos").Click()
            ' A condition that always holds makes Esperar wait only until no jQuery request is
            ' pending.
            Esperar(navegador, Function() True)
            navegador.FindElement(By.CssSelector("button.ui-multiselect")).Click()
            navegador.FindElement(By.XPath("//label[contains(., 'Lagrimeo')]")).Click()
            navegador.FindElement(By.Id("btnguardar")).Click()
            ' The jGrowl message shows the text that RecetaGuardar returned.
            Esperar(navegador, Function() navegador.FindElements(By.CssSelector(".jGrowl-message")).Any())
            Assert.Equal("Consulta guardada correctamente", navegador.FindElement(By.CssSelector(".jGrowl-message")).Text)
        End Using
        ' The user is read straight from the table because the page sends, as usuario, the name it
        ' took from the idusuario label.
        Using conexion As New MySqlConnection("Server=127.0.0.1;Port=3306;User ID=clinica;Password=clinica;Database=clinica")
            conexion.Open()
            Dim consulta As New MySqlCommand("SELECT usuario FROM consulta WHERE idpaciente = @idpaciente", conexion)
            consulta.Parameters.AddWithValue("@idpaciente", 5)
            Assert.Equal("drgarcia", CStr(consulta.ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Sub ElHistorialAbiertoDosVecesMuestraCadaConsultaUnaVez()
        Using navegador = Abrir("drlopez", "lopez2026")
            Elegir(navegador, "Juan")
            For vez = 1 To 2
                navegador.FindElement(By.Id("btnultimareceta")).Click()
                Esperar(navegador, Function() navegador.FindElements(By.CssSelector(".fancybox-close")).Any(Function(c) c.Displayed))
                navegador.FindElement(By.CssSelector(".fancybox-close")).Click()
                ' Waiting for the overlay to close keeps the second click from landing on the
                ' first dialog.
                Esperar(navegador, Function() navegador.FindElements(By.CssSelector(".fancybox-overlay")).Count = 0)
            Next
            ' Two consultations give two slides, so the second opening has to replace the slides
            ' rather than add to them.
            Assert.Equal(2, navegador.FindElements(By.CssSelector("#slidesContainer .slide")).Count)
        End Using
    End Sub

    <Fact>
    Sub FilaRechazadaDevuelveErrorYNoGuardaNada()
        ' The symptom row is meant to be rejected. The transaction is disposed without Commit,
        ' which rolls back the consultation already inserted, and the patient stays on the waiting
        ' list.
        Dim mensaje = Guardar("{""observaciones"":"""",""idsintoma"":""999""}", "{""observaciones"":"""",""idmedicina"":""Ibuprofeno 400 mg""}", "", 6)
        Assert.StartsWith("ERROR", mensaje)
        Assert.Empty(Historial(6).EnumerateArray())
        Assert.Contains(6, EnEspera("drgarcia"))
    End Sub

End Class
