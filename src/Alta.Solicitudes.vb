' Handles requests to register employees (type "A") on a form: selecting an employee from the
' search box, creating a request, listing requests and their employee rows, styling the grids and
' reopening a request. Every method builds its own ConsultasCaptador from the shared id_asunto_,
' _auth_id and id_cliente_. A request's numeric id moves through tb_codigo.Tag,
' actualizar_empleados_alta and list_cc. formato_dtg must attach its handlers before the grids are
' bound, so that each rebind restyles the rows and double-clicking a request reloads it.
Imports DataGridViewAutoFilter
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Partial Public Class Alta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the employee fields from the database when the search text holds a code in
    ''' parentheses, locks those fields against editing and records the employee's position id in
    ''' categoria_doraemon.
    ''' </summary>
    Private Sub bt_seleccionar_empleado_Click(sender As Object, e As EventArgs) Handles bt_seleccionar_empleado.Click
        Dim con As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim id As String
        ' Text without both parentheses is treated as free text, so the else branch clears the
        ' fields instead.
        If tb_buscar_empleado.Text.Contains("(") And tb_buscar_empleado.Text.Contains(")") Then
            'si es números + letras, selecciona el empleado, los números obtenidos entre parentesis
            id = con.id_dato(tb_buscar_empleado.Text()).TrimStart("0")
            ' Only digits may reach the query; anything else becomes "0". For "PEREZ, JUAN
            ' (000123)" the id is "123", but "(000)" trims to "" and fails the match.
            If Not Regex.IsMatch(id, "^[0-9]+$") Then id = "0"
            Dim dt_empleados As DataTable = con.consulta_datatable("SELECT LPAD(cod_empleado, 6, '0') as cod_empleado, UPPER(CONCAT(apellidos, ', ', nombre)) AS nombre_completo, dni_sf, num_seg_soc, f_nacimiento FROM empleados WHERE cod_empleado = " & id & " LIMIT 1")
            ' LIMIT 1 yields at most one row; when no employee matches, the fields keep their
            ' previous contents and stay enabled.
            If dt_empleados.Rows.Count = 1 Then
                For Each dr As DataRow In dt_empleados.Rows
                    tb_codigo_empleado.Text = dr.Item("cod_empleado")
                    tb_nombre_empleado.Text = dr.Item("nombre_completo")
                    ' Each optional column is copied only when not NULL, so a missing NIF, NAF or
                    ' birth date leaves the earlier value in the box.
                    If Not (IsDBNull(dr.Item("dni_sf"))) Then
                        tb_nif.Text = dr.Item("dni_sf")
                    End If
                    If Not (IsDBNull(dr.Item("num_seg_soc"))) Then
                        tb_naf.Text = (dr.Item("num_seg_soc"))
                    End If
                    If Not (IsDBNull(dr.Item("f_nacimiento"))) Then
                        dtp_f_nacimiento.Text = (dr.Item("f_nacimiento"))
                    End If
                    tb_puestos.ResetText()
                    ' Returns text like "NAME (007)", which id_dato reduces to the number inside
                    ' the parentheses, as with the employee search text.
                    Dim nombre = con.consulta_string("SELECT concat(puesto_solvirel, ' (', LPAD(id_puesto, 3, '0'), ')') as puesto_solvirel FROM excel_empleados_categoria_superior WHERE id_empleado = " & id, "puesto_solvirel")
                    Dim id_puesto As Integer = -1
                    ' If the employee has no position, categoria_doraemon goes back to -1.
                    If Not nombre = "" Then
                        id_puesto = con.id_dato(nombre)
                    End If
                    categoria_doraemon = id_puesto
                Next
                ' These values come from the employee record, so they are locked and the new-NAF
                ' option is cleared.
                tb_nombre_empleado.Enabled = False
                tb_nif.Enabled = False
                tb_naf.Enabled = False
                dtp_f_nacimiento.Enabled = False
                ck_nuevo_NAF.Checked = False
                ck_nuevo_NAF.Enabled = False
            End If
        Else
            ' Both branches end with the fields disabled; here they are also emptied and the birth
            ' date reset to now.
            tb_nombre_empleado.ResetText()
            tb_nif.ResetText()
            tb_naf.ResetText()
            dtp_f_nacimiento.Value = Now
            tb_nombre_empleado.Enabled = False
            tb_nif.Enabled = False
            tb_naf.Enabled = False
            dtp_f_nacimiento.Enabled = False
            ck_nuevo_NAF.Enabled = False
        End If

        tb_puestos.Focus()


    End Sub

    ''' <summary>
    ''' Creates a request row, then its first state row, then a revision, and reloads both grids. It
    ''' stops early if the user cancels or no contribution centre is set.
    ''' </summary>
    Private Sub bt_nueva_solicitud_Click(sender As Object, e As EventArgs) Handles bt_nueva_solicitud.Click
        Dim con As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim respuesta = MsgBox("Va a crear una nueva solicitud de Alta, ¿Desea continuar?", MsgBoxStyle.OkCancel)
        If respuesta = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim id_delegacion = delegacion_empleado(CInt(_auth_id), "id_delegacion")
        Dim id_tipodeestado = 1
        Dim cc = ""
        Dim id_solicitud As Integer
        cc = IIf(tb_id_centro_cotizacion.Text() = "", "", tb_id_centro_cotizacion.Text())

        If Not cc = "" Then

            Dim dt_solicitud As New DataTable
            dt_solicitud.Columns.Add("id_delegacion")
            dt_solicitud.Columns.Add("id_centro_cotizacion")
            dt_solicitud.Columns.Add("tipo")
            dt_solicitud.Columns.Add("e_crear")
            dt_solicitud.Columns.Add("f_crear")

            ' Tipo "A" is the marker that actualizar_solicitud_alta filters on; the creator is
            ' _auth_id.
            dt_solicitud.Rows.Add(id_delegacion, cc, "A", _auth_id, Now())
            ' insert_tabla's return value becomes the foreign key of the state row and the
            ' argument to crear_revision, so the inserts must run in this order.
            id_solicitud = con.insert_tabla(dt_solicitud, "cptcn_altasbajas_solicitud")
            Dim dt_estado As New DataTable
            dt_estado.Columns.Add("id_solicitud_altabaja")
            dt_estado.Columns.Add("id_tipodeestado")
            dt_estado.Columns.Add("e_crear")
            dt_estado.Columns.Add("f_crear")

            ' New requests start in state 1; tb_estado.Tag later keeps that id while the text
            ' shows its label.
            dt_estado.Rows.Add(id_solicitud, id_tipodeestado, _auth_id, Now())
            con.insert_tabla(dt_estado, "cptcn_altasbajas_solicitud_estados")
            crear_revision(id_solicitud)

            MsgBox("Se ha creado la solicitud de alta correctamente")
            tb_empleado.Text = con.consulta_string("SELECT  UPPER(CONCAT(apellidos, ', ', nombre)) AS nombre_completo FROM empleados WHERE cod_empleado = " & CInt(_auth_id), "nombre_completo")
            tb_delegacion.Text = delegacion_empleado(CInt(_auth_id), "delegacion")

            tb_estado.Tag = id_tipodeestado
            tb_estado.Text = con.texto_estado(id_tipodeestado)
            dtp_solicitud.Value = Now()
            Dim bs As New BindingSource()
            ' Reloads the request list so the new request appears; the employee grid is bound to
            ' the new request's id.
            bs.DataSource = actualizar_solicitud_alta(CInt(_auth_id))
            dtg_solicitudes.DataSource = bs

            Dim bs2 As New BindingSource()
            bs2.DataSource = actualizar_empleados_alta(id_solicitud)
            dtg_empleados.DataSource = bs2


            tb_buscar_empleado.Focus()
        Else

            MsgBox("No ha introducido centro de cotizacion. Proceso cancelado")
        End If
    End Sub

    ''' <summary>
    ''' Returns at most 500 type "A" requests that are not deleted. Users without the "Gestor
    ''' Central" permission only see requests they created. Rows are ordered by state id ascending,
    ''' then newest first.
    ''' </summary>
    Public Function actualizar_solicitud_alta(ByVal cod_empleado As Integer) As DataTable
        Dim con As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim dt As DataTable
        Dim _cod_empleado As String = ""
        Dim gestor_central = "Gestor Central"
        Dim panel_inicio As New Panel_Inicio

        ' Also stores the permissions in the shared _permisos_cptcn field as a side effect.
        _permisos_cptcn = panel_inicio.recuperar_permisos_cptcn(CInt(_auth_id))

        If Not (_permisos_cptcn.Contains(gestor_central)) Then
            _cod_empleado = " AND s.e_crear = " & cod_empleado

        Else
            _cod_empleado = " "
        End If


        ' The codigo column pads the id to five digits and appends the creation year, e.g. id 42
        ' gives "00042-" plus the year; recuperar_solicitud parses it back by splitting on "-".
        dt = con.consulta_datatable("SELECT DISTINCT concat(LPAD(s.id_solicitud_altabaja, 5, '0') , '-', year(s.f_crear)) as codigo, s.f_crear as fecha, t.cod_tipodeestado as `estado`, cc.centro_cotizacion, 
s.id_solicitud_altabaja as id FROM cptcn_altasbajas_solicitud as s 
LEFT JOIN cptcn_altasbajas_solicitud_estados as e on e.id_solicitud_altabaja=s.id_solicitud_altabaja and e.f_eliminar IS NULL
LEFT JOIN centros_cotizacion as cc on cc.id_centro_cotizacion=s.id_centro_cotizacion 
LEFT JOIN cptcn_altasbajas_tiposdeestados as t on t.id_tipodeestado=e.id_tipodeestado WHERE s.f_eliminar IS NULL AND s.tipo = 'A' " & _cod_empleado & " ORDER BY e.id_tipodeestado ASC, fecha DESC LIMIT 500")

        Return dt
    End Function
    ''' <summary>
    ''' Returns the non-deleted employee rows of one request, taking the request's own nif, naf,
    ''' birth date and name when present and the employee record otherwise.
    ''' </summary>
    Public Function actualizar_empleados_alta(ByVal id_solicitud_altabaja As Integer) As DataTable
        Dim con As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim dt As DataTable
        ' Both strings are SQL fragments inserted into the query below: one adds document columns
        ' to the select list, the other adds the aggregated columns of the documents subquery.
        Dim documentos_adjuntos As String = con.select_documentos_visibles_altas_bajas("A", 33)
        Dim adjuntos_concat As String = con.group_concat_documentos_visibles_altas_bajas("A", 33)
        ' The session variable is set first so that the outer WHERE and the documents subquery
        ' both read the same request id. Categoria keeps the text up to the 'ª' and oficio the
        ' text between it and " (". For "OFICIAL 1ª ALBAÑIL (012)" that gives "OFICIAL 1ª" and
        ' "ALBAÑIL". Each upload is marked 'adjunto' when linked to an attachment, 'subido' when
        ' only uploaded and 'error' otherwise, then grouped per NIF.
        dt = con.consulta_datatable("SET @id_solicitud_altabaja:=" & id_solicitud_altabaja & ";
SELECT DISTINCT d.id_dato_solicitud_altabaja, d.id_solicitud_altabaja as id, r.revision as Rev, LPAD(d.cod_empleado, 6, '0') as cod_empleado, if(ISNULL(d.nombre), UPPER(CONCAT(e.apellidos,', ', e.nombre)), d.nombre) as nombre, d.f_alta_baja, 
UPPER(IF(d.categoria LIKE '%ª%', TRIM(SUBSTR(d.categoria, 1, INSTR(d.categoria,'ª'))), d.categoria)) as categoria, 
UPPER(IF(d.categoria LIKE '%ª%', TRIM(SUBSTR(d.categoria, INSTR(d.categoria,'ª') + 1, INSTR(d.categoria,' (') - INSTR(d.categoria,'ª') )), d.categoria)) as oficio, d.grupo_cotizacion as `GC`, 
d.tipo_contrato as `TC`, d.duracion, d.condiciones, d.observaciones " & documentos_adjuntos & ", if(ISNULL(d.nif), e.dni_sf, d.nif) as nif, if(ISNULL(d.naf), e.num_seg_soc, d.naf) as naf, 
if(ISNULL(d.f_nacimiento), e.f_nacimiento, d.f_nacimiento) as f_nacimiento, IF( ISNULL(d.f_anular), '', 'Anulado') as Anulado, LPAD(d.id_puesto, 3, '0') as id_puesto FROM cptcn_altasbajas_solicitud_datos as d 
LEFT JOIN cptcn_altasbajas_solicitud_revisiones as r on r.id_revision_solicitud_altabaja=d.id_revision_solicitud_altabaja
LEFT JOIN empleados as e on e.cod_empleado=d.cod_empleado
LEFT JOIN (SELECT
a.id_empleado " & adjuntos_concat & " 
FROM
(SELECT 
IF(ISNULL(e.cod_empleado), s.nif, e.dni_sf) as id_empleado,
u.id_tipo_fichero,
IF( ISNULL( d.id_documento_adjunto ), IF ( ISNULL( u.id_upload_documento_altabaja ), 'error', 'subido' ), 'adjunto' ) AS estado 
FROM cptcn_altasbajas_solicitud_datos AS s 
LEFT JOIN docuemtos_altasbajas_uploads AS u ON u.id_dato_solicitud_altabaja=s.id_dato_solicitud_altabaja
LEFT JOIN cptcn_altasbajas_solicitud_documentos_adjuntos AS d ON d.id_upload_documento_altabaja=u.id_upload_documento_altabaja AND d.f_eliminar IS NULL 
LEFT JOIN empleados as e on e.cod_empleado=s.cod_empleado
WHERE s.f_eliminar IS NULL AND s.id_solicitud_altabaja =@id_solicitud_altabaja) as a GROUP BY a.id_empleado) as b on b.id_empleado=if(ISNULL(d.nif), e.dni_sf, d.nif)

WHERE d.f_eliminar IS NULL AND d.id_solicitud_altabaja = @id_solicitud_altabaja ORDER BY d.cod_empleado DESC, d.f_alta_baja ASC")

        Return dt
    End Function
    ''' <summary>
    ''' Mode 1 gives striped rows and double-click loading for the request list. Mode 2 adds
    ''' ConsultasCaptador's state colours and column formatting. Other values attach nothing, and
    ''' every call adds another subscription.
    ''' </summary>
    Public Sub formato_dtg(ByVal id_ As Integer, dtg As DataGridView)
        Dim con As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Select Case id_
            Case 1
                AddHandler dtg.DataBindingComplete, AddressOf dgv_DataBindingComplete_solo_alternar_color_filas
                AddHandler dtg.CellDoubleClick, AddressOf recuperar_solicitud
            Case 2
                AddHandler dtg.DataBindingComplete, AddressOf dgv_DataBindingComplete_solo_alternar_color_filas
                ' These handlers are bound to this local con instance, which the delegates keep
                ' alive for as long as the grid holds them.
                AddHandler dtg.DataBindingComplete, AddressOf con.color_fila_estado
                AddHandler dtg.DataBindingComplete, AddressOf con.formato_columnas_dtg
        End Select
    End Sub
    ''' <summary>
    ''' Stripes rows by the parity of the row index's last digit, e.g. row 12 is LightGray and row 7
    ''' is WhiteSmoke. If an "estado" column exists, "Tramitada" rows turn green and any state
    ''' containing "Anula" turns goldenrod.
    ''' </summary>
    Public Sub dgv_DataBindingComplete_solo_alternar_color_filas(ByVal sender As DataGridView, ByVal e As DataGridViewBindingCompleteEventArgs)
        ' Any exception ends the styling silently, leaving the remaining rows unstyled.
        Try


            sender.CellBorderStyle = DataGridViewCellBorderStyle.Raised
            sender.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For Each Fila As DataGridViewRow In sender.Rows
                If "0,2,4,6,8".Contains(Fila.Index.ToString.Substring(Fila.Index.ToString.Length - 1, 1)) Then
                    Fila.DefaultCellStyle.BackColor = Color.LightGray
                Else
                    Fila.DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If

                If sender.Columns.Contains("estado") Then
                    If Fila.Cells("estado").Value = "Tramitada" Then
                        Fila.DefaultCellStyle.BackColor = Color.PaleGreen
                    ElseIf Fila.Cells("estado").Value.ToString.Contains("Anula") Then
                        Fila.DefaultCellStyle.BackColor = Color.PaleGoldenrod

                    End If
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Double-click handler that loads the clicked request into the header fields, reloads both
    ''' grids, highlights the row and restores the request's copy list.
    ''' </summary>
    Public Sub recuperar_solicitud(ByVal sender As DataGridView, ByVal e As DataGridViewCellEventArgs)
        ' Header clicks have a negative row index and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim con As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim Empleado As New Empleado(id_asunto_, _auth_id, todos_datos)
        Dim dtg As DataGridView = sender
        ' Both buttons stay disabled while the request loads and are re-enabled near the end.
        bt_nueva_solicitud.Enabled = False
        bt_eliminar_solicitud.Enabled = False

        Dim cod_solicitud_aux As String = dtg.Rows(e.RowIndex).Cells("codigo").Value
        ' "00042-" plus the year parses to 42, the numeric request id.
        Dim cod_solicitud As Integer = Integer.Parse(cod_solicitud_aux.Split("-")(0))

        Dim dt As DataTable = con.consulta_datatable("SELECT DISTINCT concat(LPAD(s.id_solicitud_altabaja, 5, '0') , '-', year(s.f_crear)) as codigo, s.f_crear as fecha, e.id_tipodeestado, t.cod_tipodeestado as estado, 
cc.centro_cotizacion, s.id_centro_cotizacion,  UPPER(CONCAT(p.apellidos, ', ', p.nombre)) AS nombre_completo, s.e_crear, MAX(r.revision) as revision FROM cptcn_altasbajas_solicitud as s 
LEFT JOIN cptcn_altasbajas_solicitud_estados as e on e.id_solicitud_altabaja=s.id_solicitud_altabaja and e.f_eliminar IS NULL
LEFT JOIN cptcn_altasbajas_solicitud_revisiones as r on r.id_solicitud_altabaja=s.id_solicitud_altabaja and r.f_eliminar IS NULL
LEFT JOIN centros_cotizacion as cc on cc.id_centro_cotizacion=s.id_centro_cotizacion 
LEFT JOIN empleados as p on p.cod_empleado=s.e_crear 
LEFT JOIN cptcn_altasbajas_tiposdeestados as t on t.id_tipodeestado=e.id_tipodeestado WHERE s.f_eliminar IS NULL AND s.id_solicitud_altabaja = " & cod_solicitud & " LIMIT 1")

        Dim creador As Integer
        Dim nombre As String
        Dim delegacion As String
        Dim estado As String
        Dim id_tipodeestado As Integer
        Dim fecha As String = dtg.Rows(e.RowIndex).Cells("fecha").Value
        Dim centro_cotizacion As String
        Dim id_centro_cotizacion As Integer

        ' The query returns at most one row, so this copies that row's values; the code shown gets
        ' " Rev " plus the highest live revision.
        For Each dr As DataRow In dt.Rows()
            nombre = dr.Item("nombre_completo")
            creador = dr.Item("e_crear")
            estado = dr.Item("estado")
            fecha = dr.Item("fecha")
            id_tipodeestado = dr.Item("id_tipodeestado")
            centro_cotizacion = dr.Item("centro_cotizacion")
            id_centro_cotizacion = dr.Item("id_centro_cotizacion")
            cod_solicitud_aux &= " Rev " & dr.Item("revision")
        Next

        delegacion = delegacion_empleado(creador, "delegacion")
        tb_empleado.Text = nombre
        tb_delegacion.Text = delegacion

        tb_codigo.Text = cod_solicitud_aux
        ' The Tag keeps the numeric id while the Text shows the formatted code with its revision.
        tb_codigo.Tag = cod_solicitud
        tb_estado.Tag = id_tipodeestado
        tb_estado.Text = estado
        dtp_solicitud.Value = fecha
        tb_centro_cotizacion.Text = centro_cotizacion
        ' List entries have the form "(id) name"; no match gives index -1.
        lbx_centro_cotizacion.SelectedIndex = lbx_centro_cotizacion.FindStringExact("(" & id_centro_cotizacion & ") " & centro_cotizacion)
        lbx_centro_cotizacion.Focus()
        ' Sends Enter to the focused list box, so its key handling runs as if the user had
        ' confirmed the centre.
        SendKeys.SendWait("{ENTER}")
        tb_codigo_vb.ResetText()
        Dim bs As New BindingSource()

        ' Rebinding the list reruns the DataBindingComplete styling, so the highlight below has to
        ' come afterwards.
        bs.DataSource = actualizar_solicitud_alta(CInt(_auth_id))
        dtg_solicitudes.DataSource = bs

        Dim bs2 As New BindingSource()
        bs2.DataSource = actualizar_empleados_alta(cod_solicitud)
        dtg_empleados.DataSource = bs2

        tb_buscar_empleado.Focus()

        limpiar_datos_empleados()

        ' Only the row at the clicked index is painted blue, and the paint goes to
        ' dtg_solicitudes.
        For Each dgvrow As DataGridViewRow In dtg.Rows()
            If dtg.Rows.IndexOf(dgvrow) = e.RowIndex Then
                dtg_solicitudes.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor = Color.Blue
                dtg_solicitudes.Rows.Item(e.RowIndex).DefaultCellStyle.ForeColor = Color.White

            End If
        Next
        bt_nueva_solicitud.Enabled = True
        bt_eliminar_solicitud.Enabled = True

        ' list_cc is rebuilt from the request's non-deleted copy entries before pintar_concopia
        ' runs.
        list_cc.Clear()
        Dim dt_cc As DataTable = con.consulta_datatable("SELECT cod_email_concopia FROM cptcn_altasbajas_email_concopia WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & cod_solicitud)
        For Each drc As DataRow In dt_cc.Rows
            list_cc.Add(drc.Item("cod_email_concopia"))
        Next
        pintar_concopia()

    End Sub

End Class
