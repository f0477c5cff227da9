''' <summary>
''' The consultation's script service: the waiting list of the signed-in doctor, the body map's
''' parts and symptoms, the indications and medicines, saving a consultation and the history.
''' </summary>
<ScriptService()>
<WebService(Namespace:="http://tempuri.org/")>
Public Class WSConsultamedica
    Inherits WebService

    ''' <summary>
    ''' The patients waiting for the user and not yet attended, in turn order, less the ids in
    ''' cadenabusqueda (comma separated, it may start with a comma).
    ''' </summary>
    <WebMethod()>
    Public Function ConsultaCreaPacientes(ByVal cadenabusqueda As String, ByVal usuario As String) As List(Of Dictionary(Of String, Object))
        Return Filas("SELECT e.correlativo, CONCAT(p.nombre, ' ', p.apellido) AS nombrepaciente, p.idpaciente " &
                     "FROM espera e JOIN paciente p ON p.idpaciente = e.idpaciente " &
                     "WHERE e.usuario = @usuario AND e.atendido = 0 AND FIND_IN_SET(p.idpaciente, @cadenabusqueda) = 0 " &
                     "ORDER BY e.correlativo", "@usuario", usuario, "@cadenabusqueda", cadenabusqueda)
    End Function

    ''' <summary>
    ''' The subparts directly under a body area (1-8) or subpart that apply to the sex, with how
    ''' many subparts each has under it for that sex.
    ''' </summary>
    <WebMethod()>
    Public Function cargaSubPartes(ByVal idparte As Integer, ByVal sexo As String) As List(Of Dictionary(Of String, Object))
        Return Filas("SELECT p.idparte AS idsubparte, p.nombre, " &
                     "(SELECT COUNT(*) FROM partecuerpo h WHERE h.idpadre = p.idparte AND h.sexo IN ('A', @sexo)) AS hijos " &
                     "FROM partecuerpo p WHERE p.idpadre = @idparte AND p.sexo IN ('A', @sexo) ORDER BY p.idparte",
                     "@idparte", idparte, "@sexo", sexo)
    End Function

    ''' <summary>The symptoms of a subpart for the sex.</summary>
    <WebMethod()>
    Public Function ConsultaDatos(ByVal idsubpartedelcuerpo As Integer, ByVal sexo As String) As List(Of Dictionary(Of String, Object))
        Return Filas("SELECT idsintoma, descripcion FROM sintoma WHERE idparte = @idparte AND sexo IN ('A', @sexo) ORDER BY descripcion",
                     "@idparte", idsubpartedelcuerpo, "@sexo", sexo)
    End Function

    ''' <summary>The indications (opcion 1) or medicines (opcion 2) whose name holds the text, with their stock.</summary>
    <WebMethod()>
    Public Function ConsultaTratamiento(ByVal busqueda As String, ByVal opcion As Integer) As List(Of Dictionary(Of String, Object))
        Return Filas("SELECT nombre AS idtratamiento, existencia FROM tratamiento " &
                     "WHERE tipo = @opcion AND nombre LIKE CONCAT('%', @busqueda, '%') ORDER BY nombre",
                     "@opcion", opcion, "@busqueda", busqueda)
    End Function

    ''' <summary>
    ''' Saves the consultation with its symptoms, medicines and indications in one transaction, and
    ''' takes the patient off the waiting list. A failure comes back as text starting with ERROR.
    ''' </summary>
    <WebMethod()>
    Public Function RecetaGuardar(ByVal arregloSintoma As Dictionary(Of String, String)(), ByVal arregloMedicina As Dictionary(Of String, String)(),
                                  ByVal arregloTratamiento As Dictionary(Of String, String)(), ByVal usuario As String, ByVal idpaciente As Integer) As String
        Try
            Using conexion = Conectar(), transaccion = conexion.BeginTransaction()
                Dim consulta = Comando(conexion, transaccion, "INSERT INTO consulta (fecha, idpaciente, usuario) VALUES (NOW(), @idpaciente, @usuario)",
                                       "@idpaciente", idpaciente, "@usuario", usuario)
                consulta.ExecuteNonQuery()
                For Each sintoma In arregloSintoma
                    Comando(conexion, transaccion, "INSERT INTO consultasintoma (idconsulta, idsintoma, observaciones) VALUES (@idconsulta, @idsintoma, @observaciones)",
                            "@idconsulta", consulta.LastInsertedId, "@idsintoma", sintoma("idsintoma"), "@observaciones", sintoma("observaciones")).ExecuteNonQuery()
                Next
                Dim tratamientos = arregloMedicina.Select(Function(m) {m("idmedicina"), m("observaciones")}).Concat(
                                   arregloTratamiento.Select(Function(t) {t("idtratamiento"), t("observaciones")}))
                For Each tratamiento In tratamientos
                    Comando(conexion, transaccion, "INSERT INTO consultatratamiento (idconsulta, nombre, observaciones) VALUES (@idconsulta, @nombre, @observaciones)",
                            "@idconsulta", consulta.LastInsertedId, "@nombre", tratamiento(0), "@observaciones", tratamiento(1)).ExecuteNonQuery()
                Next
                Comando(conexion, transaccion, "UPDATE espera SET atendido = 1 WHERE idpaciente = @idpaciente AND atendido = 0",
                        "@idpaciente", idpaciente).ExecuteNonQuery()
                transaccion.Commit()
            End Using
            Return "Consulta guardada correctamente"
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The patient's consultations, newest first, each with its symptoms, medicines and
    ''' indications. Saved consultations carry no type, so tipoconsulta leaves none out.
    ''' </summary>
    <WebMethod()>
    Public Function ConsultaHistorialNuevo(ByVal idpaciente As Integer, ByVal tipoconsulta As Integer) As List(Of Dictionary(Of String, Object))
        Dim consultas = Filas("SELECT idconsulta, DATE_FORMAT(fecha, '%d/%m/%Y %H:%i') AS fecha FROM consulta " &
                              "WHERE idpaciente = @idpaciente ORDER BY consulta.fecha DESC, idconsulta DESC", "@idpaciente", idpaciente)
        Dim detalles = Filas("SELECT c.idconsulta, 'sintoma' AS lista, s.descripcion AS nombre, cs.observaciones FROM consulta c " &
                             "JOIN consultasintoma cs ON cs.idconsulta = c.idconsulta JOIN sintoma s ON s.idsintoma = cs.idsintoma WHERE c.idpaciente = @idpaciente " &
                             "UNION ALL SELECT c.idconsulta, IF(t.tipo = 2, 'medicamento', 'indicacion'), t.nombre, ct.observaciones FROM consulta c " &
                             "JOIN consultatratamiento ct ON ct.idconsulta = c.idconsulta JOIN tratamiento t ON t.nombre = ct.nombre WHERE c.idpaciente = @idpaciente",
                             "@idpaciente", idpaciente)
        For Each consulta In consultas
            For Each lista In {"sintoma", "medicamento", "indicacion"}
                consulta(lista) = (From d In detalles Where d("idconsulta") = consulta("idconsulta") AndAlso d("lista") = lista
                                   Select New Dictionary(Of String, Object) From {{"nombre", d("nombre")}, {"observaciones", d("observaciones")}}).ToList()
            Next
        Next
        Return consultas
    End Function

End Class
