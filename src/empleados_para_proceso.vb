Imports System
Imports System.IO
Imports System.Data
Imports MySql.Data.MySqlClient
Imports DataGridViewAutoFilter
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.ComponentModel
Imports Renci.SshNet


Public Class empleados_para_proceso
    Public _auth_id As String
    Public id_acceso As Integer
    Public _permisos As ArrayList
    Public _permisos_cptcn As ArrayList
    Public _ruta_alta As String = ""
    Public asunto_ As String
    Public id_asunto_ As Integer
    Public cliente_ As String
    Public id_cliente_ As Integer
    Dim list_cc As New List(Of String)
    Public orden As Integer = 0
    Private categoria_doraemon As Integer = -1
    Public todosEmpleados As List(Of String)
    Public todos_datos As List(Of String)
    Public todos_puestos As List(Of String)

    Private Sub empleados_para_proceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tb_buscar_empleado.Focus()
        BackgroundWorker_empleados.RunWorkerAsync()
        ' Both handlers are attached before the texts are cleared, so clearing the designer texts
        ' fires them once. That enables the add button and resets both group colours at load.
        AddHandler lb_triple_a.TextChanged, AddressOf bloquear_incorporacion_a_listado
        AddHandler lb_motivo_no_contratar.TextChanged, AddressOf bloquear_incorporacion_a_listado
        lb_triple_a.Text = ""
        lb_motivo_no_contratar.Text = ""
    End Sub
    ''' <summary>
    ''' The returned path always ends in a backslash, so "C:\x" becomes "C:\x\". Missing parent
    ''' folders are created too.
    ''' </summary>
    Private Function crear_directorio(ByVal ruta As String) As String
        If Directory.Exists(ruta) = False Then 'si no existe el directorio lo crea
            Directory.CreateDirectory(ruta)
        End If
        Return ruta + "\"
    End Function
    Private Sub Cargar_empleados_worker_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_empleados.DoWork
        Dim empleados As New Empleado(id_asunto_, _auth_id, todos_datos) ' creamos un objeto empleado
        Dim captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        todosEmpleados = empleados.getEmpleados_bajasdefinitivas(captador.bajas_definitivas())
        ' "cod_empleado | DNI | NOMBRE | PUESTO | CENTRO TRABAJO| DELEGACION | CIF_CLIENTE | NOMBRE CLIENTE | ESTADO | F_ALTA | F_BAJA
        todosEmpleados = empleados.getEmpleados()

        ' These handlers are attached only once the list is loaded, so typing before then does not
        ' search.
        AddHandler tb_buscar_empleado.TextChanged, AddressOf empleados.tb_TextChanged
        ' Any edit of the search text clears the shown employee data.
        AddHandler tb_buscar_empleado.TextChanged, AddressOf limpiar
        AddHandler tb_buscar_empleado.Click, AddressOf empleados.input_Click
        AddHandler tb_buscar_empleado.GotFocus, AddressOf empleados.input_Click
        AddHandler lbx_buscar_empleado.KeyUp, AddressOf empleados.lista_autocomplete_KeyUp
    End Sub

    Private Sub bt_seleccionar_empleado_Click(sender As Object, e As EventArgs) Handles bt_seleccionar_empleado.Click

        Dim captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim seleccionado As String
        seleccionado = captador.id_dato(tb_buscar_empleado.Text)
        Dim cod_seleccionado As Long
        ' A non-numeric selection returns here and leaves the flag labels as they were. Only a
        ' parsed Long is put into the SQL text.
        If Not Long.TryParse(seleccionado, cod_seleccionado) Then
            Return
        End If
        Dim datos_emp As DataTable
        ' The contract join keeps only a contract in force now, so the state column reflects
        ' today. LPAD gives 42 as "000042" and a post id 7 as "(007)". With several open AAA
        ' incidents the joins give several rows, and LIMIT 1 without ORDER BY keeps any one of
        ' them.
        datos_emp = captador.consulta_datatable("SELECT LPAD(e.cod_empleado, 6, '0') as cod_empleado, UPPER(CONCAT(e.apellidos, ', ', e.nombre)) AS nombre_completo, 
concat(puesto_solvirel, ' (', LPAD(id_puesto, 3, '0'), ')') as puesto_solvirel,
d.delegacion as delegacion_gestion,
UCASE(If(hc.f_baja IS NULL, if(hc.f_alta > Now(), 'Prevision de entrada', If(hc.f_alta <= Now(),'Alta', 'Sin Histórico')),if(hc.f_baja < Now(),'En Cartera', 'Alta (con Baja planificada)'))) as estado_empleado,
e.dni_sf, da.cod_triple_a, cb.cod_causa_bajadefinitiva, bd.e_levantar_bajadefinitiva FROM empleados as e 
LEFT JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (Now() >= hc.f_alta AND (Now() <= hc.f_baja OR hc.f_baja IS NULL)) 
LEFT JOIN excel_empleados_categoria_superior AS c ON c.id_empleado=e.cod_empleado
LEFT JOIN empleados_dlg_gestion AS g ON g.id_empleado=e.cod_empleado AND g.f_fin IS NULL 
LEFT JOIN delegaciones AS d ON d.id_delegacion=g.id_delegacion
LEFT JOIN cptcn_incidencias_triple_AAA AS a ON a.cod_empleado=e.cod_empleado and a.f_eliminar IS NULL
LEFT JOIN cptcn_incidencias_definicion_triple_AAA AS da ON da.id_triple_a=a.id_triple_a
LEFT JOIN cptcn_bajasdefinitivas as bd on bd.cod_empleado=e.cod_empleado
LEFT JOIN cptcn_causas_bajadefinitiva as cb on cb.id_causa_bajadefinitiva=bd.id_causa
WHERE e.cod_empleado = " & cod_seleccionado.ToString() & " LIMIT 1")
        ' With no matching employee nothing is shown and the previous labels stay.
        If datos_emp.Rows.Count = 1 Then
            For Each fila In datos_emp.Rows
                If Not IsDBNull(fila("cod_triple_a")) Then
                    lb_triple_a.Text = fila("cod_triple_a")
                End If
                If Not IsDBNull(fila("cod_causa_bajadefinitiva")) Then ' si existe la causade baja definitva
                    If Not IsDBNull(fila("e_levantar_bajadefinitiva")) Then ' si se ha declarado si es levantable o no
                        ' The TextChanged handler reads Tag at the moment Text changes, so Tag has
                        ' to be set before the Text assignment below.
                        lb_motivo_no_contratar.Tag = fila("e_levantar_bajadefinitiva") ' si se ha declarado como que se puede levantar se lo añadimos a un tag de la etiqueta
                    End If
                    ' TextChanged fires only if the text differs, so selecting the same cause
                    ' again does not rerun the blocking check.
                    lb_motivo_no_contratar.Text = fila("cod_causa_bajadefinitiva") 'en la etiqueta se usa para visibilizar el campo informativo
                    lb_motivo_no_contratar.Tag = "0"
                End If
            Next
        End If
        ' obtenemos si existe causa de bajadefinitiva (si levantable)
    End Sub

    Private Sub bt_limpiar_datos_Click(sender As Object, e As EventArgs) Handles bt_limpiar_datos.Click
        limpiar()
    End Sub

    ''' <summary>
    ''' Adds the selected employee to the list of the process orden; with a flag shown (a liftable definitive
    ''' leave lets the button be pressed) the employee goes on it as not meeting the requirements (cumple 0).
    ''' </summary>
    Private Sub bt_añadir_a_listado_Click(sender As Object, e As EventArgs) Handles bt_añadir_a_listado.Click
        Dim captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim cod_seleccionado As Long
        If Not Long.TryParse(captador.id_dato(tb_buscar_empleado.Text), cod_seleccionado) Then
            Return
        End If
        Dim listado As New DataTable
        listado.Columns.Add("orden")
        listado.Columns.Add("cod_empleado")
        listado.Columns.Add("cumple")
        listado.Columns.Add("e_crear")
        listado.Columns.Add("f_crear")
        listado.Rows.Add(orden, cod_seleccionado, If(lb_triple_a.Text = "" And lb_motivo_no_contratar.Text = "", 1, 0), _auth_id, Now)
        If captador.insert_tabla(listado, "cptcn_procesos_seleccion_listado") <> 0 Then
            MsgBox("Se ha añadido el empleado al listado")
        End If
    End Sub

    Private Sub bloquear_incorporacion_a_listado(sender As Object, e As EventArgs)
        Dim lb_marca As Label = CType(sender, Label)
        If 0 <> lb_marca.Text.Length Then
            bt_añadir_a_listado.Enabled = False
            lb_marca.Parent.BackColor = Color.Red
            ' Tag is compared late-bound. An unset Tag counts as 0, so a flag whose Tag was never
            ' set always stays blocked and red.
            If lb_marca.Tag > 0 Then ' si existe la causa de baja definitiva y éesta es levantable dejamos que se pueda añadir al no CUMPLE en el listado.
                bt_añadir_a_listado.Enabled = True
                lb_marca.Parent.BackColor = Color.Orange
            End If
        Else
            ' Empty text means no flag. The button is enabled again and the group colour is reset.
            bt_añadir_a_listado.Enabled = True
            lb_marca.Parent.BackColor = SystemColors.Control
        End If
    End Sub
    Function limpiar() As Boolean
        Dim captador As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        ' recojemos todos los campos de la tabla de incidencias y los limpiamos
        For Each fila_incidencia In captador.ObtenerControles(Of Label)(gb_incidencias)
            fila_incidencia.Text = ""
        Next
        ' recojemos todos los campos de la tabla de historial laboral y los limpiamos
        For Each fila_historial In captador.ObtenerControles(Of Label)(gb_historal_laboral)
            fila_historial.Text = ""
        Next

        ' recojemos todos los campos de la puntuaciones y lo limpiamos
        For Each fila_puntuaciones In captador.ObtenerControles(Of Label)(gb_puntuaciones)
            fila_puntuaciones.Text = ""
        Next
        'limpiar dtgs_procesos seleccion
        Dim bs As New BindingSource
        bs.DataSource = Nothing
        Me.dtg_procesos_seleccion.DataSource = bs
        Dim bs2 As New BindingSource
        bs2.DataSource = Nothing
        Me.dtg_llamadas.DataSource = bs2
    End Function
End Class
