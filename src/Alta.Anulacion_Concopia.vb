Partial Public Class Alta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an Enviar_email helper for the current request, hands it this form and the clicked
    ''' menu item to attach a document, then recolours the attachment indicators on the same form.
    ''' </summary>
    Private Sub no_adjuntar_documento(sender As ToolStripMenuItem, e As EventArgs)
        Dim form_adj As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim old_form = Me.FindForm
        form_adj.adjuntar_documento(old_form, sender)
        form_adj.color_documentos_adjuntos(old_form)
    End Sub

    ''' <summary>
    ''' Every edit of the employee code repaints the attachment colours, so the indicators follow
    ''' the text as it is typed.
    ''' </summary>
    Private Sub tb_codigo_empleado_TextChanged(sender As Object, e As EventArgs) Handles tb_codigo_empleado.TextChanged
        Dim form_adj As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        form_adj.color_documentos_adjuntos(Me.FindForm)
    End Sub

    Private Sub dtp_f_alta_ValueChanged(sender As Object, e As EventArgs) Handles dtp_f_alta.ValueChanged
        ' Once a date is picked, the picker switches to the short date format.
        Dim dtp = CType(sender, DateTimePicker)
        dtp.Format = DateTimePickerFormat.Short
        dtp_f_alta.CustomFormat = False
    End Sub

    Private Sub bt_anular_alta_Click(sender As Object, e As EventArgs) Handles bt_anular_alta.Click
        ' Exactly one row must be selected. With zero or several rows the handler stops before any
        ' database access, so the loop below runs once.
        If Not dtg_empleados.SelectedRows.Count = 1 Then
            MsgBox("Solo puede anular empleados de uno en uno. Proceso cancelado")
            Exit Sub
        End If

        Dim modo = "Gestor Central"
        Dim rol = "Administrativo"

        Dim bd As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim envio_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        ' tb_codigo.Tag must hold the numeric request id; Integer.Parse throws otherwise.
        Dim id_solicitud_altabaja As Integer = Integer.Parse(tb_codigo.Tag)
        Dim id_solicitud_altabaja_dato As Integer
        Dim id_tipodeestado As String = bd.consulta_string("SELECT id_tipodeestado FROM cptcn_altasbajas_solicitud_estados WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_tipodeestado")

        For Each fila As DataGridViewRow In dtg_empleados.SelectedRows
            id_solicitud_altabaja_dato = dtg_empleados.Rows(fila.Index).Cells("id_dato_solicitud_altabaja").Value

            ' A user whose permissions contain "Gestor Central" is treated as Gestor, and the
            ' administrative branch below is skipped.
            If _permisos_cptcn.Contains(modo) Then
                rol = "Gestor"
            End If

            If rol = "Administrativo" Then
                ' A row whose Anulado cell already reads "Anulado" goes to the message in the Else
                ' branch and ends the handler.
                If Not dtg_empleados.Rows(fila.Index).Cells("Anulado").Value = "Anulado" Then

                    Dim dat_actuales As String = bd.consulta_string("SELECT DISTINCT
u.id_upload, e.nombre_completo, f.tipo_fichero, f.id_ruta 
FROM cptcn_altasbajas_solicitud_documentos_adjuntos as a
LEFT JOIN docuemtos_altasbajas_uploads as u on (u.id_upload_documento_altabaja=a.id_upload_documento_altabaja)
LEFT JOIN empleados as e on e.cod_empleado=u.cod_empleado
LEFT JOIN tipos_ficheros as f on f.id_tipo_fichero=u.id_tipo_fichero
WHERE a.id_solicitud_altabaja = " & id_solicitud_altabaja & " AND a.f_eliminar IS NULL HAVING id_upload IS NOT NULL", "")
                    Dim adjuntos As String = ""

                    ' Appending "" turns an empty cell into an empty string before it is
                    ' concatenated into the audit text.
                    Dim Observaciones As String = dtg_empleados.Rows(fila.Index).Cells("Observaciones").Value & ""
                    Dim texto As String = Observaciones & " ANULACION por Empleado con cod_empleado: " & _auth_id & " en fecha y hora " & Now
                    ' The cancellation mark and the note are written before the email is sent.
                    ' Backslashes and single quotes are doubled so the text stays inside the SQL
                    ' string literal.
                    bd.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_datos SET e_anular = " & _auth_id & ", f_anular = Now(), observaciones = '" & texto.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf &
                                                              "WHERE id_dato_solicitud_altabaja = " & id_solicitud_altabaja_dato)
                    ' If sending fails, the update in the branch below puts back the original
                    ' observations and clears the anulation fields.
                    Dim resultado As Long = envio_email.enviar(4, 1, id_solicitud_altabaja, -1, adjuntos, 1, list_cc)
                    If resultado = 0 Then
                        MsgBox("No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado")
                        id_solicitud_altabaja_dato = bd.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_datos SET e_anular = NULL, f_anular = NULL, observaciones = '" & (Observaciones & "").Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf &
                                                              "WHERE id_dato_solicitud_altabaja = " & id_solicitud_altabaja_dato)
                        Exit Sub
                    End If

                    ' After a successful send the request moves to state 7. The grid and the state
                    ' box are then refreshed to match.
                    id_tipodeestado = 7
                    cambiar_estado_solicitud(id_tipodeestado)
                    tb_estado.Tag = id_tipodeestado
                    tb_estado.Text = bd.texto_estado(id_tipodeestado)

                    Dim bs = New BindingSource
                    bs.DataSource = actualizar_solicitud_alta(_auth_id)
                    dtg_solicitudes.DataSource = bs
                    MsgBox("Enhorabuena, su solicitud de anulación se ha generado con éxito.")
                Else
                    MsgBox("El estado actual de la solicitud no permite su anulacion por el administrativo de delegación. Proceso cancelado")
                    Exit Sub
                End If
            ElseIf rol = "Gestor" Then

            End If
        Next
    End Sub

    Private Sub bt_anadir_concopia_Click(sender As Object, e As EventArgs) Handles bt_anadir_concopia.Click
        Dim bd As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim txt = tb_concopia.Text
        Dim id_solicitud_altabaja As Integer = Integer.Parse(tb_codigo.Tag)
        ' A Tag of -1 means no request is loaded, so nothing is stored.
        If id_solicitud_altabaja = -1 Then Exit Sub

        If Not txt.Contains("@") Or Not txt.Contains(".") Then
            MsgBox("El texto introducido no tiene el formato correcto. Proceso cancelado")
            Exit Sub
        End If

        ' The first check guarantees an "@", so index 1 exists. Each side of the "@" must be
        ' non-empty.
        If txt.Split("@")(0).Length = 0 Or txt.Split("@")(1).Length = 0 Then
            MsgBox("El texto introducido no tiene el formato correcto. Proceso cancelado")
            Exit Sub
        End If

        ' An address is stored only if it is new and the list holds at most three entries, so the
        ' list stops at four. A full list also gets the "already entered" message.
        If Not list_cc.Contains(txt) And list_cc.Count <= 3 Then
            list_cc.Add(txt)
            Dim tabla As New DataTable
            tabla.Columns.Add("cod_email_concopia")
            tabla.Columns.Add("id_solicitud_altabaja")
            tabla.Columns.Add("f_crear")
            tabla.Columns.Add("e_crear")
            ' The values are given in the same order as the columns declared above.
            tabla.Rows.Add(txt, id_solicitud_altabaja, Now, _auth_id)

            bd.insert_tabla(tabla, "cptcn_altasbajas_email_concopia")
        Else
            MsgBox("El destinatario ya está introducido")
        End If

        ' Repainting runs in every case that reaches here, so the labels always mirror list_cc.
        pintar_concopia()
    End Sub

    Private Sub bt_quitar_concopia(sender As Object, e As EventArgs)
        Dim bd As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim id_solicitud_altabaja As Integer = Integer.Parse(tb_codigo.Tag)

        Dim sendr As Label = CType(sender, Label)

        ' The loop walks backwards, so removing an entry does not shift the indices still to be
        ' visited.
        For i = list_cc.Count - 1 To 0 Step -1
            Dim item As String = list_cc(i)
            If item = sendr.Text Then
                list_cc.Remove(item)
                ' The stored row is found by address and request. It is then soft-deleted through
                ' f_eliminar rather than removed.
                Dim id As Integer = Integer.Parse(bd.consulta_string("SELECT id_email_concopia FROM cptcn_altasbajas_email_concopia WHERE cod_email_concopia = '" & item.Replace("\", "\\").Replace("'", "''") & "' AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_email_concopia"))
                id = bd.ejecutar_update("UPDATE cptcn_altasbajas_email_concopia SET f_eliminar = Now(), e_eliminar = " & _auth_id & " WHERE id_email_concopia = " & id)
            End If
        Next

        pintar_concopia()
    End Sub

    ''' <summary>
    ''' Rebuilds the copy-address labels from list_cc. return_code is never changed, so the function
    ''' returns -1.
    ''' </summary>
    Public Function pintar_concopia() As Integer
        Dim bd As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim form_func As New SeleccionPersonal(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim return_code As Integer = -1

        For Each lbl As Label In bd.ObtenerControles(Of Label)(tlp_concopia)
            ' Every label except lb_concopia is removed and disposed before the list is redrawn.
            If Not lbl.Name = "lb_concopia" Then ' sería el label que pone "Correo de Concopia"
                tlp_concopia.Controls.Remove(lbl)
                lbl.Dispose()
            End If
        Next

        Dim col_adjuntos = 1
        Dim row_adjuntos = 1
        ' Labels fill columns 1 and 2, then wrap to the next row. For example, the third address
        ' lands in column 1, row 2.
        For Each item In list_cc
            ' The address is passed as both text arguments, along with a position key such as
            ' "2_1".
            Dim lb_item As Label = CType(form_func.crear_cuadro_herramienta(4, item, item, col_adjuntos & "_" & row_adjuntos, 1), Label) 'crea datalabel
            lb_item.BorderStyle = BorderStyle.Fixed3D
            ' Double-clicking a label calls bt_quitar_concopia, which matches the label text
            ' against list_cc.
            AddHandler lb_item.DoubleClick, AddressOf bt_quitar_concopia
            tlp_concopia.Controls.Add(lb_item, col_adjuntos, row_adjuntos)
            If col_adjuntos = 2 Then
                col_adjuntos = 1
                row_adjuntos += 1
            Else
                col_adjuntos += 1
            End If
        Next
        Return return_code
    End Function

    Private Sub bt_ver_codigo_Click(sender As Object, e As EventArgs) Handles bt_ver_codigo.Click
        Dim bd As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim id_solicitud_altabaja As Integer = Integer.Parse(tb_codigo.Tag)
        ' Shows the codigo_vb of the live authorization row, the one with f_eliminar NULL, for the
        ' loaded request.
        Dim codigo_vb As String = bd.consulta_string("SELECT codigo_vb FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "codigo_vb")
        tb_codigo_vb.Text = codigo_vb
    End Sub

End Class
