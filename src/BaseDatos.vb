''' <summary>
''' The clinic's MariaDB database, reached through the "clinica" connection string of web.config.
''' </summary>
Friend Module BaseDatos

    Function Conectar() As MySqlConnection
        Dim conexion As New MySqlConnection(ConfigurationManager.ConnectionStrings("clinica").ConnectionString)
        conexion.Open()
        Return conexion
    End Function

    ''' <summary>A command whose parameters come as name, value, name, value...</summary>
    Function Comando(ByVal conexion As MySqlConnection, ByVal transaccion As MySqlTransaction, ByVal sql As String, ByVal ParamArray parametros() As Object) As MySqlCommand
        Dim resultado As New MySqlCommand(sql, conexion, transaccion)
        For i = 0 To parametros.Length - 1 Step 2
            resultado.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
        Next
        Return resultado
    End Function

    ''' <summary>The rows of a query, each as column name to value: the objects the script reads.</summary>
    Function Filas(ByVal sql As String, ByVal ParamArray parametros() As Object) As List(Of Dictionary(Of String, Object))
        Dim resultado As New List(Of Dictionary(Of String, Object))
        Using conexion = Conectar(), lector = Comando(conexion, Nothing, sql, parametros).ExecuteReader()
            While lector.Read()
                Dim fila As New Dictionary(Of String, Object)
                For columna = 0 To lector.FieldCount - 1
                    fila(lector.GetName(columna)) = lector.GetValue(columna)
                Next
                resultado.Add(fila)
            End While
        End Using
        Return resultado
    End Function

End Module
