Public Class EmpleadosParaProceso

    Public Sub New()
        reiniciar_bd()
    End Sub

    Function abrir_proceso() As empleados_para_proceso
        pulsar_en_principal(100, "bt_empleados_para_proceso")
        Dim proceso As empleados_para_proceso = abierto(Of empleados_para_proceso)()
        ' Waiting for both the list and an idle worker keeps the assertions from racing the load.
        esperar(Function() proceso.todosEmpleados IsNot Nothing AndAlso Not proceso.BackgroundWorker_empleados.IsBusy)
        Return proceso
    End Function

    <Fact>
    Sub abre_con_la_lista_de_empleados_y_las_marcas_vacias()
        en_pantalla(Sub()
                        Dim proceso = abrir_proceso()
                        Assert.Equal(6, proceso.todosEmpleados.Count)
                        Assert.Equal("", proceso.lb_triple_a.Text)
                        Assert.Equal("", proceso.lb_motivo_no_contratar.Text)
                        Assert.True(proceso.bt_añadir_a_listado.Enabled)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The employee is picked through the search text box and its list, and only then is the select
    ''' button clicked.
    ''' </summary>
    Shared Sub seleccionar(proceso As empleados_para_proceso, empleado As String)
        elegir(proceso.tb_buscar_empleado, proceso.lbx_buscar_empleado, empleado)
        proceso.bt_seleccionar_empleado.PerformClick()
    End Sub

    <Fact>
    Sub seleccionar_muestra_las_marcas_que_bloquean_o_no_la_incorporacion()
        en_pantalla(Sub()
                        Dim proceso = abrir_proceso()
                        seleccionar(proceso, "obrera uno")
                        Assert.Equal("AAA - Absentismo", proceso.lb_triple_a.Text)
                        Assert.Equal(Color.Red, proceso.gb_triple_a.BackColor)
                        Assert.False(proceso.bt_añadir_a_listado.Enabled)

                        seleccionar(proceso, "baja firme")
                        Assert.Equal("Baja voluntaria", proceso.lb_motivo_no_contratar.Text)
                        Assert.Equal(Color.Red, proceso.gb_no_contratar.BackColor)
                        Assert.False(proceso.bt_añadir_a_listado.Enabled)

                        ' This employee has the same no-contratar text as baja firme, but the mark
                        ' is orange and adding stays enabled, so the color of the mark, not its
                        ' text, decides.
                        seleccionar(proceso, "obrero dos")
                        Assert.Equal("", proceso.lb_triple_a.Text)
                        Assert.Equal("Baja voluntaria", proceso.lb_motivo_no_contratar.Text)
                        Assert.Equal(Color.Orange, proceso.gb_no_contratar.BackColor)
                        Assert.True(proceso.bt_añadir_a_listado.Enabled)

                        seleccionar(proceso, "sin marcas")
                        Assert.Equal("", proceso.lb_triple_a.Text & proceso.lb_motivo_no_contratar.Text)
                        Assert.True(proceso.bt_añadir_a_listado.Enabled)

                        ' Text with no id in parentheses selects no one, so the marks stay empty
                        ' even though the name matches obrera uno.
                        proceso.tb_buscar_empleado.Text = "(sin código) OBRERA UNO"
                        proceso.bt_seleccionar_empleado.PerformClick()
                        Assert.Equal("", proceso.lb_triple_a.Text)
                    End Sub)
    End Sub

    <Fact>
    Sub limpiar_y_escribir_de_nuevo_borran_lo_mostrado()
        en_pantalla(Sub()
                        Dim proceso = abrir_proceso()
                        seleccionar(proceso, "obrera uno")
                        proceso.bt_limpiar_datos.PerformClick()
                        Assert.Equal("", proceso.lb_triple_a.Text)
                        Assert.Equal(SystemColors.Control, proceso.gb_triple_a.BackColor)
                        Assert.True(proceso.bt_añadir_a_listado.Enabled)

                        seleccionar(proceso, "obrero dos")
                        ' Editing the search text alone, without clearing, already hides the
                        ' previous marks.
                        proceso.tb_buscar_empleado.Text = "obr"
                        Assert.Equal("", proceso.lb_motivo_no_contratar.Text)
                        Assert.Equal(SystemColors.Control, proceso.gb_no_contratar.BackColor)
                    End Sub)
    End Sub

    <Fact>
    Sub anadir_al_listado_del_proceso_con_cumple_segun_las_marcas()
        en_pantalla(Sub()
                        Dim proceso = abrir_proceso()
                        ' orden is set straight on the form and is written as the first column of
                        ' each listed row.
                        proceso.orden = 7
                        For Each empleado In {"obrero dos", "sin marcas"}
                            seleccionar(proceso, empleado)
                            Assert.Equal({"Se ha añadido el empleado al listado"}, pulsar(proceso.bt_añadir_a_listado))
                        Next
                        ' A name that matches nobody adds no row, and the final check expects
                        ' exactly two rows.
                        proceso.tb_buscar_empleado.Text = "nadie"
                        proceso.bt_añadir_a_listado.PerformClick()
                    End Sub)
        ' The rows come in id_listado order: obrero dos as 302 with cumple 0 because of its orange
        ' mark, then sin marcas as 303 with cumple 1, both created by 100.
        Assert.Equal("7 302 0 100,7 303 1 100", New ConsultasCaptador(0, "100", 0).consulta_string("SELECT GROUP_CONCAT(CONCAT_WS(' ', orden, cod_empleado, cumple, e_crear) ORDER BY id_listado) as v FROM cptcn_procesos_seleccion_listado", "v"))
    End Sub

End Class
