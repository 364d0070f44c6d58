' Builds the form for requesting employee registrations. On load it fills the autocomplete lists
' for contribution centres, job positions and employees, the last from a background worker. It
' then checks or closes the shared "gestor central" handling flag for users who hold that
' permission, shows the user's name and delegation, binds the pending requests grid and refreshes
' it on a 30-second timer. The rest of the code handles centre lookups, the flag checkbox and
' clearing the employee fields before a new entry.
Imports System.IO
Partial Public Class Alta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Folder for registration files, with a trailing backslash; set by crear_directorio at the end
    ''' of load.
    ''' </summary>
    Dim _ruta_alta As String = ""
    Dim list_cc As New List(Of String)
    ''' <summary>
    ''' Starts at -1 and is set back to -1 whenever an employee without a code is started.
    ''' </summary>
    Dim categoria_doraemon As Integer = -1

    ''' <summary>
    ''' Stores the request context before Load runs, since Load builds every query helper from these
    ''' fields; a non-numeric id_cliente makes CInt throw here.
    ''' </summary>
    Public Sub New(asunto As String, _auth_id As String, id_cliente As String, permisos_cptcn As ArrayList)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        asunto_ = asunto
        ' Me is required because the parameter has the same name as the field.
        Me._auth_id = _auth_id
        id_cliente_ = CInt(id_cliente)
        _permisos_cptcn = permisos_cptcn

    End Sub

    ''' <summary>
    ''' Parameterless constructor for the designer; the context fields keep their defaults.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts the employee load first so it runs in the background while the remaining queries run
    ''' on the UI thread.
    ''' </summary>
    Private Sub Alta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Inicia proceso carga de empleados
        BackgroundWorker_empleados.RunWorkerAsync()

        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        ' DEFINE CENTRO/CENTROS A LOS QUE TIENE ACCESO Y PUEDE REALIZAR GESTIONES
        Dim consulta As String = "SELECT id_centro_cotizacion as id, centro_cotizacion as cod FROM centros_cotizacion WHERE cod_empresa = 100"
        todos_datos = c.consulta_lista_string(consulta)

        Dim b As New Empleado(id_asunto_, _auth_id, todos_datos)
        ' CARGAR DATOS DE LOS CENTROS DE COTIZACION
        AddHandler tb_centro_cotizacion.TextChanged, AddressOf b.tb_TextChanged
        ' Both TextChanged handlers run in the order they were added: the autocomplete filter
        ' first, then datos_centros_cotizacion.
        AddHandler tb_centro_cotizacion.Click, AddressOf b.input_Click
        AddHandler tb_centro_cotizacion.TextChanged, AddressOf datos_centros_cotizacion
        AddHandler lbx_centro_cotizacion.KeyUp, AddressOf b.lista_autocomplete_KeyUp

        ' LPAD pads the id to three digits and the branch, specialty and group go in braces, so id
        ' 7 gives "007" and, with only a branch set, text like "Puesto {Rama, , }", because IFNULL
        ' turns missing parts into empty strings that CONCAT_WS still separates.
        consulta = "SELECT LPAD(e.id_puesto, 3, '0') as id, CONCAT(e.puesto, ' {', CONCAT_WS(', ', IFNULL(e.rama,''), IFNULL(e.especialidad,''), IFNULL(e.grupo_categoria,'')), '}') as cod FROM excel_puestos_solvirel as e ORDER BY cod"
        todos_puestos = c.consulta_lista_string(consulta)
        Dim e2 As New Empleado(id_asunto_, _auth_id, todos_puestos)

        ' CARGA DE AYUDA EN SELECCION DE PUESTO
        AddHandler tb_puestos.TextChanged, AddressOf e2.tb_TextChanged
        AddHandler tb_puestos.MouseMove, AddressOf tb_puestos_MouseMove
        AddHandler tb_puestos.Click, AddressOf e2.input_Click
        AddHandler lbx_puestos.KeyUp, AddressOf e2.lista_autocomplete_KeyUp

        Dim cpt_central As String = "Gestor Central"

        Dim p As New Panel_Inicio
        ' Reloads permissions from the database, replacing the list passed to the constructor.
        _permisos_cptcn = p.recuperar_permisos_cptcn(CInt(_auth_id))
        ' Comprueba si EL CPTCN dispone de los permisos asociados "Gestor Central". Sino es así, oculta la opción.
        If _permisos_cptcn.Contains(cpt_central) Then
            Dim tramitar_gestor_central As Boolean = gestionar_por_gestor_central()

            ' An open handling row already exists, so loading the form closes it by stamping f_fin
            ' with the current time and e_fin with this user.
            If Not tramitar_gestor_central Then

                Dim id_g_c As Integer = CInt(c.consulta_string("SELECT id_tramitar FROM cptcn_altasbajas_tramitar_gestor_central WHERE f_fin IS NULL", "id_tramitar"))
                id_g_c = c.ejecutar_update("UPDATE cptcn_altasbajas_tramitar_gestor_central SET f_fin = Now(), e_fin = " & _auth_id & " WHERE id_tramitar = " & id_g_c)
            End If

        Else
            ' Users without the permission cannot see or change the handling flag.
            gb_gestor_central.Visible = False
            bt_ver_codigo.Visible = False
        End If

        tb_empleado.Text = c.consulta_string("SELECT  UPPER(CONCAT(apellidos, ', ', nombre)) AS nombre_completo FROM empleados WHERE cod_empleado = " & _auth_id, "nombre_completo")

        tb_delegacion.Text = delegacion_empleado(CInt(_auth_id), "delegacion")

        ' Cargar doc. adjuntos alta de empleado.
        Dim binding_doc_adj_alta As New BindingSource

        binding_doc_adj_alta.DataSource = actualizar_solicitud_alta(_auth_id)
        dtg_solicitudes.DataSource = binding_doc_adj_alta

        formato_dtg(1, dtg_solicitudes)

        formato_dtg(2, dtg_empleados)

        ' 30000 ms, so the requests grid refreshes every 30 seconds.
        tmr_actualizar_altas.Interval = 30000

        tmr_actualizar_altas.Enabled = True
        tmr_actualizar_altas.Start()


        ' CREA CONTROL PARA DOCUMENTOS ADJUNTOS Y SU FUNCIONALIDAD
        Dim gb_adjuntos As GroupBox = groupbox_adjuntos()

        ' Column 3, row 1, spanning five columns of the layout.
        tlp_altas.Controls.Add(gb_adjuntos, 3, 1)
        tlp_altas.SetColumnSpan(gb_adjuntos, 5)

        dtp_f_alta.Format = DateTimePickerFormat.Custom
        ' A quoted space as the custom format makes the picker show a blank until a date is
        ' chosen.
        dtp_f_alta.CustomFormat = "' '"

        _ruta_alta = crear_directorio("C:\Solvirel_SeleccionPersonal\Altas")

        dtg_solicitudes.Focus()

    End Sub

    ''' <summary>
    ''' Creates the folder if needed and returns it ending in a backslash so file names can be
    ''' appended directly, e.g. "...\Altas" becomes "...\Altas\".
    ''' </summary>
    Private Function crear_directorio(ruta As String) As String
        ' CREA CARPETA EN CASO DE QUE NO EXISTA
        If Not Directory.Exists(ruta) Then
            Directory.CreateDirectory(ruta)
        End If

        Return ruta & "\"
    End Function

    ''' <summary>
    ''' Returns the named column (campo) for one employee, such as "delegacion" or "id_delegacion".
    ''' </summary>
    Public Function delegacion_empleado(cod_empleado As Integer, campo As String) As String

        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim consulta As String = ""
        ' The jr block picks each employee's delegation in a fixed fallback order: assigned
        ' category, home delegation, management delegation, then the delegation of the latest
        ' contract's centre. Contracts that ended more than 365*3 days ago are ignored. The outer
        ' query keeps the employee only while a contract at a centre with cod_empresa 100 is
        ' current, so an employee without one gets no row.
        consulta = "SET @cod_empleado:=" & cod_empleado & ";
WITH jr AS (WITH d as (SELECT d.id_delegacion, d.delegacion FROM delegaciones as d), 
		cc as (SELECT hc.cod_empleado, ccc.id_delegacion FROM historico_contratos as hc LEFT JOIN centros_cotizacion as cc on cc.id_centro_cotizacion=hc.id_centro_cotizacion 
					LEFT JOIN cuentas_cotizacion as ccc on ccc.id_cuenta_cotizacion=cc.id_cuenta_cotizacion WHERE hc.f_alta = (SELECT MAX(hc2.f_alta) As fecha FROM historico_contratos AS hc2 
					WHERE hc2.cod_empleado = hc.cod_empleado)),
		hc as (SELECT hc.* FROM historico_contratos as hc INNER JOIN centros_cotizacion as cc on cc.id_centro_cotizacion=hc.id_centro_cotizacion and cc.cod_empresa = 100 
					WHERE ((hc.f_baja > ADDDATE(NOW(),-365*3) or hc.f_baja IS NULL)))
SELECT DISTINCT e.cod_empleado, 
IFNULL(d_jr.delegacion, IFNULL(d_dom.delegacion, IFNULL(d_g.delegacion, d_cc.delegacion))) as delegacion, 
IFNULL(d_jr.id_delegacion, IFNULL(d_dom.id_delegacion, IFNULL(d_g.id_delegacion, d_cc.id_delegacion))) as id_delegacion, 
IFNULL(pm_jr.puesto, IFNULL(pm_fr.puesto, IFNULL(CONCAT(hc.oficio_gestoria,' ', hc.categoria_gestoria), e.oficio))) as puesto	
FROM  empleados as e 
LEFT JOIN cptcn_categorias_jr AS jr on jr.cod_empleado=e.cod_empleado AND jr.f_eliminar IS NULL 
LEFT JOIN empleados_dlg_gestion AS g ON g.id_empleado=e.cod_empleado AND g.f_fin IS NULL 
LEFT JOIN cc ON cc.cod_empleado=e.cod_empleado 
LEFT JOIN d as d_jr on d_jr.id_delegacion=jr.id_delegacion 
LEFT JOIN d as d_dom on d_dom.delegacion=e.delegacion_domicilio 
LEFT JOIN d as d_g on d_g.id_delegacion=g.id_delegacion 
LEFT JOIN d as d_cc on d_cc.id_delegacion=cc.id_delegacion 
LEFT JOIN fr_hist_puestos_empleado as fr on fr.id_empleado=e.cod_empleado AND fr.f_fin IS NULL
LEFT JOIN hc on hc.cod_empleado = e.cod_empleado and hc.f_alta = (select max(h.f_alta) FROM historico_contratos as h where h.cod_empleado=e.cod_empleado)
LEFT JOIN excel_puestos_solvirel as pm_jr ON pm_jr.id_puesto=jr.id_puesto
LEFT JOIN excel_puestos_solvirel as pm_fr ON pm_fr.id_puesto=fr.id_puesto
GROUP BY e.cod_empleado 
ORDER BY e.cod_empleado) 
SELECT DISTINCT 
e.cod_empleado as codigo,
jr.id_delegacion,
UCASE(jr.delegacion) as delegacion 
FROM empleados as e 
LEFT JOIN jr on jr.cod_empleado=e.cod_empleado 
INNER JOIN historico_contratos AS hc ON hc.cod_empleado=e.cod_empleado AND (now() >= hc.f_alta AND (now() <= hc.f_baja OR hc.f_baja IS NULL)) 
INNER JOIN centros_cotizacion as cc on cc.id_centro_cotizacion=hc.id_centro_cotizacion and cc.cod_empresa=100 WHERE e.cod_empleado = @cod_empleado"

        Return c.consulta_string(consulta, campo)

    End Function


    '###################################

    ' BUSCA TODOS LOS EMPELADOS DE LOS DEPARTAMENTOS DONDE TIENE ACCESO
    Private Sub Cargar_empleados_worker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_empleados.DoWork
        Dim cc As New Empleado(id_asunto_, _auth_id, todos_datos)
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        ' The full employee list feeds the search box wired below.
        todosEmpleados = cc.getEmpleados()
        ' CARGAR DATOS DE LOS EMPLEADOS
        AddHandler tb_buscar_empleado.TextChanged, AddressOf cc.tb_TextChanged
        AddHandler tb_buscar_empleado.Click, AddressOf cc.input_Click
        AddHandler tb_buscar_empleado.GotFocus, AddressOf cc.input_Click
        AddHandler lbx_buscar_empleado.KeyUp, AddressOf cc.lista_autocomplete_KeyUp

    End Sub

    ' BUSCA DATOS DEL CENTRO DE COTIZACIÓN POR ID
    Sub datos_centros_cotizacion(sender As Object, e As EventArgs)

        ' Only wired to tb_centro_cotizacion, so the sender is always a TextBox.
        Dim tb As TextBox = DirectCast(sender, TextBox)

        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim id_centro As String

        ' Waits until the text has both parentheses, meaning an item was chosen from the list,
        ' before extracting the id.
        If tb.Text.Contains("(") And tb.Text.Contains(")") Then

            id_centro = c.id_dato(tb.Text)

            Dim dt_datos_empleados_centros As DataTable
            Dim id_centro_num As Integer

            ' The account is looked up only for a numeric id; if several rows come back, the last
            ' one fills tb_ccc.
            If Integer.TryParse(id_centro, id_centro_num) Then
                dt_datos_empleados_centros = c.consulta_datatable("SELECT cc.id_centro_cotizacion, cc.centro_cotizacion, ccc.num_cuenta_cotizacion FROM centros_cotizacion as cc 
LEFT JOIN cuentas_cotizacion as ccc on ccc.id_cuenta_cotizacion=cc.id_cuenta_cotizacion WHERE id_centro_cotizacion = " & id_centro_num)

                For Each row In dt_datos_empleados_centros.Rows
                    tb_ccc.Text = row("num_cuenta_cotizacion")
                Next
            End If

            ' The extracted id is shown even when it is not numeric.
            tb_id_centro_cotizacion.Text = id_centro

        End If

    End Sub

    ' Comprueba en base de datos si no hay una tramitación por gestor central activa.
    Function gestionar_por_gestor_central() As Boolean
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim tramitar_gestor_central As Boolean = True
        Dim f_inicio As String = c.consulta_string("SELECT f_inicio FROM cptcn_altasbajas_tramitar_gestor_central WHERE f_fin IS NULL", "f_inicio")
        If f_inicio <> "" Then
            tramitar_gestor_central = False
        End If

        Return tramitar_gestor_central
    End Function

    Private Sub ck_tramitar_gestor_central_CheckedChanged(sender As Object, e As EventArgs) Handles ck_tramitar_gestor_central.CheckedChanged
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)

        Dim ck As CheckBox = DirectCast(sender, CheckBox)
        Dim tramitar_gestor_central As Boolean = gestionar_por_gestor_central()
        Dim dt_tramitar As New DataTable

        ' Only the two state changes act: checking with no open row inserts one, and unchecking
        ' with an open row closes it. Other combinations do nothing, so checking again never
        ' creates a second open row.
        If ck.Checked And tramitar_gestor_central Then

            ' Registra el inicio de la tramitación por gestor central.
            dt_tramitar.Columns.Add("e_inicio")
            dt_tramitar.Columns.Add("f_inicio")
            ' Values follow the column order: e_inicio is this user and f_inicio is the current
            ' time.
            dt_tramitar.Rows.Add(_auth_id, Now)
            Dim id_g_c As Integer = c.insert_tabla(dt_tramitar, "cptcn_altasbajas_tramitar_gestor_central")

        ElseIf Not ck.Checked And Not tramitar_gestor_central Then
            Dim id_g_c As Integer = CInt(c.consulta_string("SELECT id_tramitar FROM cptcn_altasbajas_tramitar_gestor_central WHERE f_fin IS NULL", "id_tramitar"))
            id_g_c = c.ejecutar_update("UPDATE cptcn_altasbajas_tramitar_gestor_central SET f_fin = Now(), e_fin = " & _auth_id & " WHERE id_tramitar = " & id_g_c)
        End If

    End Sub

    ''' <summary>
    ''' Clears any selected employee and enables the identity fields so one can be typed in by hand.
    ''' </summary>
    Private Sub bt_empleado_sin_codigo_Click(sender As Object, e As EventArgs) Handles bt_empleado_sin_codigo.Click

        limpiar_datos_empleados()

        ck_nuevo_NAF.Enabled = True
        tb_nombre_empleado.Enabled = True
        tb_nif.Enabled = True
        tb_naf.Enabled = True
        dtp_f_nacimiento.Enabled = True
        categoria_doraemon = -1

        tb_nombre_empleado.Focus()

    End Sub

    ''' <summary>
    ''' Clears the identity, search, position and contract fields; the centre and account boxes keep
    ''' their values.
    ''' </summary>
    Sub limpiar_datos_empleados()
        tb_codigo_empleado.ResetText()
        tb_nombre_empleado.ResetText()
        tb_nif.ResetText()
        tb_naf.ResetText()
        dtp_f_nacimiento.ResetText()

        tb_buscar_empleado.ResetText()
        tb_puestos.ResetText()
        tb_duracion.ResetText()
        tb_condiciones.ResetText()
        tb_observaciones.ResetText()

        tb_tc.ResetText()
        tb_gc.ResetText()

        dtp_f_alta.ResetText()
        ' ResetText alone does not restore the blank display, so the same format used on load is
        ' set again.
        dtp_f_alta.Format = DateTimePickerFormat.Custom
        dtp_f_alta.CustomFormat = "' '"

        ck_nuevo_NAF.Checked = False
    End Sub

End Class
