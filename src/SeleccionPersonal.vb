''' <summary>
''' The main window. The employee code given on the command line stands in for the intranet's sign-in.
''' </summary>
Public Class SeleccionPersonal
    Inherits Form

    ''' <summary>
    ''' Holds the employee code as text: Main passes an Integer, which is converted to String when
    ''' New stores it.
    ''' </summary>
    Dim _auth_id As String
    Dim _permisos_cptcn As ArrayList

    ''' <summary>
    ''' Exits with a usage message when there is no first argument or it is not an integer.
    ''' Otherwise the permissions are read from the database once, before the window exists, and the
    ''' window keeps that list, so permission changes take effect only on the next start.
    ''' </summary>
    Public Shared Sub Main(args As String())
        Dim cod_empleado As Integer
        If args.Length = 0 OrElse Not Integer.TryParse(args(0), cod_empleado) Then
            MsgBox("Indique el código numérico del empleado: SeleccionPersonal.exe <cod_empleado>")
            Exit Sub
        End If
        Dim p As New Panel_Inicio
        ' Visual styles must be enabled before any control is created, and the form is only
        ' constructed in the Run argument below.
        Application.EnableVisualStyles()
        Application.Run(New SeleccionPersonal(0, cod_empleado, 0, p.recuperar_permisos_cptcn(cod_empleado)))
    End Sub

    ''' <summary>
    ''' Stores the employee code and permission list that abrir_altas and
    ''' abrir_empleados_para_proceso pass on to every window they open.
    ''' </summary>
    Public Sub New(id_asunto As Integer, auth_id As String, id_cliente As Integer, permisos_cptcn As ArrayList)
        _auth_id = auth_id
        _permisos_cptcn = permisos_cptcn
        Text = "Selección de personal"
    End Sub

    ''' <summary>
    ''' The button Names bt_altas and bt_empleados_para_proceso are what pulsar_en_principal looks
    ''' up with Controls.Find, so renaming them breaks that lookup.
    ''' </summary>
    Private Sub SeleccionPersonal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Dim bt_altas As Button = crear_cuadro_herramienta(5, "altas", "Altas", "bt_altas", 1)
        Dim bt_empleados_para_proceso As Button = crear_cuadro_herramienta(5, "proceso", "Empleados para proceso", "bt_empleados_para_proceso", 1)
        AddHandler bt_altas.Click, AddressOf abrir_altas
        AddHandler bt_empleados_para_proceso.Click, AddressOf abrir_empleados_para_proceso
        panel.Controls.Add(bt_altas)
        panel.Controls.Add(bt_empleados_para_proceso)
        Controls.Add(panel)
    End Sub

    Private Sub abrir_altas(sender As Object, e As EventArgs)
        ' Each click opens a new Alta window of its own, so several can be open at once.
        Dim altas As New Alta("", _auth_id, "0", _permisos_cptcn)
        altas.Show()
    End Sub

    Private Sub abrir_empleados_para_proceso(sender As Object, e As EventArgs)
        ' The ArrayList is a reference type, so this window shares the same permission list object
        ' as the main window.
        Dim proceso As New empleados_para_proceso With {._auth_id = _auth_id, ._permisos_cptcn = _permisos_cptcn}
        proceso.Show()
    End Sub

    ''' <summary>
    ''' Makes a control: tipo 4 a Label, 5 a Button, with the given Tag, text and name.
    ''' </summary>
    Public Function crear_cuadro_herramienta(tipo As Integer, tag As Object, texto As String, nombre As String, x As Integer) As Control
        ' tipo must be 4 or 5: any other value leaves control as Nothing, and setting Tag below
        ' then throws a NullReferenceException.
        Dim control As Control = Nothing
        Select Case tipo
            Case 4
                control = New Label With {.AutoSize = True}
            Case 5
                control = New Button With {.AutoSize = True}
        End Select
        control.Tag = tag
        control.Text = texto
        control.Name = nombre
        Return control
    End Function

End Class
