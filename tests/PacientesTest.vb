''' <summary>The waiting list and the current patient, with the JSON text the page's script sends.</summary>
Public Class PacientesTest

    <Fact>
    Sub ListaDeEsperaDelUsuarioEnOrdenDeTurno()
        Dim lista = Llamar("WSConsultamedica.asmx/ConsultaCreaPacientes", "{cadenabusqueda:"""",usuario: ""drlopez""}")
        ' Only drlopez's patients not yet attended (7 was), by turn, though 2 was put on the list before 1.
        Assert.Equal({1, 2, 3}, Ids(lista))
        ' correlativo sets the turn, so the order does not follow the patient ids.
        Assert.Equal({2, 3, 4}, lista.EnumerateArray().Select(Function(p) p.GetProperty("correlativo").GetInt32()).ToArray())
        ' nombrepaciente is nombre and apellido joined by one space.
        Assert.Equal("Juan Perez Lopez", lista(0).GetProperty("nombrepaciente").GetString())
    End Sub

    <Fact>
    Sub ListaDeEsperaSinLosYaMostrados()
        ' The leading comma only adds an empty item that matches no id, so 1 and 3 are dropped and
        ' 2 is left.
        Dim lista = Llamar("WSConsultamedica.asmx/ConsultaCreaPacientes", "{cadenabusqueda:"",1,3"",usuario: ""drlopez""}")
        Assert.Equal({2}, Ids(lista))
    End Sub

    <Fact>
    Sub BuscarDevuelveLaFichaDelPaciente()
        Dim paciente = Llamar("WSPaciente.asmx/PacienteBuscar", "{idpaciente: ""1""}").EnumerateArray().Single()
        Assert.Equal("Juan", paciente.GetProperty("nombre").GetString())
        Assert.Equal("Perez Lopez", paciente.GetProperty("apellido").GetString())
        Assert.Equal("Casado", paciente.GetProperty("estado").GetString())
        Assert.Equal(2, paciente.GetProperty("nhijos").GetInt32())
        ' edad is counted from the birth date up to the current date, so only a lower bound stays
        ' true.
        Assert.True(paciente.GetProperty("edad").GetInt32() >= 48)
        Assert.Equal("juanperez.jpg", paciente.GetProperty("foto").GetString())
        Assert.Equal("M", paciente.GetProperty("genero").GetString())
    End Sub

    <Fact>
    Sub PacienteSinGeneroEsUnknown()
        Dim paciente = Llamar("WSPaciente.asmx/PacienteBuscar", "{idpaciente: ""3""}")(0)
        ' A NULL genero comes back as "unknown" through COALESCE.
        Assert.Equal("unknown", paciente.GetProperty("genero").GetString())
    End Sub

    <Fact>
    Sub GeneroGuardadoSeLeeAlBuscar()
        Dim mensaje = Llamar("WSPaciente.asmx/PacienteGenero", "{idpaciente: ""5"",genero: ""F""}")
        ' Only a non-empty reply is checked. The read-back that follows shows whether the update
        ' took effect.
        Assert.False(String.IsNullOrEmpty(mensaje.GetString()))
        Assert.Equal("F", Llamar("WSPaciente.asmx/PacienteBuscar", "{idpaciente: ""5""}")(0).GetProperty("genero").GetString())
    End Sub

End Class
