''' <summary>
''' The patients' script service: the page opens a waiting patient and sets the gender of the
''' older records, which have none.
''' </summary>
<ScriptService()>
<WebService(Namespace:="http://tempuri.org/")>
Public Class WSPaciente
    Inherits WebService

    ''' <summary>The patient's record, in a list as the script reads it; genero is "unknown" when there is none.</summary>
    <WebMethod()>
    Public Function PacienteBuscar(ByVal idpaciente As Integer) As List(Of Dictionary(Of String, Object))
        Return Filas("SELECT nombre, apellido, direccion, telefono, estadocivil AS estado, " &
                     "TIMESTAMPDIFF(YEAR, fechanacimiento, CURDATE()) AS edad, hijos AS nhijos, alergias, operaciones, " &
                     "recomendado, foto, COALESCE(genero, 'unknown') AS genero FROM paciente WHERE idpaciente = @idpaciente",
                     "@idpaciente", idpaciente)
    End Function

    <WebMethod()>
    Public Function PacienteGenero(ByVal idpaciente As Integer, ByVal genero As String) As String
        Using conexion = Conectar()
            Comando(conexion, Nothing, "UPDATE paciente SET genero = @genero WHERE idpaciente = @idpaciente",
                    "@genero", genero, "@idpaciente", idpaciente).ExecuteNonQuery()
        End Using
        Return "Genero del paciente guardado"
    End Function

End Class
