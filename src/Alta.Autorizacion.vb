' Runs the approval steps for a new-hires request on the Alta form. The employee list is exported
' to a spreadsheet, and a visto bueno code and then a direction authorization code are checked
' against the live row of cptcn_altasbajas_solicitud_autorizacion. Notification emails go out and
' the request's state moves forward. The handlers read the request id from tb_codigo.Tag and hand
' state changes to cambiar_estado_solicitud. After a change they show the new state in tb_estado
' and rebind dtg_solicitudes. An email send returning 0 cancels the step before any state change,
' and a wrong code or a gestoría rejection ends in crear_revision.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.DatePicker
Imports MySql.Data.MySqlClient

Imports SeleccionPersonal.ConsultasCaptador
Imports SeleccionPersonal.Crear_pdf
Imports SeleccionPersonal.Alta
Imports SeleccionPersonal.Enviar_email

Partial Public Class Alta
    Inherits System.Windows.Forms.Form

    '----DECLARACION DE VARIABLES

    Private Sub bt_codigo_vb_Click(sender As Object, e As EventArgs) Handles bt_codigo_vb.Click

        ' Both helpers are built from the form's session fields id_asunto_, _auth_id and
        ' id_cliente_, read at click time.
        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim e_mail As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)

        ' tb_codigo.Tag holds the numeric request id, which crear_revision also writes back.
        ' Integer.Parse throws if the Tag is empty or not numeric.
        Dim id_solicitud_altabaja As Integer = Integer.Parse(tb_codigo.Tag)
        Dim codigo_vb_introducido As String = tb_codigo_vb.Text.Trim
        Dim id_centro_cotizacion As Integer = CInt(tb_id_centro_cotizacion.Text)
        ' Both lookups filter on f_eliminar IS NULL, so they read the request's live authorization
        ' row and not soft-deleted ones. The row id is kept as a String and concatenated into the
        ' later UPDATEs.
        Dim id_autorizacion_solicitud_altabaja As String = consultas_captador.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_autorizacion_solicitud_altabaja")
        Dim codigo_vb_buscado As String = consultas_captador.consulta_string("SELECT codigo_vb FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "codigo_vb")

        ' The value is only used when the entered code matches. It then selects between the
        ' single-message path and the two-message path.
        Dim gestionar_gestor = gestionar_por_gestor_central() 'devuelve true si Rechazos y gestiones con IT...y en Cola Pública(Gestionar por el gestor central.)

        ' The spreadsheet is produced before the code is checked, so even a wrong code needs a
        ' successful export. crear_fichero signals failure by returning text that contains
        ' "Error".
        Dim ruta_excel As String = crear_fichero(id_solicitud_altabaja, id_centro_cotizacion)
        If ruta_excel.Contains("Error") Then 'Ha habido un fallo a la hora de generar el excel
            MsgBox("No se ha generado correctamente el archivo. Proceso cancelado")
            Exit Sub
        End If

        ' Only an exact text match counts. The entered code was trimmed; the stored one is used as
        ' returned.
        If codigo_vb_introducido = codigo_vb_buscado Then


            ' The visto bueno is marked as given before emailing. That is why every email failure
            ' below has to clear f_ok_vb and ok_vb again.
            consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET f_ok_vb = Now(), ok_vb = '1' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)

            If gestionar_gestor = True Then

                ' enviar returning 0 is taken as a failed send. The spreadsheet path goes with the
                ' message.
                Dim reenvio = e_mail.enviar(4, 1, id_solicitud_altabaja, codigo_vb_introducido, ruta_excel, 0, list_cc)

                If reenvio = 0 Then
                    'me toca cancelar todo
                    '---Ha habido error al enviarlo, tengo que cancelar el proceso y volver a dejarlo como estaba
                    MsgBox("No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado")
                    'e_tramitar, f_eliminar, f_ok_vb a Null y ok_vb a 0
                    consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET e_tramitar = Null, f_eliminar = Null, f_ok_vb = Null, ok_vb = '0' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)
                    ' Leaving here keeps the request in its previous state, because
                    ' cambiar_estado_solicitud has not run yet.
                    Exit Sub
                End If

                'se ha completado solicitud de nuevas altas con exito, se cambia el estado a 3
                Dim id_tipodeestado = 3

                ' This writes the new state for the request. The same number is then cached in
                ' tb_estado.Tag, and its label is looked up for display.
                cambiar_estado_solicitud(id_tipodeestado)

                tb_estado.Tag = id_tipodeestado
                tb_estado.Text = consultas_captador.texto_estado(id_tipodeestado)

                ' A fresh BindingSource over actualizar_solicitud_alta(_auth_id) reloads the
                ' requests grid so the row shows its new state.
                Dim bs As New BindingSource
                bs.DataSource = actualizar_solicitud_alta(_auth_id)
                dtg_solicitudes.DataSource = bs
            Else

                Dim reenvio = e_mail.enviar(2, -1, id_solicitud_altabaja, codigo_vb_introducido, ruta_excel, 0, list_cc)
                ' The second send goes only after the first, so a failure of either rolls back.
                If reenvio <> 0 Then reenvio = e_mail.enviar(3, -1, id_solicitud_altabaja, codigo_vb_introducido, ruta_excel, 0, list_cc)

                ' Reenvio is 0 if the first send failed, or if the first succeeded and the second
                ' failed, so this one check covers both sends.
                If reenvio = 0 Then
                    'me toca cancelar todo
                    '---Ha habido error al enviarlo, tengo que cancelar el proceso y volver a dejarlo como estaba
                    MsgBox("No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado")
                    'e_tramitar, f_eliminar, f_ok_vb a Null y ok_vb a 0
                    consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET e_tramitar = Null, f_eliminar = Null, f_ok_vb = Null, ok_vb = '0' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)
                    Exit Sub
                End If

                ' This path ends in state 5, against state 3 on the single-message path above.
                Dim id_tipodeestado = 5

                cambiar_estado_solicitud(id_tipodeestado)

                tb_estado.Tag = id_tipodeestado
                tb_estado.Text = consultas_captador.texto_estado(id_tipodeestado)

                Dim bs As New BindingSource
                bs.DataSource = actualizar_solicitud_alta(_auth_id)
                dtg_solicitudes.DataSource = bs

            End If
            ' One success message serves both paths. It is shown only after the state change and
            ' the grid refresh.
            MsgBox("Enhorabuena, su solicitud de nuevas altas se ha tramitado con éxito.")


        Else
            'el codigo_vb no corresponde con la base de datos, se genera una revisión para que pueda modificar lo que necesario y poder rechazarle la nueva alta/baja
            consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET e_tramitar = Null, f_eliminar = Null, f_ok_vb = Null, ok_vb = '0' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)
            'dejamos la solicitud de alta/baja en estado 1
            Dim id_tipodeestado = 1

            ' A wrong code first clears the row's tramitar, eliminar and visto bueno fields,
            ' leaving the row live, and then sends the request back to state 1.
            cambiar_estado_solicitud(id_tipodeestado)

            tb_estado.Tag = id_tipodeestado
            tb_estado.Text = consultas_captador.texto_estado(id_tipodeestado)

            Dim bs As New BindingSource
            bs.DataSource = actualizar_solicitud_alta(_auth_id)
            dtg_solicitudes.DataSource = bs

            ' crear_revision runs last and rewrites tb_codigo.Text with the next revision number.
            crear_revision(id_solicitud_altabaja)
            MsgBox("Lo siento, su solicitud de nuevas altas no es correcta, se ha generado una revisión. Proceda a modificar los datos y vuelva a tramitarla.")

        End If


    End Sub

    ''' <summary>
    ''' Asks the direction for authorization. It checks there are employees and exports the
    ''' spreadsheet, then opens Autorizacion_direccion modally to obtain a code. Any code other than
    ''' "0" finally moves the request to state 4.
    ''' </summary>
    Private Sub bt_solicitar_autorizacion_Click(sender As Object, e As EventArgs) Handles bt_solicitar_autorizacion.Click

        Dim enviar_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)
        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim id_solicitud_altabaja As Integer = Integer.Parse(tb_codigo.Tag)
        Dim id_centro_cotizacion As Integer = CInt(tb_id_centro_cotizacion.Text)


        ' This guard exists only in this handler. crear_fichero takes its date from the first
        ' employee row, so an empty grid would leave the file name without a date.
        If dtg_empleados.Rows.Count = 0 Then
            MsgBox("No puede solicitar el visto bueno si no incluye algún empleado para dar de alta. Proceso cancelado")
            Exit Sub
        End If


        Dim ruta_excel As String = crear_fichero(id_solicitud_altabaja, id_centro_cotizacion)
        If ruta_excel.Contains("Error") Then 'Ha habido un fallo a la hora de generar el excel
            MsgBox("No se ha generado correctamente el archivo. Proceso cancelado")
            Exit Sub
        End If

        Dim Autorizacion_direccion As Autorizacion_direccion
        ' The dialog is created borderless and given the session fields, request id and
        ' spreadsheet path through public members. ShowDialog then blocks this handler until it
        ' closes.
        Autorizacion_direccion = New Autorizacion_direccion With {.FormBorderStyle = FormBorderStyle.None}
        Autorizacion_direccion._auth_id = _auth_id
        Autorizacion_direccion._permisos = _permisos
        Autorizacion_direccion._permisos_cptcn = _permisos_cptcn
        Autorizacion_direccion.id_asunto_ = id_asunto_
        Autorizacion_direccion.id_cliente_ = id_cliente_

        Autorizacion_direccion._id_solicitud_altabaja = id_solicitud_altabaja
        Autorizacion_direccion._ruta_excel = ruta_excel

        Autorizacion_direccion.ShowDialog()

        ' codigo_vb is read from the closed dialog before Dispose releases it.
        Dim codigo_direccion As String = Autorizacion_direccion.codigo_vb
        Autorizacion_direccion.Dispose()

        ' "0" is the failure value, the same text solicitar_codigo_autorizacion in this class
        ' returns on an invalid id or an exception.
        If codigo_direccion = "0" Then
            MsgBox("No se ha generado correctamente el codigo de autorización. proceso cancelado")
            Exit Sub
        End If

        'comprobar si los códigos de autorización son NO (1001) o Rechazado(2002)

        If codigo_direccion = "1001" Or codigo_direccion = "2002" Then

        Else

            ' Codes 1001 and 2002 skip this branch. No email is sent for them and the handler goes
            ' straight to state 4. Any other code is emailed as message type 2.
            Dim reenvio = enviar_email.enviar(2, -1, id_solicitud_altabaja, codigo_direccion, ruta_excel, 0, list_cc)

            If reenvio = 0 Then
                'me toca cancelar todo
                '---Ha habido error al enviarlo, tengo que cancelar el proceso y volver a dejarlo como estaba
                MsgBox("No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado")
                ' After a failed send, the live authorization row id is looked up. It is used as
                ' the key for rewriting the row.
                Dim id_autorizacion_solicitud_altabaja As String = consultas_captador.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_autorizacion_solicitud_altabaja")

                Dim dt_nueva_autorizacion As DataTable

                dt_nueva_autorizacion = New DataTable
                dt_nueva_autorizacion.Columns.Add("codigo_direccion")
                dt_nueva_autorizacion.Columns.Add("ok_direccion")
                dt_nueva_autorizacion.Columns.Add("f_modificar")
                dt_nueva_autorizacion.Columns.Add("gestor_central")
                dt_nueva_autorizacion.Columns.Add("e_crear")
                dt_nueva_autorizacion.Columns.Add("f_crear")


                'Creación y actualización nueva autorización solicitud
                dt_nueva_autorizacion.Rows.Add("", "", "", "", _auth_id, Now)
                ' The one-row table carries empty strings for the direction code, its ok flag,
                ' f_modificar and gestor_central, with the current user and time as creator. Its
                ' result replaces the id, which is then unused because the handler exits.
                id_autorizacion_solicitud_altabaja = consultas_captador.update_insert_select_tabla(dt_nueva_autorizacion, "cptcn_altasbajas_solicitud_autorizacion", "id_autorizacion_solicitud_altabaja", id_autorizacion_solicitud_altabaja)

                ' Exiting here skips state 4, so the request keeps its previous state.
                Exit Sub
            End If

        End If

        'se ha completado solicitud de nuevas altas con exito, se cambia el estado a 4
        Dim id_tipodeestado_ = 4

        ' Reached both for the codes 1001 and 2002 and after a successful send.
        cambiar_estado_solicitud(id_tipodeestado_)

        tb_estado.Tag = id_tipodeestado_
        tb_estado.Text = consultas_captador.texto_estado(id_tipodeestado_)

        Dim bs_ As New BindingSource
        bs_.DataSource = actualizar_solicitud_alta(_auth_id)
        dtg_solicitudes.DataSource = bs_
        MsgBox("Enhorabuena, su solicitud de nuevas altas se ha tramitado con éxito.")

    End Sub

    ''' <summary>
    ''' Checks the direction code typed into tb_codigo_autorizacion against codigo_direccion of the
    ''' live authorization row. A match records the authorization, sends message type 3 and sets
    ''' state 5. A mismatch lets the user either return the request to its origin delegation or keep
    ''' it at central, then creates a revision.
    ''' </summary>
    Private Sub bt_codigo_autorizacion_Click(sender As Object, e As EventArgs) Handles bt_codigo_autorizacion.Click

        Dim consultas_captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim enviar_email As New Enviar_email(id_asunto_, _auth_id, id_cliente_, _permisos_cptcn)

        Dim id_solicitud_altabaja As Integer = Int32.Parse(tb_codigo.Tag)
        ' Unlike the visto bueno handler, this text is compared without trimming.
        Dim codigo_direccion_introducido As String = tb_codigo_autorizacion.Text
        Dim id_centro_cotizacion As Integer = CInt(tb_id_centro_cotizacion.Text)

        Dim id_autorizacion_solicitud_altabaja As String = consultas_captador.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_autorizacion_solicitud_altabaja")
        ' Like the visto bueno lookup, this reads only the live row, so a soft-deleted
        ' authorization cannot be matched.
        Dim codigo_direccion_buscado As String = consultas_captador.consulta_string("SELECT codigo_direccion FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "codigo_direccion")

        Dim ruta_excel As String = crear_fichero(id_solicitud_altabaja, id_centro_cotizacion)
        If ruta_excel.Contains("Error") Then 'Ha habido un fallo a la hora de generar el excel
            MsgBox("No se ha generado correctamente el archivo. Proceso cancelado")
            Exit Sub
        End If

        If codigo_direccion_introducido = codigo_direccion_buscado Then


            ' f_ok_autorizacion and ok_direccion are set before sending. The failure branch resets
            ' exactly these two, plus e_tramitar and f_eliminar.
            consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET f_ok_autorizacion = Now(), ok_direccion = '1' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)

            ' -1 is passed where the other handlers pass the code, so this message is not given
            ' the entered code.
            Dim reenvio = enviar_email.enviar(3, -1, id_solicitud_altabaja, -1, ruta_excel, 0, list_cc)
            If reenvio = 0 Then
                'me toca cancelar todo
                '---Ha habido error al enviarlo, tengo que cancelar el proceso y volver a dejarlo como estaba
                MsgBox("No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado")
                'e_tramitar, f_eliminar, f_ok_autorizacion a Null y ok_direccion a 0
                consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET e_tramitar = Null, f_eliminar = Null, f_ok_autorizacion = Null, ok_direccion = '0' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)
                ' The handler leaves before cambiar_estado_solicitud, so the state is unchanged
                ' after a failed send.
                Exit Sub
            End If

            'se ha completado solicitud de nuevas altas con exito, se cambia el estado a 5
            Dim id_tipodeestado = 5

            cambiar_estado_solicitud(id_tipodeestado)

            tb_estado.Tag = id_tipodeestado
            tb_estado.Text = consultas_captador.texto_estado(id_tipodeestado)

            Dim bs As New BindingSource
            bs.DataSource = actualizar_solicitud_alta(_auth_id)
            dtg_solicitudes.DataSource = bs
            MsgBox("Enhorabuena, su solicitud de nuevas altas se ha tramitado con éxito.")

        Else
            'ha habido un fallo en el código de autorización
            Dim id_tipodeestado = 1

            ' id_tipodeestado keeps its value of 1 when the user answers Yes.
            Dim msg As String = "Para enviar la solicitud a la delegacion de origen pulse SI, para modificar la solicitud desde central pulse NO"

            Dim result As MsgBoxResult

            result = MsgBox(msg, MsgBoxStyle.YesNo)

            If result = MsgBoxResult.No Then 'Modificar la solicitud desde central
                ' Answering No keeps the request at central in state 3.
                id_tipodeestado = 3
                'Ver si hay alguna solicitud de centro de coste ya creada
                id_autorizacion_solicitud_altabaja = consultas_captador.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_autorizacion_solicitud_altabaja")

                Dim dt_nueva_autorizacion As DataTable

                dt_nueva_autorizacion = New DataTable
                dt_nueva_autorizacion.Columns.Add("codigo_direccion")
                dt_nueva_autorizacion.Columns.Add("ok_direccion")
                dt_nueva_autorizacion.Columns.Add("f_modificar")
                dt_nueva_autorizacion.Columns.Add("gestor_central")
                dt_nueva_autorizacion.Columns.Add("e_crear")
                dt_nueva_autorizacion.Columns.Add("f_crear")


                'Creación y actualización nueva autorización solicitud
                dt_nueva_autorizacion.Rows.Add("", "", "", "", _auth_id, Now)
                ' This is the same empty-fields rewrite as the failed-send path in
                ' bt_solicitar_autorizacion, keyed by the live row id, and the row stays live.
                id_autorizacion_solicitud_altabaja = consultas_captador.update_insert_select_tabla(dt_nueva_autorizacion, "cptcn_altasbajas_solicitud_autorizacion", "id_autorizacion_solicitud_altabaja", id_autorizacion_solicitud_altabaja)

            Else 'Enviar la solicitud a la delegacion de origen

                ' Answering Yes soft-deletes the authorization row through e_eliminar and
                ' f_eliminar while stamping f_ok_autorizacion with ok_direccion '0'. Later lookups
                ' filtered on f_eliminar IS NULL no longer see it.
                consultas_captador.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET e_eliminar = " & _auth_id & ", f_eliminar = Now(), f_ok_autorizacion = Now(), ok_direccion = '0' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)

            End If

            ' Both answers meet here, with state 3 for No and 1 for Yes.
            cambiar_estado_solicitud(id_tipodeestado)

            tb_estado.Tag = id_tipodeestado
            tb_estado.Text = consultas_captador.texto_estado(id_tipodeestado)

            Dim bs As New BindingSource
            bs.DataSource = actualizar_solicitud_alta(_auth_id)
            dtg_solicitudes.DataSource = bs


            ' A revision is created whichever answer was chosen.
            crear_revision(id_solicitud_altabaja)
            MsgBox("Lo siento, su solicitud de nuevas altas no es correcta, se ha generado una revisión. Proceda a modificar los datos y vuelva a tramitarla.")

        End If


    End Sub

    ''' <summary>
    ''' Records what the gestoría did with the request. Yes archives it in state 6. No rewrites the
    ''' authorization data, moves the request to state 3 and creates a revision. The grid is
    ''' refreshed for both answers.
    ''' </summary>
    Private Sub bt_solicitud_tramitada_Click(sender As Object, e As EventArgs) Handles bt_solicitud_tramitada.Click
        Dim cons As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim id_solicitud_altabaja As Integer = Int32.Parse(tb_codigo.Tag)

        Dim msg As String = "La Gestoría, ¿ha tramitado correctamente la solicitud?"

        Dim result As MsgBoxResult
        Dim id_tipodeestado As Integer

        result = MsgBox(msg, MsgBoxStyle.YesNo)

        If result = MsgBoxResult.Yes Then 'la gestoria ha tramitado correctamente la solicitud de nuevas altas, estado pasa a 6
            id_tipodeestado = 6

            cambiar_estado_solicitud(id_tipodeestado)

            tb_estado.Tag = id_tipodeestado
            tb_estado.Text = cons.texto_estado(id_tipodeestado)

            MsgBox("Enhorabuena, su solicitud de nuevas altas se archiva como tramitada.")


        Else
            'La gestoría ha remitido un documento que no tramita la solicitud de alta
            'se crea una revision para corregir lo que sea preciso y tramitarla
            Dim id_autorizacion_solicitud_altabaja = cons.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_autorizacion_solicitud_altabaja")

            Dim dt_nueva_autorizacion As DataTable

            dt_nueva_autorizacion = New DataTable
            dt_nueva_autorizacion.Columns.Add("codigo_direccion")
            dt_nueva_autorizacion.Columns.Add("ok_direccion")
            dt_nueva_autorizacion.Columns.Add("f_modificar")
            ' This table has no gestor_central column, unlike the two similar rewrites in the
            ' handlers above.
            dt_nueva_autorizacion.Columns.Add("e_crear")
            dt_nueva_autorizacion.Columns.Add("f_crear")


            'Creación y actualización nueva autorización solicitud
            dt_nueva_autorizacion.Rows.Add("", "", "", _auth_id, Now)
            ' Empty strings go in for the direction code, its ok flag and f_modificar, with the
            ' current user and time as creator.
            id_autorizacion_solicitud_altabaja = cons.update_insert_select_tabla(dt_nueva_autorizacion, "cptcn_altasbajas_solicitud_autorizacion", "id_autorizacion_solicitud_altabaja", id_autorizacion_solicitud_altabaja)

            'la solicitud de nuevas altas pasa a estado 3
            id_tipodeestado = 3
            ' The state change is recorded before the revision, matching the order of the other
            ' rejection paths.
            cambiar_estado_solicitud(id_tipodeestado)

            tb_estado.Tag = id_tipodeestado
            tb_estado.Text = cons.texto_estado(id_tipodeestado)

            ' The revision rewrites tb_codigo.Text, and then the apology message is shown.
            crear_revision(id_solicitud_altabaja)
            MsgBox("Lo siento, su solicitud de nuevas altas no es correcta, se ha generado una revisión. Proceda a modificar los datos y vuelva a tramitarla.")

        End If

        ' The refresh runs for both answers; in the No case it comes after the revision.
        Dim bs As New BindingSource
        bs.DataSource = actualizar_solicitud_alta(_auth_id)
        dtg_solicitudes.DataSource = bs
    End Sub

    ''' <summary>
    ''' Records a new state for the request shown on the form. It looks up the live state row and
    ''' passes its id, with a one-row table of request id, state, user and time, to
    ''' update_insert_select_tabla. The result is returned as an Int32, and Int32.Parse throws if it
    ''' is not numeric. The handlers here ignore the returned id.
    ''' </summary>
    Public Function cambiar_estado_solicitud(id_tipodeestado As Integer) As Integer
        Dim cons As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        ' The request id comes from tb_codigo.Tag, not from a parameter, so the form must be
        ' showing the request whose state is being changed.
        Dim id_solicitud_altabaja As Integer = Int32.Parse(tb_codigo.Tag)

        'buscar el estado actual de la solicitud
        Dim id_estado_solicitud_altabaja As String = cons.consulta_string("SELECT id_estado_solicitud_altabaja FROM cptcn_altasbajas_solicitud_estados WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_estado_solicitud_altabaja")

        Dim dt_nuevo_estado As New DataTable

        dt_nuevo_estado.Columns.Add("id_solicitud_altabaja")
        dt_nuevo_estado.Columns.Add("id_tipodeestado")
        dt_nuevo_estado.Columns.Add("e_crear")
        dt_nuevo_estado.Columns.Add("f_crear")


        'INSERT en la tabla de estado para registro del mismo
        dt_nuevo_estado.Rows.Add(id_solicitud_altabaja, id_tipodeestado, _auth_id, Now)
        ' The returned id replaces the looked-up one and becomes this function's result.
        id_estado_solicitud_altabaja = cons.update_insert_select_tabla(dt_nuevo_estado, "cptcn_altasbajas_solicitud_estados", "id_estado_solicitud_altabaja", id_estado_solicitud_altabaja)


        Return Int32.Parse(id_estado_solicitud_altabaja)
    End Function

    ''' <summary>
    ''' Adds the next revision for a request and shows it in tb_codigo. The new number is the live
    ''' row's revision plus one, or 0 when there is none. It returns the revision row id, and
    ''' Int32.Parse throws if that id is not numeric.
    ''' </summary>
    Public Function crear_revision(id_solicitud_altabaja As Integer) As Integer
        Dim cons As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)


        Dim id_revision_solicitud_altabaja As String = cons.consulta_string("SELECT id_revision_solicitud_altabaja as revision FROM cptcn_altasbajas_solicitud_revisiones WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "revision")
        Dim ultima_revision As String = cons.consulta_string("SELECT revision FROM cptcn_altasbajas_solicitud_revisiones WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "revision")
        ' An empty result, meaning no live revision row, becomes "-1" so that the first revision
        ' written is number 0.
        If IsDBNull(ultima_revision) Or ultima_revision = "" Then
            ultima_revision = "-1"
        End If

        Dim dt_nueva_revision As New DataTable

        dt_nueva_revision.Columns.Add("id_solicitud_altabaja")
        dt_nueva_revision.Columns.Add("revision")
        dt_nueva_revision.Columns.Add("e_crear")
        dt_nueva_revision.Columns.Add("f_crear")


        'INSERT en la tabla de revision para registro de la misma
        dt_nueva_revision.Rows.Add(id_solicitud_altabaja, CInt(ultima_revision) + 1, _auth_id, Now)
        ' With no live revision row, insert_tabla adds one. Otherwise the existing row id is
        ' passed as the key to update_insert_select_tabla.
        If IsDBNull(id_revision_solicitud_altabaja) Or id_revision_solicitud_altabaja = "" Then
            id_revision_solicitud_altabaja = cons.insert_tabla(dt_nueva_revision, "cptcn_altasbajas_solicitud_revisiones")
        Else
            id_revision_solicitud_altabaja = cons.update_insert_select_tabla(dt_nueva_revision, "cptcn_altasbajas_solicitud_revisiones", "id_revision_solicitud_altabaja", id_revision_solicitud_altabaja)
        End If


        ' For request 42 with previous revision 0 this shows "00042-" plus the year the request was
        ' created plus " Rev 1".
        tb_codigo.Text = (Format(id_solicitud_altabaja, "00000") & "-" & cons.consulta_string("SELECT YEAR(f_crear) AS anio FROM cptcn_altasbajas_solicitud WHERE id_solicitud_altabaja = @p0", "anio", id_solicitud_altabaja) & " Rev " & CDbl(ultima_revision) + 1)
        ' The Tag keeps the plain numeric id, so later Parse calls still work while Text holds the
        ' formatted code.
        tb_codigo.Tag = id_solicitud_altabaja

        Return Int32.Parse(id_revision_solicitud_altabaja)

    End Function


    ''' <summary>
    ''' Produces a four-digit authorization code and stores it according to codigo. 0 inserts a new
    ''' authorization row with the code as codigo_vb. 1 writes it as codigo_direccion on the row
    ''' whose visto bueno is accepted. Any other value stores nothing. It returns the code as text,
    ''' or "0" on failure.
    ''' </summary>
    Public Function solicitar_codigo_autorizacion(codigo As Integer, cod_autorizados As Integer, id_solicitud_altabaja As Integer) As String
        Dim cons As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim respuesta As String

        ' id_solicitud_altabaja is an Integer, so only ids below 1 reach this branch. Assigning 0
        ' to the String gives "0".
        If Not IsNumeric(id_solicitud_altabaja) Or id_solicitud_altabaja < 1 Then
            MsgBox("No se puede generar codigo de autorización. Proceso cancelado")
            respuesta = 0
        Else
            Try
                ' Despite its name, this holds the live revision row's id. It is stored as
                ' id_revision_solicitud_altabaja on the new authorization.
                Dim ultima_revision As String = cons.consulta_string("SELECT id_revision_solicitud_altabaja as revision FROM cptcn_altasbajas_solicitud_revisiones WHERE f_eliminar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "revision")
                Dim id_autorizacion_solicitud_altabaja As String

                Randomize()
                Dim ran As New System.Security.Cryptography.RNGCryptoServiceProvider()
                Dim bytes_aleatorios(3) As Byte
                ran.GetBytes(bytes_aleatorios)
                ' The four random bytes are read as a UInt32 and reduced mod 9999 to 0..9998, then
                ' zero-padded. For example 123456 gives 123456 - 12×9999 = 3468, so "3468", and 7
                ' gives "0007".
                Dim codigo_direccion As String = Format(CInt(BitConverter.ToUInt32(bytes_aleatorios, 0) Mod 9999UI), "0000")
                ' The string is compared with numbers and the sum is numeric. "1001" becomes 1754
                ' and "2002" becomes 2755, so a random code never equals a reserved value.
                If codigo_direccion = 1001 Or codigo_direccion = 2002 Then   'El codigo 1001 significa que le han negado el alta/baja, el 2002 que le han autorizado
                    codigo_direccion = codigo_direccion + 753
                End If
                ' Any value other than -1 replaces the random code. This is how a fixed code such
                ' as 1001 or 2002 can be stored.
                If cod_autorizados <> -1 Then
                    codigo_direccion = cod_autorizados
                End If
                Dim dt_nueva_autorizacion As New DataTable

                ' Codigo 0 creates a fresh authorization row, with the current user recorded both
                ' as administrativa and as creator.
                If codigo = 0 Then
                    dt_nueva_autorizacion.Columns.Add("id_solicitud_altabaja")
                    dt_nueva_autorizacion.Columns.Add("administrativa")
                    dt_nueva_autorizacion.Columns.Add("codigo_vb")
                    dt_nueva_autorizacion.Columns.Add("id_revision_solicitud_altabaja")
                    dt_nueva_autorizacion.Columns.Add("e_crear")
                    dt_nueva_autorizacion.Columns.Add("f_crear")
                    'Codigo de autorizacion aceptado,  Creación y actualización nueva autorización solicitud
                    dt_nueva_autorizacion.Rows.Add(id_solicitud_altabaja, _auth_id, codigo_direccion, ultima_revision, _auth_id, Now)
                    id_autorizacion_solicitud_altabaja = cons.insert_tabla(dt_nueva_autorizacion, "cptcn_altasbajas_solicitud_autorizacion")

                ElseIf codigo = 1 Then
                    '------INICIO: INSERTAR ACEPTADO VB EN BBDD-------
                    id_autorizacion_solicitud_altabaja = cons.consulta_string("SELECT id_autorizacion_solicitud_altabaja FROM cptcn_altasbajas_solicitud_autorizacion WHERE ok_vb = '1' AND f_eliminar IS NULL AND f_modificar IS NULL AND id_solicitud_altabaja = " & id_solicitud_altabaja, "id_autorizacion_solicitud_altabaja")
                    If id_autorizacion_solicitud_altabaja <> "" Then
                        ' Setting f_modificar excludes this row from the same lookup afterwards,
                        ' so a second call with codigo 1 finds no row.
                        cons.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET f_modificar = Now(), gestor_central = " & _auth_id & ", codigo_direccion = '" & codigo_direccion & "' WHERE id_autorizacion_solicitud_altabaja = " & id_autorizacion_solicitud_altabaja)
                    End If
                    '------FIN: INSERTAR ACEPTADO VB EN BBDD-------

                End If
                ' The code is returned even when codigo was neither 0 nor 1 and nothing was
                ' stored.
                respuesta = codigo_direccion
            Catch ex As Exception
                MsgBox("Excepcion: " & ex.Message)
                respuesta = 0
            End Try
        End If

        Return respuesta
    End Function

    ''' <summary>
    ''' Builds the request's spreadsheet through excel_altas and returns its path. The file name is
    ''' made from the contribution centre name, the first employee's date and the request id.
    ''' </summary>
    Public Function crear_fichero(id_solicitud_altabaja As Integer, id_centro_cotizacion As Integer) As String
        Dim cons As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)


        Dim cod_delegacion As String = cons.consulta_string("SELECT d.cod_delegacion_asuntos FROM delegaciones as d LEFT JOIN cuentas_cotizacion as cct on cct.id_delegacion=d.id_delegacion 
LEFT JOIN centros_cotizacion as cc on cc.id_cuenta_cotizacion=cct.id_cuenta_cotizacion WHERE cc.id_centro_cotizacion = " & id_centro_cotizacion, "cod_delegacion_asuntos")
        ' The centre's name becomes part of the file name.
        Dim centro_cotizacion As String = cons.consulta_string("SELECT centro_cotizacion FROM centros_cotizacion WHERE id_centro_cotizacion = " & id_centro_cotizacion, "centro_cotizacion")

        Dim f_alta As String = ""

        ' Only the row at index 0 is read before the loop exits. An empty grid leaves f_alta as
        ' "".
        For Each row As DataGridViewRow In dtg_empleados.Rows
            If dtg_empleados.Rows.IndexOf(row) = 0 Then
                ' Slashes become dashes and anything after the first space is dropped. A value
                ' shaped "day/month/year time" becomes "day-month-year".
                f_alta = row.Cells("f_alta_baja").Value.ToString.Replace("/", "-").Split(" ")(0)
                Exit For
            End If
        Next

        'Creacion , modificación y extracción del fichero Excel con la solicitud
        Dim docname As String = "A_ " & centro_cotizacion & "_ " & f_alta.Split(" ")(0) & "_" & id_solicitud_altabaja   'Altas
        ' Callers treat any returned text containing "Error" as a failed export and cancel.
        Dim path_archivo As String = excel_altas(id_solicitud_altabaja, docname)

        Return path_archivo
    End Function

End Class
