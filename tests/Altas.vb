Public Class Altas

    Public Sub New()
        reiniciar_bd()
    End Sub

    <Fact>
    Sub A1_abre_con_usuario_listas_botones_de_documentos_y_refresco()
        Dim c As New ConsultasCaptador(0, "200", 0)
        c.ejecutar_update("INSERT INTO cptcn_altasbajas_solicitud (id_centro_cotizacion, tipo, e_crear, f_crear) VALUES (1, 'A', 100, Now()), (2, 'A', 200, Now())")
        en_pantalla(Sub()
                        Dim gestor As Alta = abrir_alta(100)
                        Assert.Equal("GESTORA CENTRAL, ANA", gestor.tb_empleado.Text)
                        Assert.Equal("MADRID", gestor.tb_delegacion.Text)
                        Assert.Equal(2, gestor.dtg_solicitudes.Rows.Count)
                        Assert.Equal({"(1) Centro Norte", "(2) Centro Sur"}, gestor.todos_datos)
                        Assert.Equal(2, gestor.todos_puestos.Count)
                        Assert.Equal(5, gestor.todosEmpleados.Count)
                        Assert.Contains("(000301) OBRERA UNO, MARTA", gestor.todosEmpleados)
                        Dim botones = New ConsultasCaptador(0, "100", 0).ObtenerControles(Of Button)(gestor.Controls.Find("gb_documentos_adjuntos", True)(0))
                        Assert.Equal({"DNI", "Contrato"}, botones.Select(Function(b) b.Text))
                        Assert.True(gestor.tmr_actualizar_altas.Enabled)
                        Assert.Equal(30000, gestor.tmr_actualizar_altas.Interval)
                        Assert.True(gestor.gb_gestor_central.Visible)

                        Dim administrativo As Alta = abrir_alta(200)
                        Assert.Equal("SEVILLA", administrativo.tb_delegacion.Text)
                        Assert.Equal(1, administrativo.dtg_solicitudes.Rows.Count)
                        Assert.False(administrativo.gb_gestor_central.Visible)
                    End Sub)
    End Sub

End Class
