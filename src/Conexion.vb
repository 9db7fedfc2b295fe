''' <summary>
''' Conexión compartida con la base de datos MySQL de portes. La cadena de conexión es la
''' "portes" de App.config.
''' </summary>
Public Class Conexion
    Public conexion As MySqlConnection
    ''' <summary>
    ''' Transacción que abre el formulario; manipuladorDatos ejecuta dentro de ella mientras
    ''' siga abierta.
    ''' </summary>
    Public mytrans As MySqlTransaction

    Public Sub New()
        conexion = New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("portes").ConnectionString)
    End Sub

    Public Function isOpen() As Boolean
        Return conexion.State = ConnectionState.Open
    End Function

    Public Sub abrirConexion()
        conexion.Open()
    End Sub

    Public Sub cerrarConexion()
        conexion.Close()
    End Sub

    ''' <summary>
    ''' Ejecuta una consulta, con valores como parámetros @p0, @p1… si los hay, y devuelve el
    ''' lector abierto; quien llama lo cierra.
    ''' </summary>
    Public Function consulta(sql As String, ParamArray valores() As Object) As MySqlDataReader
        Dim cmd As New MySqlCommand(sql, conexion)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Ejecuta una sentencia INSERT, UPDATE o DELETE; valores, si los hay, son sus parámetros @p0, @p1…
    ''' </summary>
    Public Sub manipuladorDatos(sql As String, ParamArray valores() As Object)
        Dim cmd As New MySqlCommand(sql, conexion)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        If mytrans IsNot Nothing AndAlso mytrans.Connection IsNot Nothing Then
            cmd.Transaction = mytrans
        End If
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Id generado por el último INSERT de esta conexión en la tabla dada.
    ''' </summary>
    Public Function ultimo_id(tabla As String) As Long
        Dim cmd As New MySqlCommand("SELECT LAST_INSERT_ID()", conexion)
        Return Convert.ToInt64(cmd.ExecuteScalar())
    End Function
End Class
