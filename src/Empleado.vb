''' <summary>
''' The autocomplete of a search box: the text box tb_X shows, in the list box lbx_X beside it, the entries of
''' its list that contain the typed text; Enter in the list writes the picked entry into tb_X.
''' </summary>
Public Class Empleado

    Dim id_asunto_ As Integer
    Dim _auth_id As String
    Dim lista As List(Of String)

    Public Sub New(id_asunto As Integer, auth_id As String, lista As List(Of String))
        id_asunto_ = id_asunto
        _auth_id = auth_id
        Me.lista = lista
    End Sub

    ''' <summary>
    ''' Loads every employee as "(000123) SURNAMES, NAME" into this autocomplete's list and returns it.
    ''' </summary>
    Public Function getEmpleados() As List(Of String)
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, 0)
        lista = c.consulta_lista_string("SELECT LPAD(cod_empleado, 6, '0') as id, UPPER(CONCAT(apellidos, ', ', nombre)) as cod FROM empleados ORDER BY cod")
        Return lista
    End Function

    ''' <summary>
    ''' Loads only the employees whose codes are given, in the same form as getEmpleados.
    ''' </summary>
    Public Function getEmpleados_bajasdefinitivas(codigos As List(Of String)) As List(Of String)
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, 0)
        lista = getEmpleados().FindAll(Function(entrada) codigos.Contains(CInt(c.id_dato(entrada)).ToString))
        Return lista
    End Function

    Private Function lista_de(tb As TextBox) As ListBox
        Return tb.Parent.Controls("lbx_" & tb.Name.Substring("tb_".Length))
    End Function

    Public Sub tb_TextChanged(sender As Object, e As EventArgs)
        Dim tb As TextBox = sender
        Dim lbx As ListBox = lista_de(tb)
        lbx.BeginUpdate()
        lbx.Items.Clear()
        For Each entrada In lista
            If entrada.IndexOf(tb.Text, StringComparison.OrdinalIgnoreCase) >= 0 Then lbx.Items.Add(entrada)
        Next
        lbx.EndUpdate()
        lbx.Visible = tb.Text <> ""
    End Sub

    Public Sub input_Click(sender As Object, e As EventArgs)
        lista_de(sender).Visible = True
    End Sub

    Public Sub lista_autocomplete_KeyUp(sender As Object, e As KeyEventArgs)
        Dim lbx As ListBox = sender
        If e.KeyCode = Keys.Enter AndAlso lbx.SelectedItem IsNot Nothing Then
            lbx.Parent.Controls("tb_" & lbx.Name.Substring("lbx_".Length)).Text = lbx.SelectedItem.ToString
            lbx.Visible = False
        End If
    End Sub

End Class
