' Wraps one MySQL connection to the intranet schema, which the constructor opens against
' pre-production or production according to Entorno_form.entorno. Every query helper builds its
' command through montadorSentencia, so all of them share this connection and whatever transaction
' is in mytrans. consulta returns an open reader that the caller must close before running another
' command on the same connection, while the lookup helpers close their own readers. cerrarConexion
' and abrirConexion let callers reopen the connection after it was closed or failed to open.
Imports MySql.Data.MySqlClient

Public Class Conexion

    Public conexion As MySqlConnection
    Public conectionString As String
    Public entorno As Entorno_form
    Dim db As String

    ''' <summary>
    ''' Callers assign this field; while it is Nothing, commands run outside a transaction, and once
    ''' it is set, every command built afterwards joins it.
    ''' </summary>
    Public mytrans As MySqlTransaction

    Public Sub New()
        entorno = New Entorno_form
        conexion = New MySqlConnection
        ' The server's address comes from SELECCIONPERSONAL_SERVIDOR when it is set.
        Dim servidor As String = If(Environment.GetEnvironmentVariable("SELECCIONPERSONAL_SERVIDOR"), "203.0.113.10")

        ' A value of 1 selects the pre-production port and label; any other value selects
        ' production.
        If Entorno_form.entorno = 1 Then
            conexion.ConnectionString =
                "server=" & servidor & ";port=43306;database=intranet;user id=app_user;password=<DB_PASSWORD>;SslMode = Required;UseCompression=True;Allow User Variables=True"
            db = "Preproduccion"
        Else
            conexion.ConnectionString =
                "server=" & servidor & ";port=23306;database=intranet;user id=app_user;password=<DB_PASSWORD>;SslMode = Required;UseCompression=True;Allow User Variables=True"
            db = "Produccion"
        End If

        conectionString = conexion.ConnectionString
        ' A MySqlException is only shown in a message box, so the object is still built with a
        ' closed connection, and commands fail until abrirConexion succeeds.
        Try
            conexion.Open()
        Catch ex As MySqlException
            MessageBox.Show("Error de Conexión a la Base de Datos: " & ex.Message)
        Finally
        End Try
    End Sub

    Public Function consulta(ByVal sentenciaSql As String) As MySqlDataReader
        Dim reader As MySqlDataReader
        reader = montadorSentencia(sentenciaSql).ExecuteReader()
        Return reader
    End Function

    Public Function manipuladorDatos(ByVal sentenciaSql As String) As Integer
        Dim filasAfectadas As Integer
        filasAfectadas = montadorSentencia(sentenciaSql).ExecuteNonQuery()
        Return filasAfectadas
    End Function

    Private Function montadorSentencia(ByVal sentenciaSql As String) As MySqlCommand
        Dim comando As New MySqlCommand
        comando.CommandText = sentenciaSql
        comando.CommandType = CommandType.Text
        comando.Connection = Me.conexion
        comando.Transaction = mytrans
        ' A timeout of 0 lets a command run without a time limit.
        comando.CommandTimeout = 0
        Return comando
    End Function

    Public Function ultimo_id(tabla As String) As Long
        Dim resultado As MySqlDataReader
        ' LAST_INSERT_ID() has the same value on every row, so the table filter only decides
        ' whether any row comes back.
        Dim comando As MySqlCommand = montadorSentencia("select LAST_INSERT_ID() as auto_increment from information_schema.tables where TABLE_SCHEMA='intranet' and TABLE_NAME=@tabla")
        comando.Parameters.AddWithValue("@tabla", tabla)
        resultado = comando.ExecuteReader()
        Dim siguiente_clave As Long
        While resultado.Read
            ' The key of this connection's last insert, whatever other sessions insert. If the table
            ' is not found, 0 is returned.
            siguiente_clave = Long.Parse(resultado.GetString("auto_increment"))
            Exit While
        End While
        resultado.Close()
        Return siguiente_clave
    End Function

    Public Function id_update(tabla As String, campo As String, ByVal id_union As Integer) As Long
        Dim resultado As MySqlDataReader
        ' Reads campo from the row with the latest lastmodified for this id_union; with no
        ' matching row, 0 is returned.
        resultado = Me.consulta("SELECT " & campo & " FROM " & tabla & " WHERE id_union = " & id_union & " ORDER BY lastmodified DESC LIMIT 1")
        Dim id_record As Long
        While resultado.Read
            id_record = Long.Parse(resultado.GetString(campo))
            Exit While
        End While
        resultado.Close()
        Return id_record
    End Function

    Public Function nombre_campo_id(tabla As String) As String
        Dim resultado As MySqlDataReader
        ' ordinal_position = 1 picks the table's first column; an empty string means the table was
        ' not found.
        Dim comando As MySqlCommand = montadorSentencia("select column_name from information_schema.COLUMNS where TABLE_SCHEMA = 'intranet' and TABLE_NAME = @tabla and ordinal_position = 1")
        comando.Parameters.AddWithValue("@tabla", tabla)
        resultado = comando.ExecuteReader()
        Dim campo_id As String = ""
        While resultado.Read
            campo_id = resultado.GetString("column_name")
            Exit While
        End While
        resultado.Close()
        Return campo_id
    End Function

    Public Function tabla_ultima_accion() As String
        Dim resultado As MySqlDataReader
        ' The WHERE clause holds only when LAST_INSERT_ID() is nonzero, so before any insert on
        ' this connection no row matches and Nothing is returned; otherwise the first table_name
        ' read is returned.
        resultado = Me.consulta("SELECT table_name FROM information_schema.`TABLES` WHERE LAST_INSERT_ID()")
        Dim tabla As String = Nothing
        While resultado.Read
            tabla = resultado.GetString("table_name")
            Exit While
        End While
        resultado.Close()
        Return tabla
    End Function

    Sub cerrarConexion()
        Me.conexion.Close()
    End Sub

    Sub abrirConexion()
        Me.conexion.Open()
    End Sub

    Function isOpen() As Boolean
        ' Only the Open state counts; Closed, Connecting or Broken all give False.
        If Me.conexion.State = ConnectionState.Open Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
