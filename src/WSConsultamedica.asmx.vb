''' <summary>
''' The consultation's script service: the waiting list of the signed-in doctor.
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

End Class
