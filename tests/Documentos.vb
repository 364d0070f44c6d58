Imports System.Reflection

Public Class Documentos

    ''' <summary>
    ''' xUnit builds a new instance for every test, so the database is reset before each one.
    ''' </summary>
    Public Sub New()
        reiniciar_bd()
    End Sub

    ''' <summary>
    ''' Left-clicks the document button of that file type and picks the item of the menu that it opens.
    ''' </summary>
    Shared Sub elegir_en_menu(alta As Alta, tipo_fichero As String, opcion As String)
        ' The button is matched by its text among the buttons of gb_documentos_adjuntos, and First
        ' throws when no button carries that file type.
        Dim boton = New ConsultasCaptador(0, "100", 0).ObtenerControles(Of Button)(alta.Controls.Find("gb_documentos_adjuntos", True)(0)).First(Function(b) b.Text = tipo_fichero)
        lanzar(boton, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' The menu that the click opened is found in the private static toolstrips list of
        ' ToolStripManager, read by reflection. Entries may be WeakReference and are unwrapped,
        ' and the last visible ContextMenuStrip is taken as the one just opened.
        Dim menus = CType(GetType(ToolStripManager).GetField("toolstrips", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), IEnumerable)
        Dim menu = menus.Cast(Of Object).Select(Function(m) If(TypeOf m Is WeakReference, CType(m, WeakReference).Target, m)).OfType(Of ContextMenuStrip).Last(Function(m) m.Visible)
        menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = opcion).PerformClick()
        ' Closing the menu keeps it from staying visible and being picked by the next lookup.
        menu.Close()
    End Sub

    <Fact>
    Sub subir_adjuntar_ver_y_quitar_el_documento_del_empleado_mostrado()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "seleccionpersonal-documentos")
        Directory.CreateDirectory(carpeta)
        Dim original = Path.Combine(carpeta, "dni-marta.pdf")
        ' A few arbitrary bytes are enough, since the test only compares them with the copy.
        File.WriteAllBytes(original, {37, 80, 68, 70, 1, 2, 3})
        Dim copia = Path.Combine(Path.GetTempPath(), "dni-marta.pdf")
        ' The copy is deleted first so the later byte comparison cannot pass on a leftover file.
        File.Delete(copia)
        en_pantalla(Sub()
                        Dim alta = solicitud_con_empleado(200)
                        doble_clic(alta.dtg_empleados, 0)
                        Dim dni = alta.Controls.Find("1", True)(0)
                        Assert.Equal(SystemColors.Control, dni.BackColor)
                        ' The file path reaches the upload through this Avisos scope, which ends
                        ' right after the upload.
                        Using New Avisos With {.fichero = original}
                            elegir_en_menu(alta, "DNI", "Subir Documento")
                        End Using
                        ' The colors trace the document state: Control before upload, Khaki once
                        ' uploaded, PaleGreen once attached, and back to Khaki when the attachment
                        ' is removed.
                        Assert.Equal(Color.Khaki, dni.BackColor)
                        elegir_en_menu(alta, "DNI", "Adjuntar Documento")
                        Assert.Equal(Color.PaleGreen, dni.BackColor)
                        Assert.Equal(SystemColors.Control, alta.Controls.Find("2", True)(0).BackColor)
                        elegir_en_menu(alta, "DNI", "Ver Documento")
                        Assert.Equal(File.ReadAllBytes(original), File.ReadAllBytes(copia))
                        elegir_en_menu(alta, "DNI", "Quitar adjunto")
                        Assert.Equal(Color.Khaki, dni.BackColor)
                        doble_clic(alta.dtg_solicitudes, 0)
                        Assert.Equal("subido", alta.dtg_empleados.Rows(0).Cells("DNI").Value)
                    End Sub)
        ' The expected string means one upload row with that name and file type 1, joined to one
        ' attachment row whose f_eliminar is set.
        Assert.Equal("dni-marta.pdf 1 1", New ConsultasCaptador(0, "100", 0).consulta_string("SELECT CONCAT(u.nombre_fichero, ' ', u.id_tipo_fichero, ' ', COUNT(a.id_documento_adjunto)) as v FROM docuemtos_altasbajas_uploads u JOIN cptcn_altasbajas_solicitud_documentos_adjuntos a ON a.id_upload_documento_altabaja = u.id_upload_documento_altabaja AND a.f_eliminar IS NOT NULL", "v"))
    End Sub

End Class
