''' <summary>
''' Starts the application through SeleccionPersonal.Main and checks which windows it opens. With a
''' numeric code, a timer started before Main ticks once the main window is running. The tick opens
''' the two screens from its buttons, records the names of all open forms and closes the main
''' window. With a non-numeric code, a single warning appears and no form is opened.
''' </summary>
Public Class Inicio

    Public Sub New()
        reiniciar_bd()
    End Sub

    <Fact>
    Sub con_codigo_abre_la_ventana_principal_y_desde_ella_las_dos_pantallas()
        Dim abiertas As New List(Of String)
        en_pantalla(Sub()
                        Dim reloj As New Windows.Forms.Timer With {.Interval = 100}
                        AddHandler reloj.Tick, Sub()
                                                   ' The timer is stopped at once so the tick runs a
                                                   ' single time.
                                                   reloj.Stop()
                                                   Dim principal = abierto(Of SeleccionPersonal)()
                                                   For Each boton In {"bt_altas", "bt_empleados_para_proceso"}
                                                       CType(principal.Controls.Find(boton, True)(0), Button).PerformClick()
                                                   Next
                                                   abiertas.AddRange(Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name))
                                                   principal.Close()
                                               End Sub
                        reloj.Start()
                        SeleccionPersonal.Main({"100"})
                    End Sub)
        ' The order follows Application.OpenForms: the main window first, then the screens in the
        ' order their buttons were clicked.
        Assert.Equal({"SeleccionPersonal", "Alta", "empleados_para_proceso"}, abiertas)
    End Sub

    <Fact>
    Sub sin_codigo_numerico_avisa_y_termina()
        en_pantalla(Sub()
                        Using avisos As New Avisos
                            SeleccionPersonal.Main({"ana"})
                            Assert.Single(avisos.textos)
                            Assert.Empty(Application.OpenForms)
                        End Using
                    End Sub)
    End Sub

End Class
