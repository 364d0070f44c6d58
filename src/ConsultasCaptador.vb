Imports MySql.Data.MySqlClient

''' <summary>
''' The query helper of every screen. Each call opens its own Conexion and closes it when done. Values
''' handed after the SQL text go in as the parameters @p0, @p1, ...
''' </summary>
Public Class ConsultasCaptador

    Dim _auth_id As String

    Public Sub New(id_asunto As Integer, auth_id As String, id_cliente As Integer)
        _auth_id = auth_id
    End Sub

    Private Function comando(cnx As Conexion, sql As String, valores() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, cnx.conexion)
        cmd.CommandTimeout = 0
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    Private Function llenar(cnx As Conexion, sql As String, valores() As Object) As DataTable
        Dim dt As New DataTable
        Using da As New MySqlDataAdapter(comando(cnx, sql, valores))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function consulta_datatable(sql As String, ParamArray valores() As Object) As DataTable
        Dim cnx As New Conexion
        Try
            Return llenar(cnx, sql, valores)
        Finally
            cnx.cerrarConexion()
        End Try
    End Function

    ''' <summary>
    ''' The last row's campo, as the program's own reader loops keep the last value read, so the newest of
    ''' several live rows wins; "" when there is no row, no such column or a NULL.
    ''' </summary>
    Public Function consulta_string(sql As String, campo As String, ParamArray valores() As Object) As String
        Dim dt As DataTable = consulta_datatable(sql, valores)
        If dt.Rows.Count = 0 OrElse Not dt.Columns.Contains(campo) Then Return ""
        Return dt.Rows(dt.Rows.Count - 1)(campo).ToString
    End Function

    ''' <summary>
    ''' Each row's id and cod columns as "(id) cod", the entries of the autocomplete lists.
    ''' </summary>
    Public Function consulta_lista_string(sql As String) As List(Of String)
        Dim lista As New List(Of String)
        For Each fila As DataRow In consulta_datatable(sql).Rows
            lista.Add("(" & fila("id").ToString & ") " & fila("cod").ToString)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' The text between the first "(" and the ")" after it: "(000123) NAME" gives "000123"; "" without one.
    ''' </summary>
    Public Function id_dato(texto As String) As String
        Dim inicio As Integer = texto.IndexOf("(")
        Dim fin As Integer = If(inicio < 0, -1, texto.IndexOf(")", inicio))
        If fin < 0 Then Return ""
        Return texto.Substring(inicio + 1, fin - inicio - 1)
    End Function

    Public Function ejecutar_update(sql As String, ParamArray valores() As Object) As Integer
        Dim cnx As New Conexion
        Try
            Return comando(cnx, sql, valores).ExecuteNonQuery()
        Finally
            cnx.cerrarConexion()
        End Try
    End Function

    Public Function ejecutar_insert(sql As String) As Integer
        Return ejecutar_update(sql)
    End Function

    ''' <summary>
    ''' Inserts the rows of dt, whose column names are the table's, and returns the last new key; 0 on failure.
    ''' </summary>
    Public Function insert_tabla(dt As DataTable, tabla As String) As Integer
        Dim cnx As New Conexion
        Dim id As Integer = 0
        Try
            For Each fila As DataRow In dt.Rows
                Dim campos As New Dictionary(Of String, Object)
                For Each col As DataColumn In dt.Columns
                    campos(col.ColumnName) = fila(col)
                Next
                id = insertar(cnx, tabla, campos)
            Next
        Catch ex As Exception
            id = 0
        Finally
            cnx.cerrarConexion()
        End Try
        Return id
    End Function

    ''' <summary>
    ''' Soft-deletes the row id and inserts a copy of it with dt's columns put over it. Returns the new key;
    ''' 0 on failure.
    ''' </summary>
    Public Function update_insert_select_tabla(dt As DataTable, tabla As String, campo_id As String, id As String) As Integer
        Dim cnx As New Conexion
        Try
            Dim campos As New Dictionary(Of String, Object)
            For Each fila As DataRow In llenar(cnx, "SELECT * FROM `" & tabla & "` WHERE `" & campo_id & "` = @p0", {id}).Rows
                For Each col As DataColumn In fila.Table.Columns
                    If col.ColumnName <> campo_id And col.ColumnName <> "f_eliminar" And col.ColumnName <> "e_eliminar" Then campos(col.ColumnName) = fila(col)
                Next
            Next
            For Each col As DataColumn In dt.Columns
                campos(col.ColumnName) = dt.Rows(0)(col)
            Next
            comando(cnx, "UPDATE `" & tabla & "` SET f_eliminar = Now(), e_eliminar = @p0 WHERE `" & campo_id & "` = @p1", {_auth_id, id}).ExecuteNonQuery()
            Return insertar(cnx, tabla, campos)
        Catch ex As Exception
            Return 0
        Finally
            cnx.cerrarConexion()
        End Try
    End Function

    ''' <summary>
    ''' "" goes in as NULL, and text for a date column is read back as the date it was written from.
    ''' </summary>
    Private Function insertar(cnx As Conexion, tabla As String, campos As Dictionary(Of String, Object)) As Integer
        Dim fechas As New List(Of String)
        For Each fila As DataRow In llenar(cnx, "SELECT column_name FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = 'intranet' AND TABLE_NAME = @p0 AND DATA_TYPE IN ('date', 'datetime', 'timestamp')", {tabla}).Rows
            fechas.Add(fila(0).ToString)
        Next
        Dim marcas As New List(Of String)
        Dim valores As New List(Of Object)
        For Each campo In campos
            Dim valor As Object = campo.Value
            If TypeOf valor Is String AndAlso CStr(valor) = "" Then
                valor = DBNull.Value
            ElseIf TypeOf valor Is String AndAlso fechas.Contains(campo.Key) Then
                valor = DateTime.Parse(valor)
            End If
            marcas.Add("@p" & valores.Count)
            valores.Add(valor)
        Next
        Dim cmd As MySqlCommand = comando(cnx, "INSERT INTO `" & tabla & "` (`" & String.Join("`, `", campos.Keys) & "`) VALUES (" & String.Join(", ", marcas) & ")", valores.ToArray)
        cmd.ExecuteNonQuery()
        Return CInt(cmd.LastInsertedId)
    End Function

    Public Function texto_estado(id_tipodeestado As Integer) As String
        Return consulta_string("SELECT cod_tipodeestado FROM cptcn_altasbajas_tiposdeestados WHERE id_tipodeestado = @p0", "cod_tipodeestado", id_tipodeestado)
    End Function

    ''' <summary>
    ''' True in the states where tb_estado_TextChanged lets employees be added: 1, and 3 for "Gestor Central".
    ''' </summary>
    Public Function modificar_altas_bajas(id_solicitud_altabaja As Integer, permisos_cptcn As ArrayList) As Boolean
        Dim estado As String = consulta_string("SELECT id_tipodeestado FROM cptcn_altasbajas_solicitud_estados WHERE f_eliminar IS NULL AND id_solicitud_altabaja = @p0", "id_tipodeestado", id_solicitud_altabaja)
        Return estado = "1" Or (estado = "3" And permisos_cptcn.Contains("Gestor Central"))
    End Function

    Private Function tipos_ficheros_visibles(id_submodulo As Integer) As DataTable
        Return consulta_datatable("SELECT id_tipo_fichero, tipo_fichero FROM tipos_ficheros WHERE visible_altas = 1 AND id_submodulo = @p0", id_submodulo)
    End Function

    ''' <summary>
    ''' One column b.`tipo_fichero` per visible file type, for the employee list of the request.
    ''' </summary>
    Public Function select_documentos_visibles_altas_bajas(tipo As String, id_submodulo As Integer) As String
        Dim columnas As String = ""
        For Each fila As DataRow In tipos_ficheros_visibles(id_submodulo).Rows
            columnas &= ", b.`" & fila("tipo_fichero").ToString & "`"
        Next
        Return columnas
    End Function

    ''' <summary>
    ''' The state (adjunto, subido) of each visible file type, one column per type named after it.
    ''' </summary>
    Public Function group_concat_documentos_visibles_altas_bajas(tipo As String, id_submodulo As Integer) As String
        Dim columnas As String = ""
        For Each fila As DataRow In tipos_ficheros_visibles(id_submodulo).Rows
            columnas &= ", GROUP_CONCAT(IF(a.id_tipo_fichero = " & CInt(fila("id_tipo_fichero")) & ", a.estado, NULL)) AS `" & fila("tipo_fichero").ToString & "`"
        Next
        Return columnas
    End Function

    ''' <summary>
    ''' Colours the rows of annulled employees and the document-state cells of the employee grid.
    ''' </summary>
    Public Sub color_fila_estado(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        Dim dtg As DataGridView = sender
        For Each fila As DataGridViewRow In dtg.Rows
            If dtg.Columns.Contains("Anulado") AndAlso Convert.ToString(fila.Cells("Anulado").Value) = "Anulado" Then
                fila.DefaultCellStyle.BackColor = Color.PaleGoldenrod
            End If
            For Each celda As DataGridViewCell In fila.Cells
                Select Case Convert.ToString(celda.Value)
                    Case "adjunto"
                        celda.Style.BackColor = Color.PaleGreen
                    Case "subido"
                        celda.Style.BackColor = Color.Khaki
                    Case "error"
                        celda.Style.BackColor = Color.LightCoral
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Hides the key columns of the employee grid.
    ''' </summary>
    Public Sub formato_columnas_dtg(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        Dim dtg As DataGridView = sender
        For Each nombre In {"id_dato_solicitud_altabaja", "id", "id_puesto"}
            If dtg.Columns.Contains(nombre) Then dtg.Columns(nombre).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Every control of type T inside contenedor, at any depth.
    ''' </summary>
    Public Function ObtenerControles(Of T As Control)(contenedor As Control) As List(Of T)
        Dim controles As New List(Of T)
        For Each hijo As Control In contenedor.Controls
            If TypeOf hijo Is T Then controles.Add(hijo)
            controles.AddRange(ObtenerControles(Of T)(hijo))
        Next
        Return controles
    End Function

    ''' <summary>
    ''' The codes of the employees with a definitive leave.
    ''' </summary>
    Public Function bajas_definitivas() As List(Of String)
        Dim codigos As New List(Of String)
        For Each fila As DataRow In consulta_datatable("SELECT DISTINCT cod_empleado FROM cptcn_bajasdefinitivas").Rows
            codigos.Add(fila("cod_empleado").ToString)
        Next
        Return codigos
    End Function

End Class
