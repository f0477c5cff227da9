''' <summary>
''' The consultation's script service: the waiting list of the signed-in doctor, and the body
''' map's parts and symptoms.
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

End Class
