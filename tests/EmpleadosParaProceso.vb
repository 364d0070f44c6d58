Public Class EmpleadosParaProceso

    Public Sub New()
        reiniciar_bd()
    End Sub

    Function abrir_proceso() As empleados_para_proceso
        pulsar_en_principal(100, "bt_empleados_para_proceso")
        Dim proceso As empleados_para_proceso = abierto(Of empleados_para_proceso)()
        esperar(Function() proceso.todosEmpleados IsNot Nothing AndAlso Not proceso.BackgroundWorker_empleados.IsBusy)
        Return proceso
    End Function

    <Fact>
    Sub P1_abre_con_la_lista_de_empleados_y_las_marcas_vacias()
        en_pantalla(Sub()
                        Dim proceso = abrir_proceso()
                        Assert.Equal(5, proceso.todosEmpleados.Count)
                        Assert.Equal("", proceso.lb_triple_a.Text)
                        Assert.Equal("", proceso.lb_motivo_no_contratar.Text)
                        Assert.True(proceso.bt_añadir_a_listado.Enabled)
                    End Sub)
    End Sub

End Class
