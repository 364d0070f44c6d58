' Manages the employee list of a hiring request and its approval workflow. A numeric state code
' kept in tb_estado.Tag decides which buttons and code boxes are enabled. The add, update and
' remove handlers each re-check that state and the user's permissions on the server before
' touching cptcn_altasbajas_solicitud_datos, and they reload dtg_empleados afterwards. The add and
' update handlers validate in a fixed order: identity data, then duplicates in the grid (add
' only), then hiring data, and only then build the row with datos_alta. bt_solicitar_vb_Click
' generates the file, asks for the code and sends the email. If the send succeeds, or the request
' is marked as processed directly, it moves the request to state 2. The request id lives in
' tb_codigo.Tag and the permissions in _permisos_cptcn; both are shared by all handlers.
Partial Public Class Alta
    Inherits Form

    ''' <summary>
    ''' Reads the state from the sender's Tag, not its Text, and runs only when the Text changes, so
    ''' callers must set Tag before Text. Each case first sets every control to a fixed baseline and
    ''' then adds what the "Gestor Central" permission allows. CInt of an unset Tag gives 0, which
    ''' falls into the fully disabled case. A Tag outside 0 to 9 matches no case and leaves the
    ''' controls as they were.
    ''' </summary>
    Private Sub tb_estado_TextChanged(sender As Object, e As EventArgs) Handles tb_estado.TextChanged

        Dim tb_txt As TextBox = sender

        Dim permiso_gestor_central As String = "Gestor Central"

        Dim i_p As New Panel_Inicio

        ' Permissions are reloaded on every state change and stored in the shared _permisos_cptcn.
        ' The click handlers later pass that field to modificar_altas_bajas and Enviar_email, so
        ' it also holds for actions taken after this handler.
        _permisos_cptcn = i_p.recuperar_permisos_cptcn(_auth_id)

        Select Case CInt(tb_txt.Tag)

            Case 0 'Pendiente.Deshabilitamos todos los controles
                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = False

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

            Case 1 'Pendiente. Lo habilitamos para que se puedan añadir empleados
                bt_solicitar_vb.Enabled = True

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = True
                bt_eliminar_empleado.Enabled = True
                bt_actualizar_empleado.Enabled = True

                bt_anular_alta.Enabled = False

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

            Case 2 'Cód vb en gestión, habilitamos introducir el codigo y si el permiso

                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = True
                bt_codigo_vb.Enabled = True

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = False

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

                ' Only in state 2, and only for holders of "Gestor Central", does bt_ver_codigo
                ' become visible; every other case hides it.
                If _permisos_cptcn.Contains(permiso_gestor_central) = True Then
                    bt_ver_codigo.Visible = True
                    bt_ver_codigo.Enabled = True
                End If


            Case 3 'Cód vb ok.Solicitado Cod Aut
                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = False

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

                ' In state 3 a "Gestor Central" user can request the authorization code and still
                ' edit employees, while every other user gets no enabled controls.
                If _permisos_cptcn.Contains(permiso_gestor_central) = True Then
                    bt_solicitar_autorizacion.Enabled = True
                    bt_añadir_empleado.Enabled = True
                    bt_eliminar_empleado.Enabled = True
                    bt_actualizar_empleado.Enabled = True
                End If

            Case 4 'Cod aut pendiente. El Gestor puede introducir codigo de autorización

                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False

                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = False

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

                ' Entering the authorization code in state 4 is reserved to "Gestor Central";
                ' every other user sees everything disabled.
                If _permisos_cptcn.Contains(permiso_gestor_central) = True Then
                    tb_codigo_autorizacion.Enabled = True
                    bt_codigo_autorizacion.Enabled = True
                End If

            Case 5 'Autorizada.Solicitado el modelo .El gestor puede poner la solicitud como tramitada

                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = False

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

                If _permisos_cptcn.Contains(permiso_gestor_central) = True Then bt_solicitud_tramitada.Enabled = True

            Case 6 'Alta (Tramitada o através de relación laboral) en suspenso. No se puede hacer nada
                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                ' States 6 through 9 enable only bt_anular_alta, whatever the user's permissions.
                bt_anular_alta.Enabled = True

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

            Case 7 'Codigo de vb rechazado. No se puede hacer nada (Rela.Laboral no existe)
                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = True

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

            Case 8 'Codigo de vb pasivado. No se puede hacer nada
                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = True

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

            Case 9 'Codigo de autorizacion pasivado.No se puede hacer nada
                bt_solicitar_vb.Enabled = False

                tb_codigo_vb.Enabled = False
                bt_codigo_vb.Enabled = False

                bt_solicitar_autorizacion.Enabled = False
                tb_codigo_autorizacion.Enabled = False
                bt_codigo_autorizacion.Enabled = False

                bt_solicitud_tramitada.Enabled = False

                bt_añadir_empleado.Enabled = False
                bt_eliminar_empleado.Enabled = False
                bt_actualizar_empleado.Enabled = False

                bt_anular_alta.Enabled = True

                bt_ver_codigo.Visible = False
                bt_ver_codigo.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Adds the form's employee to the current request. The handler stops at the first failing
    ''' check: state allows changes, identity data, duplicate in grid, hiring data, then category
    ''' match. Only after all of these does it insert the row built by datos_alta.
    ''' </summary>
    Private Sub bt_añadir_empleado_Click(sender As Object, e As EventArgs) Handles bt_añadir_empleado.Click

        Dim consultas As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        ' tb_codigo.Tag holds the current request id; Integer.Parse throws if it holds no integer.
        Dim id_solicitud_actual As Integer = Integer.Parse(tb_codigo.Tag)

        ' This server-side check does not rely on which buttons tb_estado_TextChanged enabled, so
        ' a stale enabled button still cannot change a request in the wrong state.
        Dim estado_actual_permite_modificar As Boolean = consultas.modificar_altas_bajas(id_solicitud_actual, _permisos_cptcn)

        If Not estado_actual_permite_modificar Then
            MsgBox("El estado de la solicitud no permite su modificación. Proceso cancelado")
            Exit Sub
        End If

        Dim datos_empleado_correctos As Boolean = Me.datos_empleado_correctos()
        ' Evaluated before any message is shown; a tb_puestos without a space and a "{" makes it
        ' False.
        Dim datos_alta_empleado As Boolean = Me.datos_alta_empleado()

        Dim cod_empleado As String = ""
        Dim nif As String = ""
        Dim naf As String = ""

        ' A typed employee code takes precedence and NIF/NAF are then ignored for the duplicate
        ' check. Leading zeros are stripped, so "00123" is compared as "123". A code of only
        ' zeros, such as "000", trims to "", and with NIF and NAF left empty the duplicate check
        ' returns False at once.
        If tb_codigo_empleado.Text.Length <> 0 Then
            cod_empleado = tb_codigo_empleado.Text.TrimStart("0")
        Else
            nif = tb_nif.Text
            naf = tb_naf.Text
        End If

        Dim empleado_en_listado As Boolean = empleado_en_listado_alta(cod_empleado, nif, naf)

        If Not datos_empleado_correctos Then
            MsgBox("Los datos del empleado no son correctos. Por favor revisalos. Proceso cancelado")
            Exit Sub
        End If

        If empleado_en_listado Then
            MsgBox("El empleado introducido ya se encuentra en el listado. Proceso cancelado")
            Exit Sub
        End If

        If Not datos_alta_empleado Then
            MsgBox("Los datos del empleado relativos al alta no son correctos. Por favor revisalos. Proceso cancelado")
            Exit Sub
        Else

            ' id_dato maps the chosen position text to its id so it can be compared with
            ' categoria_doraemon.
            Dim id_puesto As Integer = consultas.id_dato(tb_puestos.Text)

            ' If categoria_doraemon is -1, the user only has to confirm, and any answer other than
            ' Yes, including Cancel, aborts. Any other mismatch aborts with both categories shown;
            ' for example, a recorded 12 against a chosen 15 cancels the add.
            If Not categoria_doraemon = id_puesto Then
                If categoria_doraemon = -1 Then
                    If Not MsgBox("Está seguro de la categoria con que va a dar de alta al empleado", vbYesNoCancel) = vbYes Then Exit Sub
                Else
                    ' The query formats the recorded category in the same shape as the tb_puestos
                    ' entries, with the id padded to three digits. An id_puesto of 7 gives "(007)
                    ' puesto {rama, especialidad, grupo}", so the two categories can be compared
                    ' side by side in the message.
                    Dim c_doraemon As String = consultas.consulta_string("SELECT CONCAT('(', LPAD(e.id_puesto, 3, '0'), ') ', e.puesto, ' {', CONCAT_WS(', ', IFNULL(e.rama,''), IFNULL(e.especialidad,''), 
IFNULL(e.grupo_categoria,'')), '}') as cod FROM excel_puestos_solvirel as e WHERE e.id_puesto = " & categoria_doraemon &
" ORDER BY cod", "cod")
                    MsgBox("La categoria indicada no coincide con la última categoria registrada en Doraemon. " & vbNewLine &
                           "Por favor, cambiala antes en Doraemon para poder tramitar el alta, o por el contrario introduce la misma que ya tiene en Doraemon. " & vbNewLine &
                           "Proceso cancelado. " & vbNewLine &
                           "Categoria en Doraemon.-" & c_doraemon & "- " & vbNewLine &
                           "Categoria indicada.-" & tb_puestos.Text & "-")
                    Exit Sub
                End If
            End If

            Dim dt As DataTable = datos_alta()

            ' A nonzero result is taken as success. On 0 nothing is shown and the form fields are
            ' kept so the user can retry.
            Dim resultado_insert_dt As Integer = consultas.insert_tabla(dt, "cptcn_altasbajas_solicitud_datos")

            If Not resultado_insert_dt = 0 Then

                MsgBox("Se ha añadido un empleado a la solicitud de alta")

                Dim bs_cg As New BindingSource

                ' Rebinding reloads the list from the database, so a later
                ' empleado_en_listado_alta call sees the new row when it scans dtg_empleados.
                bs_cg.DataSource = actualizar_empleados_alta(id_solicitud_actual)

                dtg_empleados.DataSource = bs_cg

                limpiar_datos_empleados()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes the selected employees by stamping f_eliminar and e_eliminar on their rows instead
    ''' of deleting them. The same state check as in the add handler runs first.
    ''' </summary>
    Private Sub bt_eliminar_empleado_Click(sender As Object, e As EventArgs) Handles bt_eliminar_empleado.Click

        Dim consultas As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim id_solicitud_actual As Integer = Integer.Parse(tb_codigo.Tag)

        Dim estado_actual_permite_modificar As Boolean = consultas.modificar_altas_bajas(id_solicitud_actual, _permisos_cptcn)

        If Not estado_actual_permite_modificar Then
            MsgBox("El estado de la solicitud no permite su modificación. Proceso cancelado")
            Exit Sub
        End If

        If MsgBox("¿Quiere eliminar al empleado seleccionado de la lista?", vbYesNo) = vbYes Then
            ' One confirmation covers every selected row, and a message is shown for each row that
            ' was updated. With no rows selected, the grid is still reloaded.
            For Each row In dtg_empleados.SelectedRows
                ' The grid must carry the id_dato_solicitud_altabaja column; its value is the key
                ' of the stored row.
                Dim id_dato_actual As Integer = dtg_empleados.Rows(row.Index).Cells("id_dato_solicitud_altabaja").Value

                Dim filas_eliminadas As Integer = consultas.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_datos SET f_eliminar = Now(), " &
                                                                            "e_eliminar = " & _auth_id &
                                    " WHERE id_dato_solicitud_altabaja = " & id_dato_actual)
                ' Only exactly one updated row counts as deleted. Selected rows are updated one by
                ' one, and the grid is reloaded once they all are.
                If filas_eliminadas = 1 Then
                    MsgBox("Se ha eliminado el empleado indicado")
                End If
            Next

            Dim bs_cg As New BindingSource

            bs_cg.DataSource = actualizar_empleados_alta(id_solicitud_actual)

            dtg_empleados.DataSource = bs_cg
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the single selected employee row with the current form values. The same identity
    ''' and hiring-data checks as in the add handler run first.
    ''' </summary>
    Private Sub bt_actualizar_empleado_Click(sender As Object, e As EventArgs) Handles bt_actualizar_empleado.Click

        Dim consultas As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim id_solicitud_actual As Integer = Integer.Parse(tb_codigo.Tag)

        Dim estado_actual_permite_modificar As Boolean = consultas.modificar_altas_bajas(id_solicitud_actual, _permisos_cptcn)

        If Not estado_actual_permite_modificar Then
            MsgBox("El estado de la solicitud no permite su modificación. Proceso cancelado")
            Exit Sub
        End If

        Dim datos_empleado_correctos As Boolean = Me.datos_empleado_correctos()

        Dim cod_empleado As String = ""
        Dim nif As String = ""
        Dim naf As String = ""

        If tb_codigo_empleado.Text.Length <> 0 Then
            cod_empleado = tb_codigo_empleado.Text.TrimStart("0")
        Else
            nif = tb_nif.Text
            naf = tb_naf.Text
        End If

        Dim empleado_en_listado As Boolean = empleado_en_listado_alta(cod_empleado, nif, naf)

        If Not datos_empleado_correctos Then
            MsgBox("Los datos del empleado no son correctos. Por favor revisalos. Proceso cancelado")
            Exit Sub
        End If

        ' datos_alta below reads the position the way datos_alta_empleado checks it.
        If Not Me.datos_alta_empleado() Then
            MsgBox("Los datos del empleado relativos al alta no son correctos. Por favor revisalos. Proceso cancelado")
            Exit Sub
        End If

        Dim dt As DataTable

        ' The update only happens with exactly one selected row. With zero or several selected,
        ' nothing is saved and no message is shown.
        If dtg_empleados.SelectedRows.Count = 1 Then

            For Each row In dtg_empleados.SelectedRows
                Dim id_dato_actual As Integer = dtg_empleados.Rows(row.Index).Cells("id_dato_solicitud_altabaja").Value

                dt = datos_alta()
                ' The one-row table from datos_alta is written onto the stored row whose
                ' id_dato_solicitud_altabaja equals the selected id; a nonzero result is treated
                ' as success.
                Dim resultado_update_dt As Integer = consultas.update_insert_select_tabla(dt, "cptcn_altasbajas_solicitud_datos",
                                                                                          "id_dato_solicitud_altabaja", id_dato_actual)

                If Not resultado_update_dt = 0 Then

                    MsgBox("Se ha modificado el empleado indicado")

                    Dim bs_cg As New BindingSource

                    bs_cg.DataSource = actualizar_empleados_alta(id_solicitud_actual)

                    dtg_empleados.DataSource = bs_cg

                    limpiar_datos_empleados()

                End If

            Next
        End If


    End Sub

    ''' <summary>
    ''' Builds a one-row table whose column names are the field names written to
    ''' cptcn_altasbajas_solicitud_datos. Both insert_tabla and update_insert_select_tabla receive
    ''' this table.
    ''' </summary>
    Public Function datos_alta() As DataTable

        Dim consultas As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim dt_resultado As New DataTable

        Dim id_solicitud As String = tb_codigo.Tag
        ' Attaches the row to the request's revision that has no f_eliminar set.
        Dim id_revision As String = consultas.consulta_string("SELECT id_revision_solicitud_altabaja as revision FROM cptcn_altasbajas_solicitud_revisiones 
WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud, "revision")
        Dim cod_empleado As String = ""
        Dim nombre As String = ""
        Dim nif As String = ""
        Dim naf As String = ""
        Dim f_nacimiento As String = ""
        Dim f_alta_baja As String = dtp_f_alta.Value.ToString("yyyy-MM-dd")
        ' Puts the name before the code. For "(012) Peón {a, b, c}", the first space is at 5 and
        ' "{" at 11, so Substring(6, 5) gives "Peón " and Substring(0, 5) gives "(012)", for "Peón
        ' (012)". There is no bounds check here, so the text must already have passed
        ' datos_alta_empleado.
        Dim categoria As String = tb_puestos.Text.Substring(tb_puestos.Text.IndexOf(" ") + 1, tb_puestos.Text.IndexOf("{") - tb_puestos.Text.IndexOf(" ") - 1) & tb_puestos.Text.Substring(0, tb_puestos.Text.IndexOf(" "))
        Dim id_puesto As String = consultas.id_dato(tb_puestos.Text)
        Dim grupo_cotizacion As String = tb_gc.Text
        Dim tipo_contrato As String = tb_tc.Text
        Dim duracion As String = tb_duracion.Text
        Dim condiciones As String = tb_condiciones.Text
        Dim observaciones As String = tb_observaciones.Text

        ' With a code, the stored row carries only the code and leaves name, NIF, NAF and birth
        ' date empty. Without one, the identity fields are stored instead.
        If tb_codigo_empleado.Text.Length <> 0 Then
            cod_empleado = tb_codigo_empleado.Text.TrimStart("0")
        Else
            nombre = tb_nombre_empleado.Text
            nif = tb_nif.Text
            naf = tb_naf.Text
            f_nacimiento = dtp_f_nacimiento.Value.ToString("yyyy-MM-dd")
        End If

        dt_resultado.Columns.Add("id_solicitud_altabaja")
        dt_resultado.Columns.Add("id_revision_solicitud_altabaja")
        dt_resultado.Columns.Add("cod_empleado")
        dt_resultado.Columns.Add("nombre")
        dt_resultado.Columns.Add("nif")
        dt_resultado.Columns.Add("naf")
        dt_resultado.Columns.Add("f_nacimiento")
        dt_resultado.Columns.Add("f_alta_baja")
        dt_resultado.Columns.Add("categoria")
        dt_resultado.Columns.Add("id_puesto")
        dt_resultado.Columns.Add("grupo_cotizacion")
        dt_resultado.Columns.Add("tipo_contrato")
        dt_resultado.Columns.Add("duracion")
        dt_resultado.Columns.Add("condiciones")
        dt_resultado.Columns.Add("observaciones")
        dt_resultado.Columns.Add("f_crear")
        dt_resultado.Columns.Add("e_crear")

        ' Values must follow the column order above. Columns added by name alone are String
        ' columns, so Now and _auth_id are stored as text.
        dt_resultado.Rows.Add(id_solicitud, id_revision, cod_empleado, nombre, nif, naf, f_nacimiento, f_alta_baja, categoria, id_puesto, grupo_cotizacion, tipo_contrato,
                              duracion, condiciones, observaciones, Now, _auth_id)

        Return dt_resultado
    End Function

    ''' <summary>
    ''' With a code, a code alone is enough. Without one, name, NIF and birth date are required, and
    ''' NAF too unless ck_nuevo_NAF is checked.
    ''' </summary>
    Public Function datos_empleado_correctos() As Boolean

        Dim resultado As Boolean = False

        Dim cod_empleado As String = tb_codigo_empleado.Text.TrimStart("0")
        Dim nombre As String = tb_nombre_empleado.Text
        Dim nif As String = tb_nif.Text
        Dim naf As String = tb_naf.Text
        ' ToShortDateString of a DateTimePicker value is never empty, so the birth-date test
        ' always passes.
        Dim f_nacimiento As String = dtp_f_nacimiento.Value.ToShortDateString

        If Not cod_empleado = "" Then
            resultado = True
        Else

            ' A checked ck_nuevo_NAF also clears tb_naf, so datos_alta afterwards stores an empty
            ' NAF for this employee.
            If ck_nuevo_NAF.Checked Then
                If Not nombre = "" And Not nif = "" And Not f_nacimiento = "" Then
                    tb_naf.Text = ""
                    resultado = True
                End If
            Else
                If Not nombre = "" And Not nif = "" And Not naf = "" And Not f_nacimiento = "" Then
                    resultado = True
                End If
            End If

        End If

        Return resultado

    End Function

    ''' <summary>
    ''' True if any grid row matches: by code when cod_empleado is numeric, otherwise by NIF or by a
    ''' NAF that is not empty.
    ''' Rows without a code compare as "-1". With all three keys empty it returns False without
    ''' scanning.
    ''' </summary>
    Public Function empleado_en_listado_alta(ByVal cod_empleado As String, ByVal nif As String, ByVal naf As String) As Boolean

        Dim resultado As Boolean = False

        If cod_empleado = "" And nif = "" And naf = "" Then

            resultado = False
        Else

            For Each row In dtg_empleados.Rows
                ' Grid codes are trimmed of leading zeros too, so a typed "123" matches a stored
                ' "00123".
                Dim empleado As String = IIf(IsDBNull(dtg_empleados.Rows(row.Index).Cells("cod_empleado").Value), "-1", dtg_empleados.Rows(row.Index).Cells("cod_empleado").Value)

                ' IsNumeric on the passed code picks the mode. The loop does not stop at a match;
                ' once set to True, the result stays True.
                If IsNumeric(cod_empleado) Then
                    If cod_empleado = empleado.TrimStart("0") Then
                        resultado = True
                    End If
                Else

                    If nif = dtg_empleados.Rows(row.Index).Cells("nif").Value.ToString Or (naf <> "" AndAlso naf = dtg_empleados.Rows(row.Index).Cells("naf").Value.ToString) Then
                        resultado = True
                    End If

                End If

            Next
        End If

        Return resultado

    End Function

    ''' <summary>
    ''' Only the hire date, the position, tb_gc and tb_tc take part in the result; duracion,
    ''' condiciones and observaciones may be empty.
    ''' </summary>
    Public Function datos_alta_empleado() As Boolean

        Dim resultado As Boolean = False

        Dim f_alta_baja As String = dtp_f_alta.Value.ToString("yyyy-MM-dd")
        ' A position that is not a picked "(012) Peón {…}" entry leaves categoria empty.
        Dim categoria As String = If(tb_puestos.Text.IndexOf(" ") >= 0 AndAlso tb_puestos.Text.IndexOf("{") > tb_puestos.Text.IndexOf(" "), tb_puestos.Text.Substring(tb_puestos.Text.IndexOf(" ") + 1, tb_puestos.Text.IndexOf("{") - tb_puestos.Text.IndexOf(" ") - 1) & tb_puestos.Text.Substring(0, tb_puestos.Text.IndexOf(" ")), "")
        Dim grupo_cotizacion As String = tb_gc.Text
        Dim jornada As String = tb_tc.Text
        Dim duracion As String = tb_duracion.Text
        Dim condiciones As String = tb_condiciones.Text
        Dim observaciones As String = tb_observaciones.Text

        ' f_alta_baja comes from a DateTimePicker, so in practice tb_puestos, tb_gc and tb_tc decide
        ' the result.
        If Not f_alta_baja = "" And Not categoria = "" And Not grupo_cotizacion = "" And Not jornada = "" Then
            resultado = True
        End If

        Return resultado

    End Function


    ''' <summary>
    ''' Starts the approval request. It requires at least one employee, creates the file, obtains a
    ''' code and emails it. When the email succeeds, or when ck_solicitar_sin_autorizacion is
    ''' checked, it moves the request to state 2. When the email fails, it resets the request's
    ''' authorization row instead.
    ''' </summary>
    Private Sub bt_solicitar_vb_Click(sender As Object, e As EventArgs) Handles bt_solicitar_vb.Click

        Dim consultas As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim enviar_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)

        Dim id_solicitud As Integer = Integer.Parse(tb_codigo.Tag)

        Dim id_delegacion As String = consultas.consulta_string("SELECT id_delegacion FROM cptcn_altasbajas_solicitud WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud, "id_delegacion")

        ' The text is converted implicitly to Integer, so a non-numeric value in
        ' tb_id_centro_cotizacion throws before any other check runs.
        Dim id_centro_cotizacion As Integer = tb_id_centro_cotizacion.Text

        Dim marcar_tramitar_sol As Boolean = False

        If ck_solicitar_sin_autorizacion.Checked Then
            marcar_tramitar_sol = True
        End If

        If dtg_empleados.Rows.Count = 0 Then
            MsgBox("No puede solicitar el visto bueno si no incluye algún empleado para dar de alta. Proceso cancelado")
            Exit Sub
        End If

        'Desde aqui solicitamos el VB.
        Dim nombre_archivo As String = crear_fichero(id_solicitud, id_centro_cotizacion)

        ' crear_fichero signals failure through its return text; any name containing "Error" stops
        ' the request before a code is obtained.
        If nombre_archivo.Contains("Error") Then
            MsgBox("No se ha generado correctamente el archivo. Proceso cancelado")
            Exit Sub
        End If

        Dim cod_solicitado As String = solicitar_codigo_autorizacion(0, -1, id_solicitud)

        ' A code of 0 is treated as failure, and nothing is emailed in that case.
        If cod_solicitado = 0 Then
            MsgBox("No se ha generado correctamente el codigo de autorización. proceso cancelado")
            Exit Sub
        End If

        Dim resultado_envio_mail As Long = 0

        ' A return of 0 means the email could not be sent; any other value lets the state change
        ' go ahead.
        resultado_envio_mail = enviar_email.enviar(1, id_centro_cotizacion, id_solicitud, cod_solicitado, nombre_archivo, 0, list_cc)

        ' The update must touch exactly one request row, or the handler stops with no state
        ' change. On success the code is put in tb_codigo_vb and resultado_envio_mail is forced to
        ' 1, so the state change below happens even if the email failed. The checkbox is then
        ' cleared so the next request needs it ticked again.
        If marcar_tramitar_sol Then
            'Si está marcada, autoasignamos el vb y marcamos la solicitud como tramitada.

            Dim resultado_asingar_vb As String = consultas.ejecutar_update("UPDATE cptcn_altasbajas_solicitud SET e_tramitar = " & _auth_id &
            ", f_tramitar = Now() WHERE id_solicitud_altabaja = " & id_solicitud)

            If Not resultado_asingar_vb = 1 Then
                MsgBox("")
                Exit Sub
            End If

            tb_codigo_vb.Text = cod_solicitado

            resultado_envio_mail = 1

            ck_solicitar_sin_autorizacion.Checked = False

        End If


        If resultado_envio_mail = 0 Then
            MsgBox("No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado")

            ' On failure, the request's authorization row that has no f_eliminar set is reset:
            ' e_tramitar, f_eliminar and f_ok_vb become Null and ok_vb becomes '0'. The state
            ' stays unchanged.
            Dim id_auto_sol_alta As String = consultas.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud, "id_autorizacion_solicitud_altabaja")

            consultas.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET e_tramitar = Null, f_eliminar = Null, f_ok_vb = Null, ok_vb = '0' WHERE id_autorizacion_solicitud_altabaja = " & id_auto_sol_alta)

        Else

            ' Tag is set before Text so tb_estado_TextChanged, raised by the Text change, reads
            ' state 2 and enables code entry. If the new text equals the current one, the handler
            ' does not run and the controls are not refreshed.
            Dim id_nuevo_estado As Integer = 2

            cambiar_estado_solicitud(id_nuevo_estado)

            tb_estado.Tag = id_nuevo_estado
            tb_estado.Text = consultas.texto_estado(id_nuevo_estado)

            Dim bs_cg As New BindingSource

            ' Reloads the user's list of requests so dtg_solicitudes shows the new state.
            bs_cg.DataSource = actualizar_solicitud_alta(_auth_id)

            dtg_solicitudes.DataSource = bs_cg

            MsgBox("Enhorabuena, su solicitud de nuevas altas se ha generado con éxito.")

        End If

    End Sub

End Class
