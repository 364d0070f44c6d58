<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class empleados_para_proceso
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gb_procesos_seleccion = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lb_ver_observa = New System.Windows.Forms.Label()
        Me.dtg_procesos_seleccion = New System.Windows.Forms.DataGridView()
        Me.gb_llamadas = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtg_llamadas = New System.Windows.Forms.DataGridView()
        Me.gb_incidencias = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.gb_no_contratar = New System.Windows.Forms.GroupBox()
        Me.lb_motivo_no_contratar = New System.Windows.Forms.Label()
        Me.gb_triple_a = New System.Windows.Forms.GroupBox()
        Me.lb_triple_a = New System.Windows.Forms.Label()
        Me.gb_ultima_incidencia = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lb_cuenta_incidencias = New System.Windows.Forms.Label()
        Me.lb_abierta_por = New System.Windows.Forms.Label()
        Me.lb_f_incidencia = New System.Windows.Forms.Label()
        Me.lb_centro_trabajo = New System.Windows.Forms.Label()
        Me.gb_historal_laboral = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.gb_categoria = New System.Windows.Forms.GroupBox()
        Me.lb_categoria = New System.Windows.Forms.Label()
        Me.gb_ultimo_contrato = New System.Windows.Forms.GroupBox()
        Me.tlp_ultimo_contrato = New System.Windows.Forms.TableLayoutPanel()
        Me.lb_inicio_u_contrato = New System.Windows.Forms.Label()
        Me.lb_codigo_u_contrato = New System.Windows.Forms.Label()
        Me.lb_fin_u_contrato = New System.Windows.Forms.Label()
        Me.lb_centro_cotizacion_u_c = New System.Windows.Forms.Label()
        Me.gb_estado = New System.Windows.Forms.GroupBox()
        Me.lb_estado = New System.Windows.Forms.Label()
        Me.gb_buscar_empleado = New System.Windows.Forms.GroupBox()
        Me.tlp_buscar_empleado = New System.Windows.Forms.TableLayoutPanel()
        Me.bt_añadir_a_listado = New System.Windows.Forms.Button()
        Me.tb_buscar_empleado = New System.Windows.Forms.TextBox()
        Me.lbx_buscar_empleado = New System.Windows.Forms.ListBox()
        Me.bt_seleccionar_empleado = New System.Windows.Forms.Button()
        Me.bt_limpiar_datos = New System.Windows.Forms.Button()
        Me.gb_observaciones = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.listado_observaciones_ind = New System.Windows.Forms.ListBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.gb_puntuaciones = New System.Windows.Forms.GroupBox()
        Me.tlp_puntuaciones = New System.Windows.Forms.TableLayoutPanel()
        Me.gb_cuenta_puntuaciones = New System.Windows.Forms.GroupBox()
        Me.lb_cuenta = New System.Windows.Forms.Label()
        Me.gb_ultima_puntuacion = New System.Windows.Forms.GroupBox()
        Me.tlp_ultima_puntuacion = New System.Windows.Forms.TableLayoutPanel()
        Me.lb_f_ultima_puntuacion = New System.Windows.Forms.Label()
        Me.lb_ultima_puntuacion = New System.Windows.Forms.Label()
        Me.lb_ultimo_asunto = New System.Windows.Forms.Label()
        Me.lb_ultimo_puntuador = New System.Windows.Forms.Label()
        Me.gb_puntuacion_media = New System.Windows.Forms.GroupBox()
        Me.lb_puntuacion_media = New System.Windows.Forms.Label()
        Me.BackgroundWorker_empleados = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gb_procesos_seleccion.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.dtg_procesos_seleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_llamadas.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.dtg_llamadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_incidencias.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.gb_no_contratar.SuspendLayout()
        Me.gb_triple_a.SuspendLayout()
        Me.gb_ultima_incidencia.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.gb_historal_laboral.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.gb_categoria.SuspendLayout()
        Me.gb_ultimo_contrato.SuspendLayout()
        Me.tlp_ultimo_contrato.SuspendLayout()
        Me.gb_estado.SuspendLayout()
        Me.gb_buscar_empleado.SuspendLayout()
        Me.tlp_buscar_empleado.SuspendLayout()
        Me.gb_observaciones.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.gb_puntuaciones.SuspendLayout()
        Me.tlp_puntuaciones.SuspendLayout()
        Me.gb_cuenta_puntuaciones.SuspendLayout()
        Me.gb_ultima_puntuacion.SuspendLayout()
        Me.tlp_ultima_puntuacion.SuspendLayout()
        Me.gb_puntuacion_media.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 12
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.600001!))
        Me.TableLayoutPanel1.Controls.Add(Me.gb_procesos_seleccion, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gb_llamadas, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gb_incidencias, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gb_historal_laboral, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gb_buscar_empleado, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gb_observaciones, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.gb_puntuaciones, 9, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.615385!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(965, 704)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gb_procesos_seleccion
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_procesos_seleccion, 3)
        Me.gb_procesos_seleccion.Controls.Add(Me.TableLayoutPanel8)
        Me.gb_procesos_seleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_procesos_seleccion.Location = New System.Drawing.Point(3, 165)
        Me.gb_procesos_seleccion.Name = "gb_procesos_seleccion"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_procesos_seleccion, 4)
        Me.gb_procesos_seleccion.Size = New System.Drawing.Size(297, 262)
        Me.gb_procesos_seleccion.TabIndex = 31
        Me.gb_procesos_seleccion.TabStop = False
        Me.gb_procesos_seleccion.Text = "Procesos Selección"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lb_ver_observa, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.dtg_procesos_seleccion, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(291, 243)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(75, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 40)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "listado, inici, fin,categoria"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_ver_observa
        '
        Me.lb_ver_observa.AutoSize = True
        Me.lb_ver_observa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_ver_observa.Location = New System.Drawing.Point(3, 0)
        Me.lb_ver_observa.Name = "lb_ver_observa"
        Me.lb_ver_observa.Size = New System.Drawing.Size(66, 40)
        Me.lb_ver_observa.TabIndex = 1
        Me.lb_ver_observa.Text = "ver observaciones"
        Me.lb_ver_observa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtg_procesos_seleccion
        '
        Me.dtg_procesos_seleccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel8.SetColumnSpan(Me.dtg_procesos_seleccion, 4)
        Me.dtg_procesos_seleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtg_procesos_seleccion.Location = New System.Drawing.Point(3, 43)
        Me.dtg_procesos_seleccion.Name = "dtg_procesos_seleccion"
        Me.TableLayoutPanel8.SetRowSpan(Me.dtg_procesos_seleccion, 3)
        Me.dtg_procesos_seleccion.Size = New System.Drawing.Size(285, 197)
        Me.dtg_procesos_seleccion.TabIndex = 0
        '
        'gb_llamadas
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_llamadas, 9)
        Me.gb_llamadas.Controls.Add(Me.TableLayoutPanel6)
        Me.gb_llamadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_llamadas.Location = New System.Drawing.Point(306, 165)
        Me.gb_llamadas.Name = "gb_llamadas"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_llamadas, 4)
        Me.gb_llamadas.Size = New System.Drawing.Size(656, 262)
        Me.gb_llamadas.TabIndex = 30
        Me.gb_llamadas.TabStop = False
        Me.gb_llamadas.Text = "Llamadas"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.dtg_llamadas, 0, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.77778!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(650, 243)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(327, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(156, 40)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "fecha,, conversacion,llamado por"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(165, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(156, 40)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "ver telefono"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "acciones llamadas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtg_llamadas
        '
        Me.dtg_llamadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel6.SetColumnSpan(Me.dtg_llamadas, 4)
        Me.dtg_llamadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtg_llamadas.Location = New System.Drawing.Point(3, 43)
        Me.dtg_llamadas.Name = "dtg_llamadas"
        Me.TableLayoutPanel6.SetRowSpan(Me.dtg_llamadas, 3)
        Me.dtg_llamadas.Size = New System.Drawing.Size(644, 197)
        Me.dtg_llamadas.TabIndex = 1
        '
        'gb_incidencias
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_incidencias, 3)
        Me.gb_incidencias.Controls.Add(Me.TableLayoutPanel4)
        Me.gb_incidencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_incidencias.Location = New System.Drawing.Point(306, 3)
        Me.gb_incidencias.Name = "gb_incidencias"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_incidencias, 2)
        Me.gb_incidencias.Size = New System.Drawing.Size(213, 156)
        Me.gb_incidencias.TabIndex = 29
        Me.gb_incidencias.TabStop = False
        Me.gb_incidencias.Text = "Incidencias"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.gb_no_contratar, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.gb_triple_a, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.gb_ultima_incidencia, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.78261!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(207, 137)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'gb_no_contratar
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.gb_no_contratar, 2)
        Me.gb_no_contratar.Controls.Add(Me.lb_motivo_no_contratar)
        Me.gb_no_contratar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_no_contratar.Location = New System.Drawing.Point(105, 3)
        Me.gb_no_contratar.Name = "gb_no_contratar"
        Me.gb_no_contratar.Size = New System.Drawing.Size(99, 41)
        Me.gb_no_contratar.TabIndex = 30
        Me.gb_no_contratar.TabStop = False
        Me.gb_no_contratar.Text = "No contratar"
        '
        'lb_motivo_no_contratar
        '
        Me.lb_motivo_no_contratar.AutoSize = True
        Me.lb_motivo_no_contratar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_motivo_no_contratar.Location = New System.Drawing.Point(3, 16)
        Me.lb_motivo_no_contratar.Name = "lb_motivo_no_contratar"
        Me.lb_motivo_no_contratar.Size = New System.Drawing.Size(99, 13)
        Me.lb_motivo_no_contratar.TabIndex = 0
        Me.lb_motivo_no_contratar.Text = "Motivo no contratar"
        Me.lb_motivo_no_contratar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_triple_a
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.gb_triple_a, 2)
        Me.gb_triple_a.Controls.Add(Me.lb_triple_a)
        Me.gb_triple_a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_triple_a.Location = New System.Drawing.Point(3, 3)
        Me.gb_triple_a.Name = "gb_triple_a"
        Me.gb_triple_a.Size = New System.Drawing.Size(96, 41)
        Me.gb_triple_a.TabIndex = 29
        Me.gb_triple_a.TabStop = False
        Me.gb_triple_a.Text = "Triple a"
        '
        'lb_triple_a
        '
        Me.lb_triple_a.AutoSize = True
        Me.lb_triple_a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_triple_a.Location = New System.Drawing.Point(3, 16)
        Me.lb_triple_a.Name = "lb_triple_a"
        Me.lb_triple_a.Size = New System.Drawing.Size(28, 13)
        Me.lb_triple_a.TabIndex = 0
        Me.lb_triple_a.Text = "AAA"
        Me.lb_triple_a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_ultima_incidencia
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.gb_ultima_incidencia, 4)
        Me.gb_ultima_incidencia.Controls.Add(Me.TableLayoutPanel5)
        Me.gb_ultima_incidencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_ultima_incidencia.Location = New System.Drawing.Point(3, 50)
        Me.gb_ultima_incidencia.Name = "gb_ultima_incidencia"
        Me.TableLayoutPanel4.SetRowSpan(Me.gb_ultima_incidencia, 3)
        Me.gb_ultima_incidencia.Size = New System.Drawing.Size(201, 84)
        Me.gb_ultima_incidencia.TabIndex = 1
        Me.gb_ultima_incidencia.TabStop = False
        Me.gb_ultima_incidencia.Text = "Última Incidencia"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.lb_cuenta_incidencias, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lb_abierta_por, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lb_f_incidencia, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lb_centro_trabajo, 2, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(195, 65)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'lb_cuenta_incidencias
        '
        Me.lb_cuenta_incidencias.AutoSize = True
        Me.lb_cuenta_incidencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_cuenta_incidencias.Location = New System.Drawing.Point(3, 32)
        Me.lb_cuenta_incidencias.Name = "lb_cuenta_incidencias"
        Me.lb_cuenta_incidencias.Size = New System.Drawing.Size(42, 33)
        Me.lb_cuenta_incidencias.TabIndex = 6
        Me.lb_cuenta_incidencias.Text = "cuenta"
        Me.lb_cuenta_incidencias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_abierta_por
        '
        Me.lb_abierta_por.AutoSize = True
        Me.TableLayoutPanel5.SetColumnSpan(Me.lb_abierta_por, 3)
        Me.lb_abierta_por.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_abierta_por.Location = New System.Drawing.Point(51, 32)
        Me.lb_abierta_por.Name = "lb_abierta_por"
        Me.lb_abierta_por.Size = New System.Drawing.Size(141, 33)
        Me.lb_abierta_por.TabIndex = 5
        Me.lb_abierta_por.Text = "abierta por"
        Me.lb_abierta_por.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_f_incidencia
        '
        Me.lb_f_incidencia.AutoSize = True
        Me.TableLayoutPanel5.SetColumnSpan(Me.lb_f_incidencia, 2)
        Me.lb_f_incidencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_f_incidencia.Location = New System.Drawing.Point(3, 0)
        Me.lb_f_incidencia.Name = "lb_f_incidencia"
        Me.lb_f_incidencia.Size = New System.Drawing.Size(90, 32)
        Me.lb_f_incidencia.TabIndex = 4
        Me.lb_f_incidencia.Text = "fecha incidencia"
        Me.lb_f_incidencia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_centro_trabajo
        '
        Me.lb_centro_trabajo.AutoSize = True
        Me.TableLayoutPanel5.SetColumnSpan(Me.lb_centro_trabajo, 2)
        Me.lb_centro_trabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_centro_trabajo.Location = New System.Drawing.Point(99, 0)
        Me.lb_centro_trabajo.Name = "lb_centro_trabajo"
        Me.lb_centro_trabajo.Size = New System.Drawing.Size(93, 32)
        Me.lb_centro_trabajo.TabIndex = 1
        Me.lb_centro_trabajo.Text = "centro_trabajo"
        Me.lb_centro_trabajo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_historal_laboral
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_historal_laboral, 3)
        Me.gb_historal_laboral.Controls.Add(Me.TableLayoutPanel3)
        Me.gb_historal_laboral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_historal_laboral.Location = New System.Drawing.Point(525, 3)
        Me.gb_historal_laboral.Name = "gb_historal_laboral"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_historal_laboral, 2)
        Me.gb_historal_laboral.Size = New System.Drawing.Size(213, 156)
        Me.gb_historal_laboral.TabIndex = 27
        Me.gb_historal_laboral.TabStop = False
        Me.gb_historal_laboral.Text = "Historial laboral"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.gb_categoria, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.gb_ultimo_contrato, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.gb_estado, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.78261!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(207, 137)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'gb_categoria
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.gb_categoria, 2)
        Me.gb_categoria.Controls.Add(Me.lb_categoria)
        Me.gb_categoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_categoria.Location = New System.Drawing.Point(105, 3)
        Me.gb_categoria.Name = "gb_categoria"
        Me.gb_categoria.Size = New System.Drawing.Size(99, 41)
        Me.gb_categoria.TabIndex = 3
        Me.gb_categoria.TabStop = False
        Me.gb_categoria.Text = "Categoria"
        '
        'lb_categoria
        '
        Me.lb_categoria.AutoSize = True
        Me.lb_categoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_categoria.Location = New System.Drawing.Point(3, 16)
        Me.lb_categoria.Name = "lb_categoria"
        Me.lb_categoria.Size = New System.Drawing.Size(51, 13)
        Me.lb_categoria.TabIndex = 0
        Me.lb_categoria.Text = "categoria"
        Me.lb_categoria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gb_ultimo_contrato
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.gb_ultimo_contrato, 4)
        Me.gb_ultimo_contrato.Controls.Add(Me.tlp_ultimo_contrato)
        Me.gb_ultimo_contrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_ultimo_contrato.Location = New System.Drawing.Point(3, 50)
        Me.gb_ultimo_contrato.Name = "gb_ultimo_contrato"
        Me.TableLayoutPanel3.SetRowSpan(Me.gb_ultimo_contrato, 3)
        Me.gb_ultimo_contrato.Size = New System.Drawing.Size(201, 84)
        Me.gb_ultimo_contrato.TabIndex = 1
        Me.gb_ultimo_contrato.TabStop = False
        Me.gb_ultimo_contrato.Text = "Último Contrato"
        '
        'tlp_ultimo_contrato
        '
        Me.tlp_ultimo_contrato.ColumnCount = 4
        Me.tlp_ultimo_contrato.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultimo_contrato.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultimo_contrato.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultimo_contrato.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultimo_contrato.Controls.Add(Me.lb_inicio_u_contrato, 0, 1)
        Me.tlp_ultimo_contrato.Controls.Add(Me.lb_codigo_u_contrato, 0, 0)
        Me.tlp_ultimo_contrato.Controls.Add(Me.lb_fin_u_contrato, 2, 1)
        Me.tlp_ultimo_contrato.Controls.Add(Me.lb_centro_cotizacion_u_c, 1, 0)
        Me.tlp_ultimo_contrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_ultimo_contrato.Location = New System.Drawing.Point(3, 16)
        Me.tlp_ultimo_contrato.Name = "tlp_ultimo_contrato"
        Me.tlp_ultimo_contrato.RowCount = 2
        Me.tlp_ultimo_contrato.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_ultimo_contrato.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_ultimo_contrato.Size = New System.Drawing.Size(195, 65)
        Me.tlp_ultimo_contrato.TabIndex = 0
        '
        'lb_inicio_u_contrato
        '
        Me.lb_inicio_u_contrato.AutoSize = True
        Me.tlp_ultimo_contrato.SetColumnSpan(Me.lb_inicio_u_contrato, 2)
        Me.lb_inicio_u_contrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_inicio_u_contrato.Location = New System.Drawing.Point(3, 32)
        Me.lb_inicio_u_contrato.Name = "lb_inicio_u_contrato"
        Me.lb_inicio_u_contrato.Size = New System.Drawing.Size(90, 33)
        Me.lb_inicio_u_contrato.TabIndex = 4
        Me.lb_inicio_u_contrato.Text = "fecha inicio u_c"
        Me.lb_inicio_u_contrato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_codigo_u_contrato
        '
        Me.lb_codigo_u_contrato.AutoSize = True
        Me.lb_codigo_u_contrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_codigo_u_contrato.Location = New System.Drawing.Point(3, 0)
        Me.lb_codigo_u_contrato.Name = "lb_codigo_u_contrato"
        Me.lb_codigo_u_contrato.Size = New System.Drawing.Size(42, 32)
        Me.lb_codigo_u_contrato.TabIndex = 3
        Me.lb_codigo_u_contrato.Text = "codigo"
        Me.lb_codigo_u_contrato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_fin_u_contrato
        '
        Me.lb_fin_u_contrato.AutoSize = True
        Me.tlp_ultimo_contrato.SetColumnSpan(Me.lb_fin_u_contrato, 2)
        Me.lb_fin_u_contrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_fin_u_contrato.Location = New System.Drawing.Point(99, 32)
        Me.lb_fin_u_contrato.Name = "lb_fin_u_contrato"
        Me.lb_fin_u_contrato.Size = New System.Drawing.Size(93, 33)
        Me.lb_fin_u_contrato.TabIndex = 2
        Me.lb_fin_u_contrato.Text = "fecha fin u_c"
        Me.lb_fin_u_contrato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_centro_cotizacion_u_c
        '
        Me.lb_centro_cotizacion_u_c.AutoSize = True
        Me.tlp_ultimo_contrato.SetColumnSpan(Me.lb_centro_cotizacion_u_c, 3)
        Me.lb_centro_cotizacion_u_c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_centro_cotizacion_u_c.Location = New System.Drawing.Point(51, 0)
        Me.lb_centro_cotizacion_u_c.Name = "lb_centro_cotizacion_u_c"
        Me.lb_centro_cotizacion_u_c.Size = New System.Drawing.Size(141, 32)
        Me.lb_centro_cotizacion_u_c.TabIndex = 1
        Me.lb_centro_cotizacion_u_c.Text = "centro_cotizacion"
        Me.lb_centro_cotizacion_u_c.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_estado
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.gb_estado, 2)
        Me.gb_estado.Controls.Add(Me.lb_estado)
        Me.gb_estado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_estado.Location = New System.Drawing.Point(3, 3)
        Me.gb_estado.Name = "gb_estado"
        Me.gb_estado.Size = New System.Drawing.Size(96, 41)
        Me.gb_estado.TabIndex = 0
        Me.gb_estado.TabStop = False
        Me.gb_estado.Text = "Estado"
        '
        'lb_estado
        '
        Me.lb_estado.AutoSize = True
        Me.lb_estado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_estado.Location = New System.Drawing.Point(3, 16)
        Me.lb_estado.Name = "lb_estado"
        Me.lb_estado.Size = New System.Drawing.Size(39, 13)
        Me.lb_estado.TabIndex = 0
        Me.lb_estado.Text = "estado"
        Me.lb_estado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gb_buscar_empleado
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_buscar_empleado, 3)
        Me.gb_buscar_empleado.Controls.Add(Me.tlp_buscar_empleado)
        Me.gb_buscar_empleado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_buscar_empleado.Location = New System.Drawing.Point(3, 3)
        Me.gb_buscar_empleado.Name = "gb_buscar_empleado"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_buscar_empleado, 2)
        Me.gb_buscar_empleado.Size = New System.Drawing.Size(297, 156)
        Me.gb_buscar_empleado.TabIndex = 24
        Me.gb_buscar_empleado.TabStop = False
        Me.gb_buscar_empleado.Text = "Buscar Empleado"
        '
        'tlp_buscar_empleado
        '
        Me.tlp_buscar_empleado.ColumnCount = 2
        Me.tlp_buscar_empleado.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_buscar_empleado.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlp_buscar_empleado.Controls.Add(Me.bt_añadir_a_listado, 1, 2)
        Me.tlp_buscar_empleado.Controls.Add(Me.tb_buscar_empleado, 0, 0)
        Me.tlp_buscar_empleado.Controls.Add(Me.lbx_buscar_empleado, 0, 1)
        Me.tlp_buscar_empleado.Controls.Add(Me.bt_seleccionar_empleado, 1, 0)
        Me.tlp_buscar_empleado.Controls.Add(Me.bt_limpiar_datos, 1, 1)
        Me.tlp_buscar_empleado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_buscar_empleado.Location = New System.Drawing.Point(3, 16)
        Me.tlp_buscar_empleado.Name = "tlp_buscar_empleado"
        Me.tlp_buscar_empleado.RowCount = 4
        Me.tlp_buscar_empleado.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_buscar_empleado.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_buscar_empleado.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_buscar_empleado.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_buscar_empleado.Size = New System.Drawing.Size(291, 137)
        Me.tlp_buscar_empleado.TabIndex = 0
        '
        'bt_añadir_a_listado
        '
        Me.bt_añadir_a_listado.BackgroundImage = My.Resources.Resources.mas1
        Me.bt_añadir_a_listado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.bt_añadir_a_listado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bt_añadir_a_listado.Location = New System.Drawing.Point(251, 68)
        Me.bt_añadir_a_listado.Margin = New System.Windows.Forms.Padding(0)
        Me.bt_añadir_a_listado.Name = "bt_añadir_a_listado"
        Me.bt_añadir_a_listado.Size = New System.Drawing.Size(40, 34)
        Me.bt_añadir_a_listado.TabIndex = 24
        Me.bt_añadir_a_listado.UseVisualStyleBackColor = True
        '
        'tb_buscar_empleado
        '
        Me.tb_buscar_empleado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_buscar_empleado.Location = New System.Drawing.Point(3, 3)
        Me.tb_buscar_empleado.Name = "tb_buscar_empleado"
        Me.tb_buscar_empleado.Size = New System.Drawing.Size(245, 20)
        Me.tb_buscar_empleado.TabIndex = 0
        '
        'lbx_buscar_empleado
        '
        Me.lbx_buscar_empleado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbx_buscar_empleado.FormattingEnabled = True
        Me.lbx_buscar_empleado.Location = New System.Drawing.Point(3, 37)
        Me.lbx_buscar_empleado.Name = "lbx_buscar_empleado"
        Me.tlp_buscar_empleado.SetRowSpan(Me.lbx_buscar_empleado, 3)
        Me.lbx_buscar_empleado.Size = New System.Drawing.Size(245, 97)
        Me.lbx_buscar_empleado.TabIndex = 1
        Me.lbx_buscar_empleado.Visible = False
        '
        'bt_seleccionar_empleado
        '
        Me.bt_seleccionar_empleado.BackgroundImage = My.Resources.Resources.play
        Me.bt_seleccionar_empleado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.bt_seleccionar_empleado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bt_seleccionar_empleado.Location = New System.Drawing.Point(251, 0)
        Me.bt_seleccionar_empleado.Margin = New System.Windows.Forms.Padding(0)
        Me.bt_seleccionar_empleado.Name = "bt_seleccionar_empleado"
        Me.bt_seleccionar_empleado.Size = New System.Drawing.Size(40, 34)
        Me.bt_seleccionar_empleado.TabIndex = 2
        Me.bt_seleccionar_empleado.UseVisualStyleBackColor = True
        '
        'bt_limpiar_datos
        '
        Me.bt_limpiar_datos.BackgroundImage = My.Resources.Resources.limpiar
        Me.bt_limpiar_datos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.bt_limpiar_datos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bt_limpiar_datos.Location = New System.Drawing.Point(251, 34)
        Me.bt_limpiar_datos.Margin = New System.Windows.Forms.Padding(0)
        Me.bt_limpiar_datos.Name = "bt_limpiar_datos"
        Me.bt_limpiar_datos.Size = New System.Drawing.Size(40, 34)
        Me.bt_limpiar_datos.TabIndex = 3
        Me.bt_limpiar_datos.UseVisualStyleBackColor = True
        '
        'gb_observaciones
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_observaciones, 12)
        Me.gb_observaciones.Controls.Add(Me.TableLayoutPanel2)
        Me.gb_observaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_observaciones.Location = New System.Drawing.Point(3, 433)
        Me.gb_observaciones.Name = "gb_observaciones"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_observaciones, 4)
        Me.gb_observaciones.Size = New System.Drawing.Size(959, 268)
        Me.gb_observaciones.TabIndex = 25
        Me.gb_observaciones.TabStop = False
        Me.gb_observaciones.Text = "Observaciones"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 12
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox5, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 11, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox4, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.listado_observaciones_ind, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButton1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButton2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButton3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.DateTimePicker1, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(953, 249)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(82, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 49)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "vencimiento"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox5
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox5, 2)
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Location = New System.Drawing.Point(161, 199)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(152, 20)
        Me.TextBox5.TabIndex = 21
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.mas1
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(872, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 43)
        Me.Button1.TabIndex = 26
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox4, 2)
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Location = New System.Drawing.Point(161, 150)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(152, 20)
        Me.TextBox4.TabIndex = 20
        '
        'listado_observaciones_ind
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.listado_observaciones_ind, 7)
        Me.listado_observaciones_ind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listado_observaciones_ind.FormattingEnabled = True
        Me.listado_observaciones_ind.Location = New System.Drawing.Point(398, 52)
        Me.listado_observaciones_ind.Name = "listado_observaciones_ind"
        Me.TableLayoutPanel2.SetRowSpan(Me.listado_observaciones_ind, 4)
        Me.listado_observaciones_ind.Size = New System.Drawing.Size(552, 194)
        Me.listado_observaciones_ind.TabIndex = 25
        '
        'TextBox3
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox3, 2)
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(161, 101)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(152, 20)
        Me.TextBox3.TabIndex = 19
        '
        'TextBox2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox2, 11)
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(3, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(863, 43)
        Me.TextBox2.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(82, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 53)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "subcapitulo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadioButton1.Location = New System.Drawing.Point(3, 52)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(73, 43)
        Me.RadioButton1.TabIndex = 11
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "General proceso"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(82, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 49)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "capitulo turno"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadioButton2.Location = New System.Drawing.Point(3, 101)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(73, 43)
        Me.RadioButton2.TabIndex = 12
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "colectiva"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(82, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 49)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "estructura"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadioButton3.Location = New System.Drawing.Point(3, 150)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(73, 43)
        Me.RadioButton3.TabIndex = 13
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "individual"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.DateTimePicker1, 2)
        Me.DateTimePicker1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(161, 52)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(152, 20)
        Me.DateTimePicker1.TabIndex = 15
        '
        'gb_puntuaciones
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gb_puntuaciones, 3)
        Me.gb_puntuaciones.Controls.Add(Me.tlp_puntuaciones)
        Me.gb_puntuaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_puntuaciones.Location = New System.Drawing.Point(744, 3)
        Me.gb_puntuaciones.Name = "gb_puntuaciones"
        Me.TableLayoutPanel1.SetRowSpan(Me.gb_puntuaciones, 2)
        Me.gb_puntuaciones.Size = New System.Drawing.Size(218, 156)
        Me.gb_puntuaciones.TabIndex = 26
        Me.gb_puntuaciones.TabStop = False
        Me.gb_puntuaciones.Text = "Puntuaciones"
        '
        'tlp_puntuaciones
        '
        Me.tlp_puntuaciones.ColumnCount = 4
        Me.tlp_puntuaciones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_puntuaciones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_puntuaciones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_puntuaciones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_puntuaciones.Controls.Add(Me.gb_cuenta_puntuaciones, 2, 0)
        Me.tlp_puntuaciones.Controls.Add(Me.gb_ultima_puntuacion, 0, 1)
        Me.tlp_puntuaciones.Controls.Add(Me.gb_puntuacion_media, 0, 0)
        Me.tlp_puntuaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_puntuaciones.Location = New System.Drawing.Point(3, 16)
        Me.tlp_puntuaciones.Name = "tlp_puntuaciones"
        Me.tlp_puntuaciones.RowCount = 4
        Me.tlp_puntuaciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.78261!))
        Me.tlp_puntuaciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.tlp_puntuaciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.tlp_puntuaciones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.tlp_puntuaciones.Size = New System.Drawing.Size(212, 137)
        Me.tlp_puntuaciones.TabIndex = 0
        '
        'gb_cuenta_puntuaciones
        '
        Me.tlp_puntuaciones.SetColumnSpan(Me.gb_cuenta_puntuaciones, 2)
        Me.gb_cuenta_puntuaciones.Controls.Add(Me.lb_cuenta)
        Me.gb_cuenta_puntuaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_cuenta_puntuaciones.Location = New System.Drawing.Point(109, 3)
        Me.gb_cuenta_puntuaciones.Name = "gb_cuenta_puntuaciones"
        Me.gb_cuenta_puntuaciones.Size = New System.Drawing.Size(100, 41)
        Me.gb_cuenta_puntuaciones.TabIndex = 2
        Me.gb_cuenta_puntuaciones.TabStop = False
        Me.gb_cuenta_puntuaciones.Text = "Cuenta"
        '
        'lb_cuenta
        '
        Me.lb_cuenta.AutoSize = True
        Me.lb_cuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_cuenta.Location = New System.Drawing.Point(3, 16)
        Me.lb_cuenta.Name = "lb_cuenta"
        Me.lb_cuenta.Size = New System.Drawing.Size(40, 13)
        Me.lb_cuenta.TabIndex = 0
        Me.lb_cuenta.Text = "cuenta"
        Me.lb_cuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_ultima_puntuacion
        '
        Me.tlp_puntuaciones.SetColumnSpan(Me.gb_ultima_puntuacion, 4)
        Me.gb_ultima_puntuacion.Controls.Add(Me.tlp_ultima_puntuacion)
        Me.gb_ultima_puntuacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_ultima_puntuacion.Location = New System.Drawing.Point(3, 50)
        Me.gb_ultima_puntuacion.Name = "gb_ultima_puntuacion"
        Me.tlp_puntuaciones.SetRowSpan(Me.gb_ultima_puntuacion, 3)
        Me.gb_ultima_puntuacion.Size = New System.Drawing.Size(206, 84)
        Me.gb_ultima_puntuacion.TabIndex = 1
        Me.gb_ultima_puntuacion.TabStop = False
        Me.gb_ultima_puntuacion.Text = "Última Puntuación"
        '
        'tlp_ultima_puntuacion
        '
        Me.tlp_ultima_puntuacion.ColumnCount = 4
        Me.tlp_ultima_puntuacion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultima_puntuacion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultima_puntuacion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultima_puntuacion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlp_ultima_puntuacion.Controls.Add(Me.lb_f_ultima_puntuacion, 0, 1)
        Me.tlp_ultima_puntuacion.Controls.Add(Me.lb_ultima_puntuacion, 0, 0)
        Me.tlp_ultima_puntuacion.Controls.Add(Me.lb_ultimo_asunto, 2, 1)
        Me.tlp_ultima_puntuacion.Controls.Add(Me.lb_ultimo_puntuador, 1, 0)
        Me.tlp_ultima_puntuacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_ultima_puntuacion.Location = New System.Drawing.Point(3, 16)
        Me.tlp_ultima_puntuacion.Name = "tlp_ultima_puntuacion"
        Me.tlp_ultima_puntuacion.RowCount = 2
        Me.tlp_ultima_puntuacion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_ultima_puntuacion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_ultima_puntuacion.Size = New System.Drawing.Size(200, 65)
        Me.tlp_ultima_puntuacion.TabIndex = 0
        '
        'lb_f_ultima_puntuacion
        '
        Me.lb_f_ultima_puntuacion.AutoSize = True
        Me.tlp_ultima_puntuacion.SetColumnSpan(Me.lb_f_ultima_puntuacion, 2)
        Me.lb_f_ultima_puntuacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_f_ultima_puntuacion.Location = New System.Drawing.Point(3, 32)
        Me.lb_f_ultima_puntuacion.Name = "lb_f_ultima_puntuacion"
        Me.lb_f_ultima_puntuacion.Size = New System.Drawing.Size(94, 33)
        Me.lb_f_ultima_puntuacion.TabIndex = 4
        Me.lb_f_ultima_puntuacion.Text = "fecha ult punt"
        Me.lb_f_ultima_puntuacion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_ultima_puntuacion
        '
        Me.lb_ultima_puntuacion.AutoSize = True
        Me.lb_ultima_puntuacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_ultima_puntuacion.Location = New System.Drawing.Point(3, 0)
        Me.lb_ultima_puntuacion.Name = "lb_ultima_puntuacion"
        Me.lb_ultima_puntuacion.Size = New System.Drawing.Size(44, 32)
        Me.lb_ultima_puntuacion.TabIndex = 3
        Me.lb_ultima_puntuacion.Text = "ultima punt"
        Me.lb_ultima_puntuacion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_ultimo_asunto
        '
        Me.lb_ultimo_asunto.AutoSize = True
        Me.tlp_ultima_puntuacion.SetColumnSpan(Me.lb_ultimo_asunto, 2)
        Me.lb_ultimo_asunto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_ultimo_asunto.Location = New System.Drawing.Point(103, 32)
        Me.lb_ultimo_asunto.Name = "lb_ultimo_asunto"
        Me.lb_ultimo_asunto.Size = New System.Drawing.Size(94, 33)
        Me.lb_ultimo_asunto.TabIndex = 2
        Me.lb_ultimo_asunto.Text = "Asunto ult punt"
        Me.lb_ultimo_asunto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_ultimo_puntuador
        '
        Me.lb_ultimo_puntuador.AutoSize = True
        Me.tlp_ultima_puntuacion.SetColumnSpan(Me.lb_ultimo_puntuador, 3)
        Me.lb_ultimo_puntuador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_ultimo_puntuador.Location = New System.Drawing.Point(53, 0)
        Me.lb_ultimo_puntuador.Name = "lb_ultimo_puntuador"
        Me.lb_ultimo_puntuador.Size = New System.Drawing.Size(144, 32)
        Me.lb_ultimo_puntuador.TabIndex = 1
        Me.lb_ultimo_puntuador.Text = "ultimo puntuador"
        Me.lb_ultimo_puntuador.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gb_puntuacion_media
        '
        Me.tlp_puntuaciones.SetColumnSpan(Me.gb_puntuacion_media, 2)
        Me.gb_puntuacion_media.Controls.Add(Me.lb_puntuacion_media)
        Me.gb_puntuacion_media.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb_puntuacion_media.Location = New System.Drawing.Point(3, 3)
        Me.gb_puntuacion_media.Name = "gb_puntuacion_media"
        Me.gb_puntuacion_media.Size = New System.Drawing.Size(100, 41)
        Me.gb_puntuacion_media.TabIndex = 0
        Me.gb_puntuacion_media.TabStop = False
        Me.gb_puntuacion_media.Text = "Punt. Media"
        '
        'lb_puntuacion_media
        '
        Me.lb_puntuacion_media.AutoSize = True
        Me.lb_puntuacion_media.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_puntuacion_media.Location = New System.Drawing.Point(3, 16)
        Me.lb_puntuacion_media.Name = "lb_puntuacion_media"
        Me.lb_puntuacion_media.Size = New System.Drawing.Size(35, 13)
        Me.lb_puntuacion_media.TabIndex = 0
        Me.lb_puntuacion_media.Text = "media"
        Me.lb_puntuacion_media.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BackgroundWorker_empleados
        '
        '
        'empleados_para_proceso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(965, 704)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "empleados_para_proceso"
        Me.Text = "Empleados Proceso"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gb_procesos_seleccion.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.dtg_procesos_seleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_llamadas.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.dtg_llamadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_incidencias.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.gb_no_contratar.ResumeLayout(False)
        Me.gb_no_contratar.PerformLayout()
        Me.gb_triple_a.ResumeLayout(False)
        Me.gb_triple_a.PerformLayout()
        Me.gb_ultima_incidencia.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.gb_historal_laboral.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.gb_categoria.ResumeLayout(False)
        Me.gb_categoria.PerformLayout()
        Me.gb_ultimo_contrato.ResumeLayout(False)
        Me.tlp_ultimo_contrato.ResumeLayout(False)
        Me.tlp_ultimo_contrato.PerformLayout()
        Me.gb_estado.ResumeLayout(False)
        Me.gb_estado.PerformLayout()
        Me.gb_buscar_empleado.ResumeLayout(False)
        Me.tlp_buscar_empleado.ResumeLayout(False)
        Me.tlp_buscar_empleado.PerformLayout()
        Me.gb_observaciones.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.gb_puntuaciones.ResumeLayout(False)
        Me.tlp_puntuaciones.ResumeLayout(False)
        Me.gb_cuenta_puntuaciones.ResumeLayout(False)
        Me.gb_cuenta_puntuaciones.PerformLayout()
        Me.gb_ultima_puntuacion.ResumeLayout(False)
        Me.tlp_ultima_puntuacion.ResumeLayout(False)
        Me.tlp_ultima_puntuacion.PerformLayout()
        Me.gb_puntuacion_media.ResumeLayout(False)
        Me.gb_puntuacion_media.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents gb_buscar_empleado As GroupBox
    Friend WithEvents tlp_buscar_empleado As TableLayoutPanel
    Friend WithEvents tb_buscar_empleado As TextBox
    Friend WithEvents lbx_buscar_empleado As ListBox
    Friend WithEvents bt_seleccionar_empleado As Button
    Friend WithEvents bt_limpiar_datos As Button
    Friend WithEvents bt_añadir_a_listado As Button
    Friend WithEvents gb_observaciones As GroupBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents listado_observaciones_ind As ListBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents gb_procesos_seleccion As GroupBox
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents Label11 As Label
    Friend WithEvents lb_ver_observa As Label
    Friend WithEvents dtg_procesos_seleccion As DataGridView
    Friend WithEvents gb_llamadas As GroupBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents dtg_llamadas As DataGridView
    Friend WithEvents gb_incidencias As GroupBox
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents gb_no_contratar As GroupBox
    Friend WithEvents lb_motivo_no_contratar As Label
    Friend WithEvents gb_triple_a As GroupBox
    Friend WithEvents lb_triple_a As Label
    Friend WithEvents gb_ultima_incidencia As GroupBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents lb_abierta_por As Label
    Friend WithEvents lb_f_incidencia As Label
    Friend WithEvents lb_centro_trabajo As Label
    Friend WithEvents gb_historal_laboral As GroupBox
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents gb_categoria As GroupBox
    Friend WithEvents lb_categoria As Label
    Friend WithEvents gb_ultimo_contrato As GroupBox
    Friend WithEvents tlp_ultimo_contrato As TableLayoutPanel
    Friend WithEvents lb_inicio_u_contrato As Label
    Friend WithEvents lb_codigo_u_contrato As Label
    Friend WithEvents lb_fin_u_contrato As Label
    Friend WithEvents lb_centro_cotizacion_u_c As Label
    Friend WithEvents gb_estado As GroupBox
    Friend WithEvents lb_estado As Label
    Friend WithEvents gb_puntuaciones As GroupBox
    Friend WithEvents tlp_puntuaciones As TableLayoutPanel
    Friend WithEvents gb_cuenta_puntuaciones As GroupBox
    Friend WithEvents lb_cuenta As Label
    Friend WithEvents gb_ultima_puntuacion As GroupBox
    Friend WithEvents tlp_ultima_puntuacion As TableLayoutPanel
    Friend WithEvents lb_f_ultima_puntuacion As Label
    Friend WithEvents lb_ultima_puntuacion As Label
    Friend WithEvents lb_ultimo_asunto As Label
    Friend WithEvents lb_ultimo_puntuador As Label
    Friend WithEvents gb_puntuacion_media As GroupBox
    Friend WithEvents lb_puntuacion_media As Label
    Friend WithEvents BackgroundWorker_empleados As System.ComponentModel.BackgroundWorker
    Friend WithEvents lb_cuenta_incidencias As Label
End Class
