''' <summary>
''' The permissions of the signed-in employee.
''' </summary>
Public Class Panel_Inicio

    ''' <summary>
    ''' The names of the permissions granted to cod_empleado and not deleted, such as "Gestor Central".
    ''' </summary>
    Public Function recuperar_permisos_cptcn(cod_empleado As Integer) As ArrayList
        Dim c As New ConsultasCaptador(0, cod_empleado, 0)
        Dim permisos As New ArrayList
        For Each fila As DataRow In c.consulta_datatable("SELECT permiso FROM cptcn_permisos_empleados WHERE f_eliminar IS NULL AND cod_empleado = @p0", cod_empleado).Rows
            permisos.Add(fila("permiso").ToString)
        Next
        Return permisos
    End Function

End Class
