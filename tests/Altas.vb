''' <summary>
''' xUnit tests for the Alta form, which manages registration requests: picking a contribution
''' centre, adding, editing and removing employees, copy recipients, and the central-manager period.
''' xUnit builds a fresh instance for each Fact, so the constructor resets the database before every
''' test, and the ids asserted below always start at 1. Each test drives the form inside
''' en_pantalla, reads the messages the form shows through pulsar or Avisos, and then checks the
''' stored rows with bd() once the screen work is done. Users 100 and 200 differ in the requests
''' they see and in whether the central-manager group is shown.
''' </summary>
Public Class Altas

    Public Sub New()
        reiniciar_bd()
    End Sub

    <Fact>
    Sub abre_con_usuario_listas_botones_de_documentos_y_refresco()
        Dim c As New ConsultasCaptador(0, "200", 0)
        ' Two requests are seeded, one on centre 1 created by user 100 and one on centre 2 created
        ' by user 200, so the row counts below show how each user's list is narrowed: user 100
        ' sees both and user 200 sees one.
        c.ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (id_centro_cotizacion, tipo, e_crear, f_crear) VALUES (1, 'A', 100, Now()), (2, 'A', 200, Now())")
        en_pantalla(Sub()
                        Dim gestor As Alta = abrir_alta(100)
                        Assert.Equal("GESTORA CENTRAL, ANA", gestor.tb_empleado.Text)
                        Assert.Equal("MADRID", gestor.tb_delegacion.Text)
                        Assert.Equal(2, gestor.dtg_solicitudes.Rows.Count)
                        ' Centres are listed as "(id) name", and this is the same text that the
                        ' centre box later receives when one is chosen.
                        Assert.Equal({"(1) Centro Norte", "(2) Centro Sur"}, gestor.todos_datos)
                        Assert.Equal(2, gestor.todos_puestos.Count)
                        ' Employees are listed with a six-digit zero-padded code before the name;
                        ' six of them are in the reset data.
                        Assert.Equal(6, gestor.todosEmpleados.Count)
                        Assert.Contains("(000301) OBRERA UNO, MARTA", gestor.todosEmpleados)
                        ' Controls.Find with True searches nested controls too, so the group box
                        ' is found wherever it sits; its buttons are expected in the order DNI,
                        ' then Contrato.
                        Dim botones = New ConsultasCaptador(0, "100", 0).ObtenerControles(Of Button)(gestor.Controls.Find("gb_documentos_adjuntos", True)(0))
                        Assert.Equal({"DNI", "Contrato"}, botones.Select(Function(b) b.Text))
                        Assert.True(gestor.tmr_actualizar_altas.Enabled)
                        ' The refresh timer runs every 30000 ms, which is 30 seconds; lanzar_tick
                        ' in a later test fires it directly instead of waiting.
                        Assert.Equal(30000, gestor.tmr_actualizar_altas.Interval)
                        Assert.True(gestor.gb_gestor_central.Visible)

                        ' A second form opened for user 200 in the same screen session shows
                        ' another delegation and hides the central-manager group.
                        Dim administrativo As Alta = abrir_alta(200)
                        Assert.Equal("SEVILLA", administrativo.tb_delegacion.Text)
                        Assert.Equal(1, administrativo.dtg_solicitudes.Rows.Count)
                        Assert.False(administrativo.gb_gestor_central.Visible)
                    End Sub)
    End Sub

    <Fact>
    Sub el_centro_elegido_de_la_lista_rellena_ccc_e_id()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(100)
                        ' Typing the partial text "sur" narrows the suggestion list to the one
                        ' centre whose name contains it and shows the list.
                        alta.tb_centro_cotizacion.Text = "sur"
                        Assert.Equal({"(2) Centro Sur"}, alta.lbx_centro_cotizacion.Items.Cast(Of String))
                        Assert.True(alta.lbx_centro_cotizacion.Visible)
                        ' Choosing the entry copies it into the text box and also fills the CCC
                        ' and hidden id boxes from that centre's data, then hides the list again.
                        elegir(alta.tb_centro_cotizacion, alta.lbx_centro_cotizacion, "sur")
                        Assert.Equal("(2) Centro Sur", alta.tb_centro_cotizacion.Text)
                        Assert.Equal("41222222222", alta.tb_ccc.Text)
                        Assert.Equal("2", alta.tb_id_centro_cotizacion.Text)
                        Assert.False(alta.lbx_centro_cotizacion.Visible)
                    End Sub)
    End Sub

    <Fact>
    Sub nueva_solicitud_con_centro_crea_solicitud_estado_1_y_revision_0()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(200)
                        nueva_solicitud(alta, "sur")
                        Assert.Equal("Pendiente", alta.tb_estado.Text)
                        Assert.Equal(1, CInt(alta.tb_estado.Tag))
                        ' The code is the request id padded to five digits, a dash, the current
                        ' year and the revision, so the first request reads "00001-<year> Rev 0".
                        Assert.Equal(Format(1, "00000") & "-" & Year(Now) & " Rev 0", alta.tb_codigo.Text)
                        Assert.Equal(1, alta.dtg_solicitudes.Rows.Count)
                        Assert.True(alta.bt_añadir_empleado.Enabled)
                    End Sub)
        ' Joining the request to its state and revision rows and getting exactly one row shows
        ' that creating a request writes one state row and one revision row alongside it.
        Dim solicitud = bd().consulta_datatable("SELECT s.id_centro_cotizacion, s.id_delegacion, s.tipo, e.id_tipodeestado, r.revision FROM cptcn_altasbajas_solicitud s JOIN cptcn_altasbajas_solicitud_estados e ON e.id_solicitud_altabaja = s.id_solicitud_altabaja JOIN cptcn_altasbajas_solicitud_revisiones r ON r.id_solicitud_altabaja = s.id_solicitud_altabaja").Rows
        Assert.Equal(1, solicitud.Count)
        ' The delegation stored is 2, matching user 200, even though only the centre was chosen on
        ' screen.
        Assert.Equal({2, 2}, {solicitud(0)("id_centro_cotizacion"), solicitud(0)("id_delegacion")})
        Assert.Equal({1, 0}, {solicitud(0)("id_tipodeestado"), solicitud(0)("revision")})
    End Sub

    <Fact>
    Sub sin_centro_no_crea_nada_y_avisa()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(200)
                        Assert.Equal("No ha introducido centro de cotizacion. Proceso cancelado", pulsar(alta.bt_nueva_solicitud).Last)
                    End Sub)
        ' The count comes back as a string, so the empty table is checked as "0".
        Assert.Equal("0", bd().consulta_string("SELECT COUNT(*) as n FROM cptcn_altasbajas_solicitud", "n"))
    End Sub

    <Fact>
    Sub recuperar_solicitud_trae_cabecera_estado_centro_empleados_y_copias()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        ' The copy address is added while request 1 is open, so that it can be
                        ' seen coming back when request 1 is reloaded.
                        alta.tb_concopia.Text = "copia@example.com"
                        alta.bt_anadir_concopia.PerformClick()
                        ' Switching to a new request clears the employee grid, which proves the
                        ' later reload refills it rather than leaving old rows.
                        nueva_solicitud(alta, "norte")
                        Assert.Equal(0, alta.dtg_empleados.Rows.Count)

                        ' Rows are located by their id cell and not by position, because the grid
                        ' order is not the creation order.
                        Dim fila = alta.dtg_solicitudes.Rows.Cast(Of DataGridViewRow).First(Function(f) f.Cells("id").Value = 1).Index
                        doble_clic(alta.dtg_solicitudes, fila)
                        Assert.Equal(Format(1, "00000") & "-" & Year(Now) & " Rev 0", alta.tb_codigo.Text)
                        ' The code box Tag holds the request id, while its text holds the
                        ' formatted code.
                        Assert.Equal(1, CInt(alta.tb_codigo.Tag))
                        Assert.Equal("Pendiente", alta.tb_estado.Text)
                        Assert.Equal("GESTORA CENTRAL, ANA", alta.tb_empleado.Text)
                        Assert.Equal("(2) Centro Sur", alta.tb_centro_cotizacion.Text)
                        Assert.Equal("2", alta.tb_id_centro_cotizacion.Text)
                        Assert.Equal("41222222222", alta.tb_ccc.Text)
                        Assert.Equal("000301", alta.dtg_empleados.Rows(0).Cells("cod_empleado").Value)
                        ' campo reads the form's list_cc member, which shows that the reload also
                        ' restores the copy recipients of that request.
                        Assert.Equal({"copia@example.com"}, campo(Of List(Of String))(alta, "list_cc"))
                        Assert.True(alta.bt_añadir_empleado.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Sub empleado_con_codigo_rellena_y_bloquea_sus_datos_y_sin_codigo_los_desbloquea()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(100)
                        ' Picking an employee who has a code fills the fields from the employee
                        ' record and locks them, so a known employee's personal data can't be
                        ' edited here.
                        elegir(alta.tb_buscar_empleado, alta.lbx_buscar_empleado, "obrero dos")
                        alta.bt_seleccionar_empleado.PerformClick()
                        Assert.Equal({"000302", "OBRERO DOS, PEDRO", "30200000D", "280000000302"},
                                     {alta.tb_codigo_empleado.Text, alta.tb_nombre_empleado.Text, alta.tb_nif.Text, alta.tb_naf.Text})
                        Assert.Equal(New Date(1991, 4, 4), alta.dtp_f_nacimiento.Value.Date)
                        ' categoria_doraemon takes the chosen employee's value, 12 here, and is
                        ' reset to -1 when the employee has no code.
                        Assert.Equal(12, campo(Of Integer)(alta, "categoria_doraemon"))
                        Assert.False(alta.tb_nombre_empleado.Enabled Or alta.tb_nif.Enabled Or alta.tb_naf.Enabled Or alta.dtp_f_nacimiento.Enabled)

                        ' The no-code button clears the identifying fields and unlocks them,
                        ' including the new-NAF checkbox, so that an employee who is not yet on
                        ' record can be typed in.
                        alta.bt_empleado_sin_codigo.PerformClick()
                        Assert.Equal("", alta.tb_codigo_empleado.Text & alta.tb_nombre_empleado.Text & alta.tb_nif.Text)
                        Assert.True(alta.tb_nombre_empleado.Enabled And alta.tb_nif.Enabled And alta.tb_naf.Enabled And alta.ck_nuevo_NAF.Enabled)
                        Assert.Equal(-1, campo(Of Integer)(alta, "categoria_doraemon"))
                    End Sub)
    End Sub

    <Fact>
    Sub anadir_empleado_guarda_la_fila_en_la_solicitud()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(200)
                        nueva_solicitud(alta, "sur")
                        ' The arguments are a search text for the employee and a search text for
                        ' the job position.
                        preparar_empleado(alta, "obrera", "peón")
                        Assert.Equal({"Se ha añadido un empleado a la solicitud de alta"}, pulsar(alta.bt_añadir_empleado))
                        Assert.Equal(1, alta.dtg_empleados.Rows.Count)
                        Assert.Equal("", alta.tb_codigo_empleado.Text)
                    End Sub)
        ' The stored row keeps the employee code as the number 301, without padding, and leaves
        ' the NIF empty for an employee who has a code. It refers to revision row id 1, which is
        ' not the revision number 0 shown on screen, and stores the category as "Peón (007)".
        Dim fila = bd().consulta_datatable("SELECT * FROM cptcn_altasbajas_solicitud_datos").Rows(0)
        Assert.Equal({"1", "1", "301", "", "7", "Peón (007)", "10", "401", "2027-01-10"},
                     {fila("id_solicitud_altabaja").ToString, fila("id_revision_solicitud_altabaja").ToString, fila("cod_empleado").ToString,
                      fila("nif").ToString, fila("id_puesto").ToString, fila("categoria").ToString, fila("grupo_cotizacion").ToString,
                      fila("tipo_contrato").ToString, CDate(fila("f_alta_baja")).ToString("yyyy-MM-dd")})
    End Sub

    <Fact>
    Sub editar_una_fila_la_guarda_como_nueva_version()
        en_pantalla(Sub()
                        ' Clearing the birth date first means the loaded employee starts with
                        ' incomplete data.
                        bd().ejecutar_update("UPDATE empleados SET f_nacimiento = NULL WHERE cod_empleado = 301")
                        Dim alta = solicitud_con_empleado(200)
                        doble_clic(alta.dtg_empleados, 0)
                        Assert.Equal("000301", alta.tb_codigo_empleado.Text)
                        Assert.Equal("401", alta.tb_tc.Text)
                        ' Double-clicking the row reloads its contract type and offers its
                        ' position with details in braces, but the position is not yet picked in
                        ' the position box.
                        Assert.Equal({"(007) Peón {Obra, General, B}"}, alta.lbx_puestos.Items.Cast(Of String))
                        ' The update acts on the selected grid row, so a row has to be selected
                        ' before pressing the button.
                        alta.dtg_empleados.Rows(0).Selected = True
                        ' This first attempt, made before a position is picked from the list, is
                        ' refused with a message and changes nothing.
                        Assert.Equal({"Los datos del empleado relativos al alta no son correctos. Por favor revisalos. Proceso cancelado"}, pulsar(alta.bt_actualizar_empleado))
                        elegir(alta.tb_puestos, alta.lbx_puestos, "007")
                        alta.tb_tc.Text = "502"
                        Assert.Equal({"Se ha modificado el empleado indicado"}, pulsar(alta.bt_actualizar_empleado))
                        Assert.Equal(1, alta.dtg_empleados.Rows.Count)
                        Assert.Equal("502", alta.dtg_empleados.Rows(0).Cells("TC").Value)
                    End Sub)
        ' An edit does not overwrite the row: the old row, id 1 with contract 401, is marked with
        ' f_eliminar, and a new live row holds 502.
        Assert.Equal("1 401", bd().consulta_string("SELECT CONCAT(id_dato_solicitud_altabaja, ' ', tipo_contrato) as v FROM cptcn_altasbajas_solicitud_datos WHERE f_eliminar IS NOT NULL", "v"))
        Assert.Equal("301 502", bd().consulta_string("SELECT CONCAT(cod_empleado, ' ', tipo_contrato) as v FROM cptcn_altasbajas_solicitud_datos WHERE f_eliminar IS NULL", "v"))
    End Sub

    <Fact>
    Sub quitar_una_fila_tras_confirmar()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(200)
                        preparar_empleado(alta, "obrero", "albañil")
                        ' The new employee 302 is listed above 301, so row 1 is the earlier
                        ' employee 301.
                        pulsar(alta.bt_añadir_empleado)
                        alta.dtg_empleados.ClearSelection()
                        alta.dtg_empleados.Rows(1).Selected = True
                        ' Passing DialogResult.Yes answers the confirmation, and Last is the
                        ' result message; removing row 1 leaves 302 alone.
                        Assert.Equal("Se ha eliminado el empleado indicado", pulsar(alta.bt_eliminar_empleado, DialogResult.Yes).Last)
                        Assert.Equal(1, alta.dtg_empleados.Rows.Count)
                        Assert.Equal("000302", alta.dtg_empleados.Rows(0).Cells("cod_empleado").Value)

                        preparar_empleado(alta, "obrera", "peón")
                        pulsar(alta.bt_añadir_empleado)
                        ' Selected bottom-up: SelectedRows lists the last selected first, so the rows go top-down.
                        For Each fila In alta.dtg_empleados.Rows.Cast(Of DataGridViewRow).Reverse
                            fila.Selected = True
                        Next
                        ' Skip(1) drops the first text, and the remaining two show that each
                        ' selected row is removed with its own message.
                        Assert.Equal({"Se ha eliminado el empleado indicado", "Se ha eliminado el empleado indicado"}, pulsar(alta.bt_eliminar_empleado, DialogResult.Yes).Skip(1))
                        Assert.Equal(0, alta.dtg_empleados.Rows.Count)
                    End Sub)
        ' Removals are soft deletes. In id order the removed rows are 301, then 302, then the
        ' re-added 301, which gives "301,302,301".
        Assert.Equal("301,302,301", bd().consulta_string("SELECT GROUP_CONCAT(cod_empleado ORDER BY id_dato_solicitud_altabaja) as v FROM cptcn_altasbajas_solicitud_datos WHERE f_eliminar IS NOT NULL", "v"))
    End Sub

    <Fact>
    Sub borrar_solicitud_solo_sin_empleados_y_refrescar_la_lista()
        en_pantalla(Sub()
                        ' Request 1 has an employee, request 2 is created empty, and request 3 is
                        ' inserted straight into the table; the refresh button then lists all
                        ' three.
                        Dim alta = solicitud_con_empleado(200)
                        nueva_solicitud(alta, "norte")
                        bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (id_centro_cotizacion, tipo, e_crear, f_crear) VALUES (1, 'A', 200, Now())")
                        alta.bt_actualizar_solicitud.PerformClick()
                        Assert.Equal(3, alta.dtg_solicitudes.Rows.Count)
                        For Each id In {1, 2}
                            Using avisos As New Avisos
                                For Each fila As DataGridViewRow In alta.dtg_solicitudes.Rows
                                    ' Exactly one row, the one with the current id, ends up
                                    ' selected on each pass.
                                    fila.Selected = fila.Cells("id").Value = id
                                Next
                                alta.bt_eliminar_solicitud.PerformClick()
                                ' Deleting request 1, which has an employee, shows no message at
                                ' all, while the empty request 2 is deleted with a message
                                ' carrying its code.
                                Assert.Equal(If(id = 1, {}, {"Se ha eliminado la solicitud " & Format(2, "00000") & "-" & Year(Now)}), avisos.textos)
                            End Using
                        Next
                        Assert.Equal(2, alta.dtg_solicitudes.Rows.Count)

                        ' Request 1, which has an employee, lies between two empty ones (no state, state 2).
                        bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (id_centro_cotizacion, tipo, e_crear, f_crear) VALUES (1, 'A', 200, Now())")
                        ' Request 4 gets a state row with state 2, so the next deletion covers an
                        ' empty request both with and without a state.
                        bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud_estados (id_solicitud_altabaja, id_tipodeestado) VALUES (4, 2)")
                        alta.bt_actualizar_solicitud.PerformClick()
                        Assert.Equal({3, 1, 4}, alta.dtg_solicitudes.Rows.Cast(Of DataGridViewRow).Select(Function(f) CInt(f.Cells("id").Value)))
                        Using avisos As New Avisos
                            For Each fila In alta.dtg_solicitudes.Rows.Cast(Of DataGridViewRow).Reverse
                                fila.Selected = True
                            Next
                            alta.bt_eliminar_solicitud.PerformClick()
                            ' The messages are sorted before comparing, because only which
                            ' requests were deleted matters and not the order of deletion; request
                            ' 1 survives again.
                            Assert.Equal({"Se ha eliminado la solicitud " & Format(3, "00000") & "-" & Year(Now), "Se ha eliminado la solicitud " & Format(4, "00000") & "-" & Year(Now)}, avisos.textos.OrderBy(Function(t) t))
                        End Using
                        Assert.Equal(1, alta.dtg_solicitudes.Rows.Count)
                        bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (id_centro_cotizacion, tipo, e_crear, f_crear) VALUES (1, 'A', 200, Now())")
                        ' Firing the timer tick reloads the list just as the refresh button does,
                        ' which picks up the request inserted directly.
                        lanzar_tick(alta.tmr_actualizar_altas)
                        Assert.Equal(2, alta.dtg_solicitudes.Rows.Count)
                    End Sub)
        ' Requests 2, 3 and 4 carry f_eliminar, and request 1 stays live because it has an
        ' employee.
        Assert.Equal("2,3,4", bd().consulta_string("SELECT GROUP_CONCAT(id_solicitud_altabaja ORDER BY id_solicitud_altabaja) as v FROM cptcn_altasbajas_solicitud WHERE f_eliminar IS NOT NULL", "v"))
    End Sub

    <Fact>
    Sub copias_se_anaden_validadas_se_quitan_con_doble_clic_y_quedan_en_la_solicitud()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(200)
                        nueva_solicitud(alta, "sur")
                        Using avisos As New Avisos
                            ' The five inputs are: a valid address, one without "@", one with
                            ' nothing before "@", a second valid address, and a repeat of the
                            ' first.
                            For Each direccion In {"uno@example.com", "sin-arroba.com", "@example.com", "dos@example.com", "uno@example.com"}
                                alta.tb_concopia.Text = direccion
                                alta.bt_anadir_concopia.PerformClick()
                            Next
                            ' Only the three rejected inputs produce messages, two for bad format
                            ' and one for the repeat, so the two valid ones are added silently.
                            Assert.Equal({"El texto introducido no tiene el formato correcto. Proceso cancelado",
                                          "El texto introducido no tiene el formato correcto. Proceso cancelado",
                                          "El destinatario ya está introducido"}, avisos.textos)
                        End Using
                        ' The layout panel also holds the header label lb_concopia, which is
                        ' excluded so that only recipient labels are counted.
                        Dim etiquetas = alta.tlp_concopia.Controls.OfType(Of Label).Where(Function(l) l.Name <> "lb_concopia").ToList
                        Assert.Equal({"uno@example.com", "dos@example.com"}, etiquetas.Select(Function(l) l.Text))
                        ' A double click on a recipient label removes it from the panel.
                        lanzar(etiquetas(0), "OnDoubleClick", EventArgs.Empty)
                        Assert.Equal({"dos@example.com"}, alta.tlp_concopia.Controls.OfType(Of Label).Where(Function(l) l.Name <> "lb_concopia").Select(Function(l) l.Text))
                    End Sub)
        Assert.Equal("dos@example.com", bd().consulta_string("SELECT GROUP_CONCAT(cod_email_concopia) as v FROM cptcn_altasbajas_email_concopia WHERE f_eliminar IS NULL AND id_solicitud_altabaja = 1", "v"))
    End Sub

    <Fact>
    Sub tramitar_por_gestor_central_abre_y_cierra_el_periodo()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(100)
                        alta.ck_tramitar_gestor_central.Checked = True
                        ' With the box checked the method returns False, and with it cleared it
                        ' returns True.
                        Assert.False(alta.gestionar_por_gestor_central())
                        alta.ck_tramitar_gestor_central.Checked = False
                        Assert.True(alta.gestionar_por_gestor_central())
                    End Sub)
        Dim periodo = bd().consulta_datatable("SELECT * FROM cptcn_altasbajas_tramitar_gestor_central").Rows
        Assert.Equal(1, periodo.Count)
        ' Both calls leave a single period row whose start and end user are both 100, so clearing
        ' the box closed the row that checking it opened instead of adding another.
        Assert.Equal({100, 100}, {periodo(0)("e_inicio"), periodo(0)("e_fin")})
    End Sub

    <Fact>
    Sub codigos_solo_cuatro_digitos_y_ayuda_de_puestos_largos()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(100)
                        For Each caja In {alta.tb_codigo_vb, alta.tb_codigo_autorizacion}
                            Dim admitidas As New List(Of Char)
                            ' The keys are fed one at a time through OnKeyPress, and only the keys
                            ' the handler does not mark Handled are appended, as typing would do.
                            For Each tecla In "12a3-45"
                                Dim pulsacion As New KeyPressEventArgs(tecla)
                                lanzar(caja, "OnKeyPress", pulsacion)
                                If Not pulsacion.Handled Then
                                    admitidas.Add(tecla)
                                    ' Appending the accepted key matters, because the handler sees
                                    ' the current text. After "1234" the box is full, so the "5"
                                    ' is rejected as well as "a" and "-".
                                    caja.AppendText(tecla)
                                End If
                            Next
                            Assert.Equal("1234", New String(admitidas.ToArray))
                        Next
                        ' The item is 306 characters long, 6 for the "(007) " prefix and 300 more,
                        ' which is far wider than the list can show.
                        alta.lbx_puestos.Items.Add("(007) " & New String("x"c, 300))
                        lanzar(alta.lbx_puestos, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                        ' Moving the mouse near the top of the list sets the list's tooltip to the
                        ' full text of the item under the pointer.
                        Assert.Equal("(007) " & New String("x"c, 300), alta.ToolTip1.GetToolTip(alta.lbx_puestos))
                    End Sub)
    End Sub

End Class
