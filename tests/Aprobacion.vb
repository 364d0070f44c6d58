''' <summary>
''' Drives the Alta screen through the approval workflow of a hire request and checks the state kept
''' in the database, what the screen shows and the e-mails sent. Each test runs its UI steps inside
''' en_pantalla on the shared screen thread and makes its database and mail checks after that
''' returns. xUnit builds a new instance per test, so the constructor's reiniciar_bd gives each test
''' a fresh database and an empty mailbox. The helpers chain button presses that move request 1 from
''' state 1 through 2, 3, 4 and 5 to 6, or to 7 on an annulment, while wrong codes or a No answer
''' send it back with a new revision.
''' </summary>
Public Class Aprobacion

    Public Sub New()
        reiniciar_bd()
    End Sub

    ''' <summary>
    ''' Asks for the approval code (state 2) and enters it: state 3 without an open central-management period.
    ''' </summary>
    Shared Sub hasta_estado_3(alta As Alta)
        ' The code is read for request 1, so this only works while the request on screen is the
        ' database's request 1.
        pulsar(alta.bt_solicitar_vb)
        alta.tb_codigo_vb.Text = autorizacion("codigo_vb")
        pulsar(alta.bt_codigo_vb)
    End Sub

    ''' <summary>
    ''' Asks for the approval code (state 2) and enters a wrong one; returns the texts of its messages.
    ''' </summary>
    Shared Function codigo_vb_erroneo(alta As Alta) As List(Of String)
        pulsar(alta.bt_solicitar_vb)
        ' Picks a four-digit value that always differs from the stored code: 4321 when the code is
        ' 1234, else 1234.
        alta.tb_codigo_vb.Text = If(autorizacion("codigo_vb") = "1234", "4321", "1234")
        Return pulsar(alta.bt_codigo_vb)
    End Function

    <Fact>
    Sub solicitar_vb_escribe_la_hoja_guarda_el_codigo_envia_el_correo_y_pasa_a_2()
        ' Filled inside the screen action and read after it, because the workbook is checked once
        ' en_pantalla has returned.
        Dim hoja As String = ""
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(200)
                        alta.tb_concopia.Text = "copia@example.com"
                        alta.bt_anadir_concopia.PerformClick()
                        Assert.Equal({"Enhorabuena, su solicitud de nuevas altas se ha generado con éxito."}, pulsar(alta.bt_solicitar_vb))
                        Assert.Equal("Cód VB en gestión", alta.tb_estado.Text)
                        Assert.True(alta.tb_codigo_vb.Enabled)
                        ' The returned path is compared below with the name of the mail's only
                        ' attachment.
                        hoja = alta.crear_fichero(1, 2)
                    End Sub)
        Assert.Equal(2, estado())
        Dim codigo = autorizacion("codigo_vb")
        Assert.Matches("^[0-9]{4}$", codigo)
        ' Single fails unless requesting the approval code sent exactly one message, which goes to
        ' the approver with the address added through bt_anadir_concopia as Cc.
        Dim mensaje = correos().Single
        Assert.Equal({"visto.bueno@example.com", "copia@example.com"}, {mensaje.para, mensaje.copia})
        ' For request 1 the subject carries its number padded to five digits followed by the
        ' current year, for example "Solicitud de alta 00001-" plus the year.
        Assert.Contains("Solicitud de alta 00001-" & Year(Now), mensaje.asunto)
        Assert.Contains("Código: " & codigo, mensaje.texto)
        Assert.Equal({Path.GetFileName(hoja)}, mensaje.adjuntos)
        ' Reads every used cell of the first sheet as text and checks that the centre, the
        ' employee's name and a value from the test data appear among them.
        Using libro As New ClosedXML.Excel.XLWorkbook(hoja)
            Dim celdas = libro.Worksheet(1).CellsUsed.Select(Function(c) c.GetString).ToList
            Assert.Contains("(2) Centro Sur", celdas)
            Assert.Contains("41222222222", celdas)
            Assert.Contains("OBRERA UNO, MARTA", celdas)
        End Using
    End Sub

    <Fact>
    Sub sin_empleados_se_rechaza_y_sin_autorizacion_marca_la_solicitud_tramitada()
        en_pantalla(Sub()
                        Dim alta = abrir_alta(200)
                        nueva_solicitud(alta, "sur")
                        ' With no employee the request is refused with one message, stays in state
                        ' 1 and sends no mail.
                        Assert.Equal({"No puede solicitar el visto bueno si no incluye algún empleado para dar de alta. Proceso cancelado"}, pulsar(alta.bt_solicitar_vb))
                        Assert.Equal(1, estado())
                        Assert.Empty(correos())

                        preparar_empleado(alta, "obrera", "peón")
                        pulsar(alta.bt_añadir_empleado)
                        ' With this box checked the code is filled into tb_codigo_vb straight
                        ' away, the box is cleared, and the request row gets f_tramitar set with
                        ' e_tramitar holding the requesting employee 200.
                        alta.ck_solicitar_sin_autorizacion.Checked = True
                        pulsar(alta.bt_solicitar_vb)
                        Assert.Equal(autorizacion("codigo_vb"), alta.tb_codigo_vb.Text)
                        Assert.False(alta.ck_solicitar_sin_autorizacion.Checked)
                    End Sub)
        Assert.Equal(2, estado())
        Assert.Equal("200", bd().consulta_string("SELECT e_tramitar FROM cptcn_altasbajas_solicitud WHERE f_tramitar IS NOT NULL", "e_tramitar"))
    End Sub

    <Fact>
    Sub codigo_vb_correcto_pasa_a_3_sin_periodo_central_y_a_5_con_el()
        en_pantalla(Sub()
                        ' Employee 100 is used where the central manager's behaviour is needed;
                        ' gestor_central_ve_el_codigo_en_estado_2 shows bt_ver_codigo visible for
                        ' this employee.
                        Dim alta = solicitud_con_empleado(100)
                        hasta_estado_3(alta)
                        Assert.Equal(3, CInt(alta.tb_estado.Tag))
                        Assert.Equal("1", autorizacion("ok_vb"))
                        Assert.Equal({"visto.bueno@example.com", "gestor.central@example.com"}, correos().Select(Function(c) c.para))

                        ' Checking this box and making a second request gives request 2, whose
                        ' code must be read by its own id because autorizacion only reads request
                        ' 1; entering it takes the request straight to state 5.
                        alta.ck_tramitar_gestor_central.Checked = True
                        nueva_solicitud(alta, "norte")
                        preparar_empleado(alta, "obrero", "albañil")
                        pulsar(alta.bt_añadir_empleado)
                        pulsar(alta.bt_solicitar_vb)
                        alta.tb_codigo_vb.Text = bd().consulta_string("SELECT codigo_vb FROM cptcn_altasbajas_solicitud_autorizacion WHERE id_solicitud_altabaja = 2", "codigo_vb")
                        pulsar(alta.bt_codigo_vb)
                        Assert.Equal(5, CInt(alta.tb_estado.Tag))
                    End Sub)
        ' correos sorts by file write time, so this is the sending order: two mails from request 1
        ' reaching state 3, then three from request 2.
        Assert.Equal({"visto.bueno@example.com", "gestor.central@example.com", "visto.bueno@example.com", "direccion@example.com", "gestoria@example.com"},
                     correos().Select(Function(c) c.para))
    End Sub

    <Fact>
    Sub codigo_vb_erroneo_vuelve_a_1_con_nueva_revision()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(200)
                        ' A wrong code returns the request to "Pendiente", adds " Rev 1" to its
                        ' code and stores revision 1.
                        Assert.Equal({"Lo siento, su solicitud de nuevas altas no es correcta, se ha generado una revisión. Proceda a modificar los datos y vuelva a tramitarla."}, codigo_vb_erroneo(alta))
                        Assert.Equal("Pendiente", alta.tb_estado.Text)
                        Assert.EndsWith(" Rev 1", alta.tb_codigo.Text)
                    End Sub)
        Assert.Equal(1, estado())
        Assert.Equal("1", bd().consulta_string("SELECT revision FROM cptcn_altasbajas_solicitud_revisiones WHERE f_eliminar IS NULL", "revision"))
    End Sub

    <Fact>
    Sub tras_un_codigo_erroneo_vale_el_nuevo_codigo_enviado()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        codigo_vb_erroneo(alta)
                        ' Requesting again after the wrong code sends a new code, taken here from
                        ' the last mail's "Código: nnnn" text; bt_ver_codigo must show that new
                        ' code and it must be accepted.
                        pulsar(alta.bt_solicitar_vb)
                        Dim nuevo = Text.RegularExpressions.Regex.Match(correos().Last.texto, "Código: ([0-9]{4})").Groups(1).Value
                        alta.bt_ver_codigo.PerformClick()
                        Assert.Equal(nuevo, alta.tb_codigo_vb.Text)
                        pulsar(alta.bt_codigo_vb)
                        Assert.Equal(3, CInt(alta.tb_estado.Tag))
                    End Sub)
    End Sub

    <Fact>
    Sub gestor_central_ve_el_codigo_en_estado_2()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        pulsar(alta.bt_solicitar_vb)
                        ' In state 2 employee 100 sees bt_ver_codigo, which copies the stored code
                        ' into tb_codigo_vb.
                        Assert.True(alta.bt_ver_codigo.Visible)
                        alta.bt_ver_codigo.PerformClick()
                        Assert.Equal(autorizacion("codigo_vb"), alta.tb_codigo_vb.Text)
                    End Sub)
    End Sub

    <Fact>
    Sub solicitar_autorizacion_registra_la_respuesta_de_direccion_y_pasa_a_4()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        hasta_estado_3(alta)
                        pulsar(alta.bt_solicitar_autorizacion)
                        Assert.Equal(4, CInt(alta.tb_estado.Tag))
                        Assert.True(alta.bt_codigo_autorizacion.Enabled)
                    End Sub)
        Assert.Equal(4, estado())
        Dim codigo = autorizacion("codigo_direccion")
        Assert.Matches("^[0-9]{3,4}$", codigo)
        Assert.Equal("100", autorizacion("gestor_central"))
        Dim mensaje = correos().Last
        Assert.Equal("direccion@example.com", mensaje.para)
        Assert.Contains("Código: " & codigo, mensaje.texto)
    End Sub

    <Fact>
    Sub denegada_por_direccion_no_envia_correo()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        hasta_estado_3(alta)
                        ' Its timer clicks bt_denegar in management's dialog instead of the
                        ' default bt_autorizar; pulsar cannot be used here because its own Avisos
                        ' always keeps that default.
                        Using avisos As New Avisos With {.direccion = "bt_denegar"}
                            alta.bt_solicitar_autorizacion.PerformClick()
                        End Using
                    End Sub)
        ' After a denial the request stays in state 4 with the fixed code asserted below and no
        ' mail beyond the two sent on reaching state 3.
        Assert.Equal(4, estado())
        Assert.Equal("1001", autorizacion("codigo_direccion"))
        Assert.Equal(2, correos().Count)
    End Sub

    <Fact>
    Sub codigo_de_autorizacion_correcto_pasa_a_5_y_erroneo_pide_destino()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        hasta_estado_3(alta)
                        pulsar(alta.bt_solicitar_autorizacion)
                        ' Five digits can never match the three- or four-digit code, so this entry
                        ' is always wrong.
                        alta.tb_codigo_autorizacion.Text = "99999"
                        ' Answering No keeps the request with the central manager: back to state 3
                        ' with revision 1 and the management code cleared.
                        pulsar(alta.bt_codigo_autorizacion, DialogResult.No)
                        Assert.Equal(3, CInt(alta.tb_estado.Tag))
                        Assert.EndsWith(" Rev 1", alta.tb_codigo.Text)
                        Assert.Equal("", autorizacion("codigo_direccion"))

                        ' A second request to management produces a fresh code, which takes the
                        ' request to state 5, sets ok_direccion and mails the agency.
                        pulsar(alta.bt_solicitar_autorizacion)
                        alta.tb_codigo_autorizacion.Text = autorizacion("codigo_direccion")
                        pulsar(alta.bt_codigo_autorizacion)
                        Assert.Equal(5, CInt(alta.tb_estado.Tag))
                        Assert.Equal("1", autorizacion("ok_direccion"))
                        Assert.Equal("gestoria@example.com", correos().Last.para)

                    End Sub)
    End Sub

    <Fact>
    Sub codigo_de_autorizacion_erroneo_y_si_devuelve_a_la_delegacion_en_estado_1()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        hasta_estado_3(alta)
                        pulsar(alta.bt_solicitar_autorizacion)
                        alta.tb_codigo_autorizacion.Text = "99999"
                        ' Answering Yes returns the request to the delegation in state 1; the
                        ' authorisation row is no longer found among the rows without f_eliminar,
                        ' and revision 1 is stored.
                        pulsar(alta.bt_codigo_autorizacion, DialogResult.Yes)
                        Assert.Equal(1, CInt(alta.tb_estado.Tag))
                    End Sub)
        Assert.Equal("", autorizacion("id_autorizacion_solicitud_altabaja"))
        Assert.Equal("1", bd().consulta_string("SELECT revision FROM cptcn_altasbajas_solicitud_revisiones WHERE f_eliminar IS NULL", "revision"))
    End Sub

    ''' <summary>
    ''' From state 3 through management's authorisation and its code to state 5.
    ''' </summary>
    Shared Sub hasta_estado_5(alta As Alta)
        hasta_estado_3(alta)
        pulsar(alta.bt_solicitar_autorizacion)
        alta.tb_codigo_autorizacion.Text = autorizacion("codigo_direccion")
        pulsar(alta.bt_codigo_autorizacion)
    End Sub

    <Fact>
    Sub tramitada_por_la_gestoria_pasa_a_6_y_si_no_vuelve_a_3_con_revision()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        hasta_estado_5(alta)
                        Assert.True(alta.bt_solicitud_tramitada.Enabled)
                        ' Answering No means the agency did not process it: back to state 3 with
                        ' revision 1 and the management code cleared, so the authorisation must be
                        ' repeated.
                        pulsar(alta.bt_solicitud_tramitada, DialogResult.No)
                        Assert.Equal(3, CInt(alta.tb_estado.Tag))
                        Assert.EndsWith(" Rev 1", alta.tb_codigo.Text)
                        Assert.Equal("", autorizacion("codigo_direccion"))

                        pulsar(alta.bt_solicitar_autorizacion)
                        alta.tb_codigo_autorizacion.Text = autorizacion("codigo_direccion")
                        pulsar(alta.bt_codigo_autorizacion)
                        ' Answering Yes marks the request "Tramitada", state 6, and paints its row
                        ' in the request grid pale green.
                        pulsar(alta.bt_solicitud_tramitada, DialogResult.Yes)
                        Assert.Equal("Tramitada", alta.tb_estado.Text)
                        Assert.Equal(Color.PaleGreen, alta.dtg_solicitudes.Rows(0).DefaultCellStyle.BackColor)
                    End Sub)
        Assert.Equal(6, estado())
    End Sub

    <Fact>
    Sub anular_el_alta_de_un_empleado_avisa_y_pasa_a_7()
        en_pantalla(Sub()
                        Dim gestor = solicitud_con_empleado(100)
                        ' A second employee is added so the request holds two, which lets the
                        ' annulment below choose one of them.
                        preparar_empleado(gestor, "obrero", "albañil")
                        pulsar(gestor.bt_añadir_empleado)
                        hasta_estado_5(gestor)
                        pulsar(gestor.bt_solicitud_tramitada, DialogResult.Yes)
                        ' Sets e_crear of every request to 200 before employee 200's screen is
                        ' opened and its first request double-clicked.
                        bd().ejecutar_update("UPDATE cptcn_altasbajas_solicitud SET e_crear = 200")

                        Dim alta = abrir_alta(200)
                        doble_clic(alta.dtg_solicitudes, 0)
                        Assert.True(alta.bt_anular_alta.Enabled)
                        ' The inner loop selects rows 0 to seleccion - 1, so 0 selects no row and
                        ' 2 selects rows 0 and 1; both are refused because exactly one row must be
                        ' selected.
                        For Each seleccion In {0, 2}
                            alta.dtg_empleados.ClearSelection()
                            For i = 0 To seleccion - 1
                                alta.dtg_empleados.Rows(i).Selected = True
                            Next
                            Assert.Equal({"Solo puede anular empleados de uno en uno. Proceso cancelado"}, pulsar(alta.bt_anular_alta))
                        Next
                        alta.dtg_empleados.ClearSelection()
                        ' Row 1 alone is accepted: the request moves to state 7, the employee 301
                        ' row gets f_anular, and the central manager is mailed a subject starting
                        ' "ANULACIÓN".
                        alta.dtg_empleados.Rows(1).Selected = True
                        Assert.Equal({"Enhorabuena, su solicitud de anulación se ha generado con éxito."}, pulsar(alta.bt_anular_alta))
                        Assert.Equal(7, CInt(alta.tb_estado.Tag))
                        Assert.Contains("Anula", alta.tb_estado.Text)
                    End Sub)
        Assert.Equal(7, estado())
        Assert.Equal("301", bd().consulta_string("SELECT cod_empleado FROM cptcn_altasbajas_solicitud_datos WHERE f_anular IS NOT NULL", "cod_empleado"))
        Dim mensaje = correos().Last
        Assert.Equal("gestor.central@example.com", mensaje.para)
        Assert.StartsWith("ANULACIÓN", mensaje.asunto)
    End Sub

End Class
