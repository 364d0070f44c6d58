' Backs the alta (registration) request form: it exports a request's employee rows to an Excel
' workbook, fills the detail fields from a double-clicked grid row, and keeps the request list
' refreshed. It also soft-deletes requests that have no live data rows. A group box of document
' buttons is built from the file types stored in the database. A left click on one of these
' buttons opens a context menu, and each menu item hands the button's Tag to Enviar_email and then
' recolors the attachment buttons. Every helper object is created per call from the shared
' id_asunto_, _auth_id, id_cliente_ and _permisos_cptcn fields, and the Excel export also uses
' _ruta_alta.
Imports System.Runtime.InteropServices
Imports System.Collections
Imports MySql.Data.MySqlClient
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports System.IO
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Partial Public Class Alta
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the workbook path on success, or a text starting with "Error - " on any exception,
    ''' so callers must check that prefix. The path is built by plain concatenation with no
    ''' separator added. For example, a _ruta_alta of "C:\altas\" and a name of "A1" give
    ''' "C:\altas\A1.xlsx".
    ''' </summary>
    Public Function excel_altas(id_solicitud_altabaja As Integer, nombre_archivo As String) As String
        'CREAR EXCEL DE ALTAS
        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim ruta_excel_documento As String = ""
        ' consulta is declared outside the Try so the Catch block can write the failing SQL to the
        ' log.
        Dim consulta As String = ""

        Try
            'CONSULTA PARA RECOGER DATOS DE LA SOLICITUD SELECCIONADA
            consulta = "SELECT DISTINCT d.id_dato_solicitud_altabaja, r.revision as Rev, d.cod_empleado, if(ISNULL(d.nombre), 
UPPER(CONCAT(e.apellidos, ', ', e.nombre)), d.nombre) as nombre_completo, if(ISNULL(d.nif), e.dni_sf, d.nif) as nif, if(ISNULL(d.naf), e.num_seg_soc, d.naf) as naf, if(ISNULL(DATE_FORMAT(d.f_nacimiento, '%d-%m-%Y')), 
DATE_FORMAT(e.f_nacimiento, '%d-%m-%Y'), DATE_FORMAT(d.f_nacimiento, '%d-%m-%Y')) as f_nacimiento, DATE_FORMAT(d.f_alta_baja, '%d-%m-%Y') as f_alta_baja, 
UPPER(IF(d.categoria LIKE '%ª%', TRIM(SUBSTR(d.categoria, 1, INSTR(d.categoria,'ª'))), d.categoria)) as categoria, 
UPPER(IF(d.categoria LIKE '%ª%', TRIM(SUBSTR(d.categoria, INSTR(d.categoria,'ª') + 1, INSTR(d.categoria,' (') - INSTR(d.categoria,'ª') )), d.categoria)) as oficio, 
d.grupo_cotizacion, d.tipo_contrato, d.duracion, d.condiciones, d.observaciones FROM cptcn_altasbajas_solicitud_datos as d 
LEFT JOIN cptcn_altasbajas_solicitud_revisiones as r on r.id_revision_solicitud_altabaja=d.id_revision_solicitud_altabaja
LEFT JOIN empleados as e on e.cod_empleado=d.cod_empleado
WHERE d.f_eliminar IS NULL AND d.id_solicitud_altabaja = " & id_solicitud_altabaja & " ORDER BY d.cod_empleado DESC, d.f_alta_baja ASC"

            ' Each personal field takes the request row's value and falls back to the employees
            ' table only when that value is NULL. Soft-deleted rows are excluded. categoria is
            ' split at 'ª'. For "1ª OFICIAL (ALBAÑIL)", categoria becomes "1ª" and oficio is taken
            ' from position 3 with length 11-2=9, giving " OFICIAL ", which is trimmed to
            ' "OFICIAL". Without an 'ª', both columns hold the whole categoria.
            Dim dt As DataTable = consultas_captador.consulta_datatable(consulta)

            ' The workbook builder takes a DataSet, so the single result table is wrapped in one.
            Dim ds As New DataSet
            ds.Tables.Add(dt)

            ' The target folder is created first, so the workbook can be written even on the first
            ' export.
            If Not Directory.Exists(_ruta_alta) Then Directory.CreateDirectory(_ruta_alta)

            ' These header values are read from the form's text boxes at call time, so the center
            ' fields must already be filled.
            Dim hash_data As New Hashtable
            hash_data.Add("delegacion", tb_centro_cotizacion.Text)
            hash_data.Add("ccc", tb_ccc.Text)
            hash_data.Add("id_centro_cotizacion", tb_id_centro_cotizacion.Text)

            Dim archivos_excel As New ArchivosExcel(id_asunto_, _auth_id, id_cliente_)

            archivos_excel.excel_altas(_ruta_alta, nombre_archivo, ds, hash_data)

            ruta_excel_documento = _ruta_alta + nombre_archivo + ".xlsx"

        Catch ex As Exception
            MsgBox("Excepcion: " & ex.Message)
            ' Single quotes in the SQL and in the message are turned into double quotes so the
            ' text fits inside the quoted literals of the log insert.
            consultas_captador.ejecutar_insert("INSERT INTO cptcn_log (descripcion, ex, e_crear, f_crear) VALUES " & _
                                      "('" & consulta.Replace("'", """") & "', '" & ex.Message.Replace("'", """") & "', " & _auth_id & ", Now())")
            ruta_excel_documento = "Error - " & ex.Message
        End Try
        Return ruta_excel_documento
    End Function


    Private Sub tb_codigo_vb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_codigo_vb.KeyPress
        ' Only digit keys are accepted, and only while the box holds at most 3 characters. So
        ' "123" takes a fourth digit, and "1234" takes no more digits. Backspace always goes through.
        If e.KeyChar <> ControlChars.Back And (Not IsNumeric(e.KeyChar) Or sender.TextLength > 3) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Uses the same four-digit filter as tb_codigo_vb. TextLength is read through late binding on
    ''' the Object sender and counts only the characters already in the box.
    ''' </summary>
    Private Sub tb_codigo_autorizacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_codigo_autorizacion.KeyPress
        If e.KeyChar <> ControlChars.Back And (Not IsNumeric(e.KeyChar) Or sender.TextLength > 3) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Copies the clicked row into the detail fields. A RowIndex below zero is a header click and
    ''' is ignored.
    ''' </summary>
    Private Sub dtg_empleados_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtg_empleados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim dtg As DataGridView = sender

        ' Each cell is read by its column name (nombre, GC, TC and so on), so the grid must expose
        ' those columns. A DBNull cell becomes an empty string.
        Dim cod_empleado As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("cod_empleado").Value), "", dtg.Rows(e.RowIndex).Cells("cod_empleado").Value)
        Dim nombre_completo As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("nombre").Value), "", dtg.Rows(e.RowIndex).Cells("nombre").Value)
        Dim nif As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("nif").Value), "", dtg.Rows(e.RowIndex).Cells("nif").Value)
        Dim naf As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("naf").Value), "", dtg.Rows(e.RowIndex).Cells("naf").Value)
        Dim fecha_nacimiento As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("f_nacimiento").Value), "", dtg.Rows(e.RowIndex).Cells("f_nacimiento").Value)
        Dim fecha_alta_baja As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("f_alta_baja").Value), "", dtg.Rows(e.RowIndex).Cells("f_alta_baja").Value)
        Dim grupo_cotizacion As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("GC").Value), "", dtg.Rows(e.RowIndex).Cells("GC").Value)
        Dim tipo_contrato As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("TC").Value), "", dtg.Rows(e.RowIndex).Cells("TC").Value)
        Dim duracion As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("duracion").Value), "", dtg.Rows(e.RowIndex).Cells("duracion").Value)
        Dim condiciones As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("condiciones").Value), "", dtg.Rows(e.RowIndex).Cells("condiciones").Value)
        Dim observaciones As String = IIf(IsDBNull(dtg.Rows(e.RowIndex).Cells("observaciones").Value), "", dtg.Rows(e.RowIndex).Cells("observaciones").Value)
        ' The row's positions come from a separate query, with id_puesto left-padded to three
        ' digits, so 7 becomes "007". The id is passed through a session variable set in the same
        ' statement batch.
        Dim puestos As String = consultas_captador.consulta_string("SET @id_dato_solicitud_altabaja:=" & dtg.Rows(e.RowIndex).Cells("id_dato_solicitud_altabaja").Value & ";
SELECT LPAD(d.id_puesto, 3, '0') as id_puesto
FROM cptcn_altasbajas_solicitud_datos as d 
LEFT JOIN fr_puestos as fr on fr.id_puesto=d.id_puesto
WHERE d.id_dato_solicitud_altabaja = @id_dato_solicitud_altabaja", "id_puesto")

        tb_nombre_empleado.Text = nombre_completo
        tb_nif.Text = nif
        tb_naf.Text = naf
        ' An empty date leaves its picker as it was.
        If fecha_nacimiento <> "" Then dtp_f_nacimiento.Value = fecha_nacimiento
        ' The alta picker is put back into the short date format before it receives a value.
        dtp_f_alta.Format = DateTimePickerFormat.Short
        dtp_f_alta.CustomFormat = False
        ' The date arrives as "dd-mm-yyyy" text and is converted to a date on assignment using the
        ' current culture.
        If fecha_alta_baja <> "" Then dtp_f_alta.Value = fecha_alta_baja
        tb_puestos.ResetText()
        tb_puestos.Text = puestos
        tb_gc.Text = grupo_cotizacion
        tb_tc.Text = tipo_contrato
        tb_duracion.Text = duracion
        tb_condiciones.Text = condiciones
        tb_observaciones.Text = observaciones
        tb_codigo_empleado.Text = cod_empleado

        ' Once the fields are loaded, the attachment buttons on the containing form are recolored.
        Dim envio_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        envio_email.color_documentos_adjuntos(Me.FindForm)

    End Sub


    ''' <summary>
    ''' Leaving the birth date moves focus straight to the duration box.
    ''' </summary>
    Private Sub dtp_f_nacimiento_LostFocus(sender As Object, e As System.EventArgs) Handles dtp_f_nacimiento.LostFocus
        tb_duracion.Focus()
    End Sub


    ''' <summary>
    ''' Leaving the observations box moves focus to the add-employee button.
    ''' </summary>
    Private Sub tb_observaciones_LostFocus(sender As Object, e As System.EventArgs) Handles tb_observaciones.LostFocus
        bt_añadir_empleado.Focus()
    End Sub


    Private Sub lbx_puestos_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbx_puestos.MouseMove
        Dim lbx As ListBox = sender


        Dim punto As New Point(e.X, e.Y)

        'El indice del elemento donde estoy posicionado.
        Dim pos As Integer = lbx.IndexFromPoint(punto)

        ' IndexFromPoint gives -1 when the pointer is not over an item, so the tooltip is then
        ' left as it is.
        If pos > -1 Then
            'La cadena que hay en el elemento.
            Dim Cadena As String = lbx.Items(pos).ToString()

            'Crea un objeto Graphics.
            Dim g As Graphics = lbx.CreateGraphics()

            'Si la anchura de la cadena es mayor que lbx.ClientRectangle.Width, es porque el elemento está oculto.
            If g.MeasureString(Cadena, lbx.Font).Width > lbx.ClientRectangle.Width Then
                'Asigna un booble a lbx
                ToolTip1.SetToolTip(lbx, Cadena)
            Else
                'Asigna cadena vacía.
                ToolTip1.SetToolTip(lbx, "")
            End If
            ' A new Graphics is created on every mouse move, so it is disposed here each time.
            g.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Shows the whole text as a tooltip, since the positions list can be wider than the box.
    ''' </summary>
    Private Sub tb_puestos_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tb As TextBox = sender

        ToolTip1.SetToolTip(tb, tb.Text)
    End Sub


    ''' <summary>
    ''' Clears the old binding first so the new table is bound without leftover members. dt must
    ''' have "nombre" for display and "codigo" for SelectedValue.
    ''' </summary>
    Public Sub cargar_combobox(cb As ComboBox, dt As DataTable)
        cb.DataSource = Nothing
        cb.ValueMember = Nothing
        cb.DisplayMember = Nothing
        cb.SelectedValue = Nothing
        cb.Text = Nothing
        cb.DataSource = dt
        cb.DisplayMember = "nombre"
        cb.ValueMember = "codigo"
    End Sub

    ''' <summary>
    ''' Binds for display only. No ValueMember is set, so dt only needs a "nombre" column.
    ''' </summary>
    Public Sub cargar_combobox_solonombre(cb As ComboBox, dt As DataTable)
        cb.DataSource = Nothing
        cb.ValueMember = Nothing
        cb.DisplayMember = Nothing
        cb.SelectedValue = Nothing
        cb.Text = Nothing
        cb.DataSource = dt
        cb.DisplayMember = "nombre"
    End Sub

    ''' <summary>
    ''' Builds one button per file type that is marked visible_altas for submodule 33, all placed on
    ''' row 0 of a nine-column table.
    ''' </summary>
    Public Function groupbox_adjuntos() As GroupBox
        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim asuntosTecnicos As New SeleccionPersonal(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim id_modulo As Integer = 19
        Dim id_submodulo As Integer = 33
        Dim query As String = "SELECT * FROM tipos_ficheros WHERE visible_altas = 1 AND id_submodulo = " & id_submodulo
        Dim dt As DataTable = consultas_captador.consulta_datatable(query)


        'CREAMOS EL GROUP BOX DE DOCUMENTOS

        Dim nameGroupBox = "gb_documentos_adjuntos"
        Dim grupo As New GroupBox() With {
            .Name = nameGroupBox,
            .Text = "Documentos adjuntos",
            .Dock = DockStyle.Fill
        }
        grupo.Font = New Font(grupo.Font, FontStyle.Bold)

        'CREAMOS EL TABLELAYOUTPANEL QUE CONTENDRA LOS FILES DE DOCUMENTOS
        Dim tblpnlDocumentacion As New TableLayoutPanel
        tblpnlDocumentacion.AutoScroll = True
        tblpnlDocumentacion.Name = "tlp_" & nameGroupBox
        tblpnlDocumentacion.ColumnCount = 9  'depende de la resolución de pantalla del ordenador
        tblpnlDocumentacion.RowCount = 1
        For i As Integer = 0 To tblpnlDocumentacion.ColumnCount - 1
            ' Every column gets the same percentage. Percent sizes are shared out proportionally,
            ' so the nine columns end up equally wide.
            tblpnlDocumentacion.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(1 / tblpnlDocumentacion.ColumnCount)))
        Next
        For j As Integer = 0 To tblpnlDocumentacion.RowCount - 1
            tblpnlDocumentacion.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(1 / tblpnlDocumentacion.RowCount)))
        Next
        tblpnlDocumentacion.Dock = DockStyle.Fill
        tblpnlDocumentacion.Padding = New Padding(0)

        'RECORREMOS LOS TIPOS DE FICHEROS PARA CREAR LOS BOTONES DONDE SUBIREMOS EL DOCUMENTO CORRESPONDIENTE
        Dim fila As Integer = 0
        Dim columna As Integer = 0
        For Each dr In dt.Rows
            'ESTAS 3 LINEAS SON NECESARIAS PARA GRANDES RESOLUCIONES DE PANTALLA
            Dim b As Button = asuntosTecnicos.crear_cuadro_herramienta(5, dr("id_tipo_fichero"), dr("tipo_fichero"), dr("id_tipo_fichero"), 1)
            b.Dock = DockStyle.Fill
            ' The click handler reads the button's Tag to tell which file type the menu acts on.
            AddHandler b.MouseClick, AddressOf menu_documentos

            ' Each button gets its own ToolTip that shows the file type name.
            Dim tt As New ToolTip
            tt.SetToolTip(b, dr("tipo_fichero"))
            tblpnlDocumentacion.Controls.Add(b, columna, fila)
            columna += 1
        Next

        grupo.Controls.Add(tblpnlDocumentacion)

        ' The group box keeps its bold title. Only its direct child, the table panel, is reset to
        ' regular, and the buttons take that font unless they set their own.
        For Each ctl As Control In grupo.Controls
            ctl.Font = New Font(grupo.Font, FontStyle.Regular)
        Next
        Return grupo
    End Function


    ''' <summary>
    ''' Reacts only to the left button. A new context menu is built on every click, and each item
    ''' copies the button's Tag so its handler knows the file type.
    ''' </summary>
    Public Sub menu_documentos(sender As Object, e As MouseEventArgs)
        Dim envio_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim boton As Button = sender

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ctm As New ContextMenuStrip()
            Dim mnu_subir_documento As New ToolStripMenuItem()

            mnu_subir_documento.Text = "Subir Documento"
            mnu_subir_documento.Tag = boton.Tag
            AddHandler mnu_subir_documento.Click, AddressOf subir_documento
            ctm.Items.Add(mnu_subir_documento)

            Dim mnu_adjuntar_documento As New ToolStripMenuItem()
            mnu_adjuntar_documento.Text = "Adjuntar Documento"
            mnu_adjuntar_documento.Tag = boton.Tag
            AddHandler mnu_adjuntar_documento.Click, AddressOf adjuntar_documento
            ctm.Items.Add(mnu_adjuntar_documento)

            Dim mnu_ver_documento As New ToolStripMenuItem()
            mnu_ver_documento.Text = "Ver Documento"
            mnu_ver_documento.Tag = boton.Tag
            AddHandler mnu_ver_documento.Click, AddressOf ver_documento
            ctm.Items.Add(mnu_ver_documento)

            Dim quitar_adjunto As New ToolStripMenuItem()
            quitar_adjunto.Text = "Quitar adjunto"
            quitar_adjunto.Tag = boton.Tag
            AddHandler quitar_adjunto.Click, AddressOf adjuntar_documento
            ctm.Items.Add(quitar_adjunto)

            ' The menu opens at the current cursor position in screen coordinates.
            ctm.Show(Control.MousePosition.X, Control.MousePosition.Y)
        End If
    End Sub


    ''' <summary>
    ''' Rebinding the grid drops any row styling, so the highlight is applied again on every tick.
    ''' The row whose codigo equals the first word of tb_codigo is painted blue. For example, "AB12
    ''' Obra" matches codigo "AB12". The loop stops at the first match.
    ''' </summary>
    Private Sub tmr_actualizar_altas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_actualizar_altas.Tick
        Dim bs As New BindingSource()
        bs.DataSource = actualizar_solicitud_alta(_auth_id)
        dtg_solicitudes.DataSource = bs

        For Each row In dtg_solicitudes.Rows
            If tb_codigo.Text.Split(" ")(0) = dtg_solicitudes.Rows(row.Index).Cells("codigo").Value Then
                dtg_solicitudes.Rows(row.Index).DefaultCellStyle.BackColor = Color.Blue
                dtg_solicitudes.Rows(row.Index).DefaultCellStyle.ForeColor = Color.White
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Reloads the request list on demand without the highlight that the timer applies.
    ''' </summary>
    Private Sub bt_actualizar_solicitud_Click(sender As Object, e As EventArgs) Handles bt_actualizar_solicitud.Click
        Dim bs As New BindingSource()
        bs.DataSource = actualizar_solicitud_alta(_auth_id)
        dtg_solicitudes.DataSource = bs
    End Sub


    ''' <summary>
    ''' A request is only soft-deleted, by setting f_eliminar and e_eliminar, and only when it has
    ''' no live data rows. resultado starts at -1 for each selected request and stays -1 when no such
    ''' row is found.
    ''' </summary>
    Private Sub bt_eliminar_solicitud_Click(sender As Object, e As EventArgs) Handles bt_eliminar_solicitud.Click
        ' ELIMINAMOS LA SOLICITUD DE ALTA SELECCIONADA EN CASO DE QUE NO EXISTAN DATOS ASOCIADOS A LA MISMA PARA DARLE UN TRATAMIENTO
        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim resultado As Integer = -1
        For Each row In dtg_solicitudes.SelectedRows
            resultado = -1
            Dim dr As MySqlDataReader
            Dim cnx As New Conexion
            ' Each selected request gets its own connection, which is closed in both branches
            ' below before the update runs through the separate helper.
            If Not cnx.isOpen() Then cnx.abrirConexion()
            Try
                Dim id_solicitud_altabaja As Integer = dtg_solicitudes.Rows(row.Index).Cells("id").Value
                Dim nombre_solicitud_altabaja As String = dtg_solicitudes.Rows(row.Index).Cells("codigo").Value

                Dim query As String = "SELECT DISTINCT d.id_dato_solicitud_altabaja FROM cptcn_altasbajas_solicitud_datos as d WHERE d.f_eliminar IS NULL AND d.id_solicitud_altabaja = " & id_solicitud_altabaja

                dr = cnx.consulta(query)

                If Not dr.HasRows Then
                    dr.Close()
                    cnx.cerrarConexion()
                Else
                    While dr.Read
                        ' Any live data row leaves resultado holding that row's id, which blocks
                        ' the soft delete for this request.
                        resultado = dr("id_dato_solicitud_altabaja")
                    End While
                    dr.Close()
                    cnx.cerrarConexion()
                End If

                If resultado = -1 Then
                    Dim delete_solicitud As Integer = consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud SET f_eliminar = Now(), e_eliminar = " & _auth_id & " WHERE id_solicitud_altabaja = " & id_solicitud_altabaja)
                    ' The message happens only when exactly one request row was marked.
                    If delete_solicitud = 1 Then
                        MsgBox("Se ha eliminado la solicitud " & nombre_solicitud_altabaja)

                    End If
                End If

            Catch ex As Exception
                ' On failure the connection is closed, the error is shown, and the loop continues
                ' with the next selected request.
                cnx.cerrarConexion()
                MsgBox("Error numero: " & Err.Number & (Err.Description))
            End Try
        Next
        ' The list is reloaded once every selected request has been handled.
        Dim bs As New BindingSource()
        bs.DataSource = actualizar_solicitud_alta(_auth_id)
        dtg_solicitudes.DataSource = bs
    End Sub


    ''' <summary>
    ''' Passes the clicked menu item, which carries the button's Tag, to Enviar_email and then
    ''' recolors the attachment buttons on the containing form.
    ''' </summary>
    Private Sub subir_documento(sender As ToolStripMenuItem, e As EventArgs)
        Dim envio_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim formulario As Form = Me.FindForm
        envio_email.subir_documento(formulario, sender)
        envio_email.color_documentos_adjuntos(formulario)
    End Sub


    ''' <summary>
    ''' Same pattern as subir_documento, but calls adjuntar_documento before the recolor.
    ''' </summary>
    Private Sub adjuntar_documento(sender As ToolStripMenuItem, e As EventArgs)
        Dim envio_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim formulario As Form = Me.FindForm
        envio_email.adjuntar_documento(formulario, sender)
        envio_email.color_documentos_adjuntos(formulario)
    End Sub


    ''' <summary>
    ''' Same pattern, calling ver_documento, and the buttons are recolored afterwards as well.
    ''' </summary>
    Private Sub ver_documento(sender As ToolStripMenuItem, e As EventArgs)
        Dim envio_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim formulario As Form = Me.FindForm
        envio_email.ver_documento(formulario, sender)
        envio_email.color_documentos_adjuntos(formulario)
    End Sub

End Class
