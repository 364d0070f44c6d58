''' <summary>
''' Checks the rules of the Alta screen against the database reset before each test. Request states
''' are set both in the tables and on tb_estado.Tag. activos turns the enabled buttons into a
''' string, so each state can be compared for user 200 and user 100. Other tests cover the checks
''' made when adding an employee, how id_dato reads ids in parentheses, and how authorization codes
''' are stored. They also check that a failed email leaves the request, its authorization and its
''' employees as they were.
''' </summary>
Public Class Reglas

    Public Sub New()
        reiniciar_bd()
    End Sub

    ''' <summary>
    ''' Returns the names of the enabled controls, joined with spaces in the order of this array, or
    ''' an empty string when none is enabled; the expected strings below depend on that order.
    ''' </summary>
    Shared Function activos(alta As Alta) As String
        Dim controles As Control() = {alta.bt_solicitar_vb, alta.tb_codigo_vb, alta.bt_codigo_vb, alta.bt_solicitar_autorizacion, alta.tb_codigo_autorizacion,
            alta.bt_codigo_autorizacion, alta.bt_solicitud_tramitada, alta.bt_añadir_empleado, alta.bt_eliminar_empleado, alta.bt_actualizar_empleado,
            alta.bt_anular_alta, alta.bt_ver_codigo}
        Return String.Join(" ", controles.Where(Function(c) c.Enabled).Select(Function(c) c.Name))
    End Function

    <Fact>
    Sub el_estado_decide_los_botones_y_modificar_altas_bajas_sigue_la_misma_regla()
        Dim empleados = "bt_añadir_empleado bt_eliminar_empleado bt_actualizar_empleado"
        ' Both arrays are indexed by state, 0 to 9. User 200 may only act in states 1 and 2 and
        ' annul from 6 on. For user 100, index 2 adds bt_ver_codigo and states 3 to 5 open its own
        ' authorization steps.
        Dim administrativo = {"", "bt_solicitar_vb " & empleados, "tb_codigo_vb bt_codigo_vb", "", "", "", "bt_anular_alta", "bt_anular_alta", "bt_anular_alta", "bt_anular_alta"}
        Dim gestor = {"", "bt_solicitar_vb " & empleados, "tb_codigo_vb bt_codigo_vb bt_ver_codigo", "bt_solicitar_autorizacion " & empleados,
            "tb_codigo_autorizacion bt_codigo_autorizacion", "bt_solicitud_tramitada", "bt_anular_alta", "bt_anular_alta", "bt_anular_alta", "bt_anular_alta"}
        ' Both columns take @p0, so each state row pairs the loop number with itself, for example
        ' 3 and 3.
        For tipo = 1 To 9
            bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (tipo, e_crear, f_crear) VALUES ('A', 100, Now())")
            bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud_estados (id_solicitud_altabaja, id_tipodeestado) VALUES (@p0, @p0)", tipo)
        Next
        en_pantalla(Sub()
                        For Each usuario In {200, 100}
                            Dim alta = abrir_alta(usuario)
                            Dim esperados = If(usuario = 100, gestor, administrativo)
                            For tipo = 0 To 9
                                ' Only Tag carries the state number, and Text is just a label;
                                ' state 0 is checked for buttons but not against
                                ' modificar_altas_bajas.
                                alta.tb_estado.Tag = tipo
                                alta.tb_estado.Text = "estado " & tipo
                                Assert.Equal(esperados(tipo), activos(alta))
                                ' modificar_altas_bajas must agree with the add button: true for
                                ' user 100 in states 1 and 3, and for user 200 only in state 1.
                                If tipo > 0 Then Assert.Equal(alta.bt_añadir_empleado.Enabled, bd().modificar_altas_bajas(tipo, alta._permisos_cptcn))
                            Next
                        Next
                    End Sub)
    End Sub

    ''' <summary>
    ''' The messages from one click are joined with " / ", so a confirmation question and its
    ''' outcome read as one string; respuestas answer the dialogs in order.
    ''' </summary>
    Shared Function intentar(alta As Alta, ParamArray respuestas() As DialogResult) As String
        Return String.Join(" / ", pulsar(alta.bt_añadir_empleado, respuestas))
    End Function

    <Fact>
    Sub anadir_empleado_rechaza_estado_datos_personales_repetidos_datos_de_alta_y_otra_categoria()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(200)

                        ' obrera is expected to be on the request already, so adding her again is
                        ' refused as a duplicate.
                        preparar_empleado(alta, "obrera", "peón")
                        Assert.Equal("El empleado introducido ya se encuentra en el listado. Proceso cancelado", intentar(alta))
                        preparar_empleado(alta, "obrero", "peón")
                        Assert.StartsWith("La categoria indicada no coincide con la última categoria registrada en Doraemon.", intentar(alta))
                        preparar_empleado(alta, "obrero", "albañil")
                        alta.tb_gc.Text = ""
                        Assert.Equal("Los datos del empleado relativos al alta no son correctos. Por favor revisalos. Proceso cancelado", intentar(alta))
                        ' A valid gc together with the position albañil is still rejected as wrong
                        ' alta data.
                        alta.tb_gc.Text = "10"
                        alta.tb_puestos.Text = "albañil"
                        Assert.Equal("Los datos del empleado relativos al alta no son correctos. Por favor revisalos. Proceso cancelado", intentar(alta))

                        ' Fills the fields of an employee without code and leaves the name and NAF
                        ' to each caller.
                        Dim sin_codigo = Sub(nif As String)
                                             alta.bt_empleado_sin_codigo.PerformClick()
                                             elegir(alta.tb_puestos, alta.lbx_puestos, "peón")
                                             alta.tb_gc.Text = "10"
                                             alta.tb_tc.Text = "401"
                                             alta.tb_nif.Text = nif
                                         End Sub
                        sin_codigo("99999999R")
                        Assert.Equal("Los datos del empleado no son correctos. Por favor revisalos. Proceso cancelado", intentar(alta))
                        alta.tb_nombre_empleado.Text = "NUEVA, PERSONA"
                        alta.ck_nuevo_NAF.Checked = True
                        ' Answering No to the category question cancels the add, so the grid keeps
                        ' its single row.
                        Assert.Equal("Está seguro de la categoria con que va a dar de alta al empleado", intentar(alta, DialogResult.No))
                        Assert.Equal(1, alta.dtg_empleados.Rows.Count)
                        Assert.Equal("Está seguro de la categoria con que va a dar de alta al empleado / Se ha añadido un empleado a la solicitud de alta", intentar(alta, DialogResult.Yes))
                        Assert.Equal("NUEVA, PERSONA", alta.dtg_empleados.Rows.Cast(Of DataGridViewRow).Last.Cells("nombre").Value)
                        ' A second one who waits for a new NAF, and one with a NAF: the empty NAF is no match.
                        sin_codigo("88888888Y")
                        alta.tb_nombre_empleado.Text = "OTRA, PERSONA"
                        alta.ck_nuevo_NAF.Checked = True
                        Assert.EndsWith("Se ha añadido un empleado a la solicitud de alta", intentar(alta, DialogResult.Yes))
                        sin_codigo("77777777B")
                        alta.tb_nombre_empleado.Text = "TERCERA, PERSONA"
                        alta.tb_naf.Text = "281234567890"
                        Assert.EndsWith("Se ha añadido un empleado a la solicitud de alta", intentar(alta, DialogResult.Yes))

                        ' Setting state 2 on every request makes the open one unmodifiable.
                        bd().ejecutar_update("UPDATE cptcn_altasbajas_solicitud_estados SET id_tipodeestado = 2")
                        preparar_empleado(alta, "obrero", "albañil")
                        Assert.Equal("El estado de la solicitud no permite su modificación. Proceso cancelado", intentar(alta))
                    End Sub)
        ' The four rows are the first employee plus the three added without code.
        Assert.Equal("4", bd().consulta_string("SELECT COUNT(*) as n FROM cptcn_altasbajas_solicitud_datos", "n"))
    End Sub

    <Fact>
    Sub id_dato_y_las_listas_usan_el_formato_id_entre_parentesis()
        Dim c = bd()
        ' The id is the text inside the parentheses, at the start or the end, with leading zeros
        ' kept; without parentheses it is empty.
        Assert.Equal({"000123", "007", ""}, {c.id_dato("(000123) APELLIDOS, NOMBRE"), c.id_dato("Peón (007)"), c.id_dato("sin código")})
        Assert.Equal({"(1) Centro Norte", "(2) Centro Sur"}, c.consulta_lista_string("SELECT id_centro_cotizacion as id, centro_cotizacion as cod FROM centros_cotizacion WHERE cod_empresa = 100"))
    End Sub

    <Fact>
    Sub solicitar_codigo_autorizacion_guarda_codigos_sorteados_y_reservados_solo_con_visto_bueno()
        en_pantalla(Sub()
                        Dim alta As New Alta() With {._auth_id = "100"}
                        Using avisos As New Avisos
                            ' Before any request exists, the call returns "0" and raises exactly
                            ' one warning.
                            Assert.Equal("0", alta.solicitar_codigo_autorizacion(0, -1, 0))
                            Assert.Single(avisos.textos)
                        End Using
                        bd().ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (tipo, e_crear, f_crear) VALUES ('A', 100, Now())")
                        ' With -1, a four-digit code is drawn and kept in codigo_vb.
                        Dim sorteado = alta.solicitar_codigo_autorizacion(0, -1, 1)
                        Assert.Matches("^[0-9]{4}$", sorteado)
                        Assert.Equal(sorteado, autorizacion("codigo_vb"))
                        ' A given code is returned but not written to codigo_direccion while ok_vb
                        ' is unset; once ok_vb is '1', 1001 is stored with gestor_central 100.
                        Assert.Equal("2002", alta.solicitar_codigo_autorizacion(1, 2002, 1))
                        Assert.Equal("", autorizacion("codigo_direccion"))
                        bd().ejecutar_update("UPDATE cptcn_altasbajas_solicitud_autorizacion SET ok_vb = '1'")
                        Assert.Equal("1001", alta.solicitar_codigo_autorizacion(1, 1001, 1))
                        Assert.Equal("1001 100", autorizacion("CONCAT(codigo_direccion, ' ', gestor_central)"))
                    End Sub)
    End Sub

    Const error_correo As String = "No se ha podido enviar la comunicación por email, puede haber un problema de servidor de correo, pongase en contacto con el departamento de desarrollo. Proceso cancelado"

    <Fact>
    Sub si_el_correo_falla_la_solicitud_y_la_anulacion_vuelven_atras()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(200)
                        ' The annulled row is then this second one (id 2), not the row 1 that a rows-affected count names.
                        preparar_empleado(alta, "obrero", "albañil")
                        pulsar(alta.bt_añadir_empleado)
                        ' Marking every recipient as deleted makes sending fail, so each click
                        ' below must undo its own changes.
                        bd().ejecutar_update("UPDATE cptcn_altasbajas_email_destinatarios SET f_eliminar = Now()")
                        Assert.Equal({error_correo}, pulsar(alta.bt_solicitar_vb))
                        Assert.Equal(1, estado())
                        Assert.Equal("0", autorizacion("ok_vb"))

                        bd().ejecutar_update("UPDATE cptcn_altasbajas_email_destinatarios SET f_eliminar = NULL")
                        pulsar(alta.bt_solicitar_vb)
                        bd().ejecutar_update("UPDATE cptcn_altasbajas_email_destinatarios SET f_eliminar = Now()")
                        alta.tb_codigo_vb.Text = autorizacion("codigo_vb")
                        Assert.Equal({error_correo}, pulsar(alta.bt_codigo_vb))
                        Assert.Equal(2, estado())
                        ' IFNULL turns a null f_ok_vb into an empty string, so "0 " means the code
                        ' was not accepted and no date was kept.
                        Assert.Equal("0 ", autorizacion("CONCAT(ok_vb, ' ', IFNULL(f_ok_vb, ''))"))

                        bd().ejecutar_update("UPDATE cptcn_altasbajas_solicitud_estados SET id_tipodeestado = 6")
                        ' State 6 is set both in the table and on the screen so that the annul
                        ' button is enabled.
                        alta.tb_estado.Tag = 6
                        alta.tb_estado.Text = "Tramitada"
                        alta.dtg_empleados.Rows(0).Selected = True
                        Assert.Equal({error_correo}, pulsar(alta.bt_anular_alta))
                        Assert.Equal(6, estado())
                    End Sub)
        ' No employee row is left annulled, deleted or annotated after the failed actions.
        Assert.Equal("0", bd().consulta_string("SELECT COUNT(*) as n FROM cptcn_altasbajas_solicitud_datos WHERE f_anular IS NOT NULL OR f_eliminar IS NOT NULL OR observaciones <> ''", "n"))
    End Sub

    <Fact>
    Sub si_el_correo_falla_el_codigo_de_autorizacion_no_queda_aceptado()
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(100)
                        Aprobacion.hasta_estado_3(alta)
                        pulsar(alta.bt_solicitar_autorizacion)
                        bd().ejecutar_update("UPDATE cptcn_altasbajas_email_destinatarios SET f_eliminar = Now()")
                        alta.tb_codigo_autorizacion.Text = autorizacion("codigo_direccion")
                        Assert.Equal({error_correo}, pulsar(alta.bt_codigo_autorizacion))
                    End Sub)
        ' The request stays in state 4, with ok_vb at 1, ok_direccion at 0 and no
        ' f_ok_autorizacion.
        Assert.Equal(4, estado())
        Assert.Equal("1 0 ", autorizacion("CONCAT(ok_vb, ' ', ok_direccion, ' ', IFNULL(f_ok_autorizacion, ''))"))
    End Sub

End Class
