Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Collections
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers of the tests: the database reset, the screen's thread and the program's start.
''' </summary>
Friend Module Ayudas

    ''' <summary>
    ''' Where the tests' mail server, started by .ci/pruebas, leaves each e-mail it receives (a maildir's new/).
    ''' </summary>
    Public Const correo As String = "/tmp/seleccionpersonal-correo/new"

    ''' <summary>
    ''' Loads sql/intranet.sql and tests/datos.sql into a new, empty database intranet, and empties the mailbox.
    ''' </summary>
    Sub reiniciar_bd()
        If Environment.GetEnvironmentVariable("SELECCIONPERSONAL_SERVIDOR") Is Nothing Then
            Environment.SetEnvironmentVariable("SELECCIONPERSONAL_SERVIDOR", "127.0.0.1")
        End If
        Dim carpeta As String = AppDomain.CurrentDomain.BaseDirectory
        Dim cnx As New Conexion
        cnx.manipuladorDatos("DROP DATABASE intranet; CREATE DATABASE intranet CHARACTER SET utf8mb4; USE intranet; " &
                             File.ReadAllText(Path.Combine(carpeta, "intranet.sql")) & File.ReadAllText(Path.Combine(carpeta, "datos.sql")))
        cnx.cerrarConexion()
        For Each mensaje In Directory.GetFiles(correo)
            File.Delete(mensaje)
        Next
    End Sub

    ReadOnly pendientes As New Concurrent.BlockingCollection(Of Action)
    Dim hilo As Thread

    ''' <summary>
    ''' Runs accion on the one thread that plays the program's UI thread in every test (WinForms under Mono
    ''' marshals to the first thread that made a control), then closes the forms it left open.
    ''' </summary>
    Sub en_pantalla(accion As Action)
        If hilo Is Nothing Then
            hilo = New Thread(Sub()
                                  For Each pendiente In pendientes.GetConsumingEnumerable()
                                      pendiente()
                                  Next
                              End Sub) With {.IsBackground = True}
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.Start()
        End If
        Dim fallo As Exception = Nothing
        Using hecho As New ManualResetEventSlim
            pendientes.Add(Sub()
                               Try
                                   accion()
                               Catch ex As Exception
                                   fallo = ex
                               Finally
                                   For Each ventana In Application.OpenForms.Cast(Of Form).ToList
                                       ventana.Dispose()
                                   Next
                                   hecho.Set()
                               End Try
                           End Sub)
            hecho.Wait()
        End Using
        If fallo IsNot Nothing Then Throw New Exception(fallo.ToString, fallo)
    End Sub

    ''' <summary>
    ''' Lets the screen work until condicion holds; fails after 30 seconds.
    ''' </summary>
    Sub esperar(condicion As Func(Of Boolean))
        Dim limite As Date = Now.AddSeconds(30)
        While Not condicion()
            If Now > limite Then Throw New TimeoutException("La pantalla no llegó al estado esperado")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Function abierto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).LastOrDefault
    End Function

    ''' <summary>
    ''' Opens the main window for the employee cod as Sub Main does and clicks its button boton.
    ''' </summary>
    Sub pulsar_en_principal(cod As Integer, boton As String)
        Dim principal As New SeleccionPersonal(0, cod, 0, New Panel_Inicio().recuperar_permisos_cptcn(cod))
        principal.Show()
        CType(principal.Controls.Find(boton, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The Altas screen of the employee cod, opened from the main window, with its lists loaded.
    ''' </summary>
    Function abrir_alta(cod As Integer) As Alta
        pulsar_en_principal(cod, "bt_altas")
        Dim alta As Alta = abierto(Of Alta)()
        alta.Activate()
        esperar(Function() Form.ActiveForm Is alta)
        esperar(Function() alta.todosEmpleados IsNot Nothing AndAlso Not alta.BackgroundWorker_empleados.IsBusy)
        Return alta
    End Function

    ''' <summary>
    ''' Raises a control's event as a user's action would, through its protected On... method.
    ''' </summary>
    Sub lanzar(control As Control, metodo As String, argumentos As EventArgs)
        control.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {argumentos.GetType}, Nothing).Invoke(control, {argumentos})
    End Sub

    ''' <summary>
    ''' Types texto into a search box and picks the first entry of its list with Enter.
    ''' </summary>
    Sub elegir(tb As TextBox, lbx As ListBox, texto As String)
        tb.Text = texto
        lbx.SelectedIndex = 0
        lanzar(lbx, "OnKeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Double-clicks a row of a grid of the active form (the window manager gives it back after a message box).
    ''' </summary>
    Sub doble_clic(dtg As DataGridView, fila As Integer)
        esperar(Function() Form.ActiveForm Is dtg.FindForm())
        lanzar(dtg, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, fila))
    End Sub

    Sub lanzar_tick(reloj As Windows.Forms.Timer)
        reloj.GetType.GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(reloj, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The e-mails received so far, oldest first.
    ''' </summary>
    Function correos() As List(Of Correo)
        Return Directory.GetFiles(correo).OrderBy(Function(f) File.GetLastWriteTime(f)).Select(Function(f) New Correo(File.ReadAllText(f))).ToList
    End Function

    Function campo(Of T)(objeto As Object, nombre As String) As T
        Dim tipo As Type = objeto.GetType
        While tipo.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) Is Nothing
            tipo = tipo.BaseType
        End While
        Return tipo.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(objeto)
    End Function

    Function bd() As ConsultasCaptador
        Return New ConsultasCaptador(0, "100", 0)
    End Function

    ''' <summary>
    ''' Picks the centre and creates a request from the screen, answering its two messages.
    ''' </summary>
    Sub nueva_solicitud(alta As Alta, centro As String)
        elegir(alta.tb_centro_cotizacion, alta.lbx_centro_cotizacion, centro)
        pulsar(alta.bt_nueva_solicitud)
    End Sub

    ''' <summary>
    ''' Picks an employee with a code and fills the hire data with the position puesto.
    ''' </summary>
    Sub preparar_empleado(alta As Alta, empleado As String, puesto As String)
        elegir(alta.tb_buscar_empleado, alta.lbx_buscar_empleado, empleado)
        alta.bt_seleccionar_empleado.PerformClick()
        elegir(alta.tb_puestos, alta.lbx_puestos, puesto)
        alta.dtp_f_alta.Value = New Date(2027, 1, 10)
        alta.tb_gc.Text = "10"
        alta.tb_tc.Text = "401"
    End Sub

    ''' <summary>
    ''' A request of cod in state 1 with one employee, made from the screen.
    ''' </summary>
    Function solicitud_con_empleado(cod As Integer) As Alta
        Dim alta = abrir_alta(cod)
        nueva_solicitud(alta, "sur")
        preparar_empleado(alta, "obrera", "peón")
        pulsar(alta.bt_añadir_empleado)
        Return alta
    End Function

    Function estado() As Integer
        Return CInt(bd().consulta_string("SELECT id_tipodeestado FROM cptcn_altasbajas_solicitud_estados WHERE f_eliminar IS NULL AND id_solicitud_altabaja = 1", "id_tipodeestado"))
    End Function

    Function autorizacion(columna As String) As String
        Return bd().consulta_string("SELECT " & columna & " FROM cptcn_altasbajas_solicitud_autorizacion WHERE f_eliminar IS NULL AND id_solicitud_altabaja = 1", columna)
    End Function

    ''' <summary>
    ''' Clicks the button, answers its message boxes with respuestas (else OK) and returns their texts.
    ''' </summary>
    Function pulsar(boton As Button, ParamArray respuestas() As DialogResult) As List(Of String)
        Using avisos As New Avisos(respuestas)
            boton.PerformClick()
            Return avisos.textos
        End Using
    End Function

End Module

''' <summary>
''' Answers the message boxes (with the queued answers, else OK) and file dialogs (with fichero) that open on
''' this thread while it lives, and management's dialog (with the button direccion), and keeps the texts of the
''' message boxes.
''' </summary>
Friend Class Avisos
    Implements IDisposable

    Public ReadOnly textos As New List(Of String)
    Public fichero As String
    Public direccion As String = "bt_autorizar"
    ReadOnly respuestas As New Queue(Of DialogResult)
    ReadOnly atendidos As New HashSet(Of Form)
    WithEvents reloj As New Windows.Forms.Timer With {.Interval = 50}

    Sub New(ParamArray respuestas() As DialogResult)
        For Each respuesta In respuestas
            Me.respuestas.Enqueue(respuesta)
        Next
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each dialogo In Application.OpenForms.Cast(Of Form).ToList
            If atendidos.Contains(dialogo) Then Continue For
            Select Case dialogo.GetType.Name
                Case "MessageBoxForm"
                    atendidos.Add(dialogo)
                    textos.Add(campo(Of String)(dialogo, "msgbox_text"))
                    dialogo.DialogResult = If(respuestas.Count > 0, respuestas.Dequeue(), DialogResult.OK)
                Case "Autorizacion_direccion"
                    atendidos.Add(dialogo)
                    CType(dialogo.Controls.Find(direccion, True)(0), Button).PerformClick()
                Case "DialogForm"
                    atendidos.Add(dialogo)
                    Dim selector = campo(Of FileDialog)(dialogo, "owner")
                    campo(Of ComboBox)(selector, "fileNameComboBox").Text = fichero
                    campo(Of Button)(selector, "openSaveButton").PerformClick()
            End Select
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub

End Class

''' <summary>
''' What the tests read of an e-mail that the mail server kept: recipients, subject, text and attachment names.
''' </summary>
Friend Class Correo

    Public para, copia, asunto, texto As String
    Public adjuntos As New List(Of String)

    Sub New(mensaje As String)
        para = cabecera(mensaje, "To")
        copia = cabecera(mensaje, "Cc")
        asunto = Regex.Replace(cabecera(mensaje, "Subject"), "=\?utf-8\?Q\?(.*?)\?=", Function(m) entrecomillado(m.Groups(1).Value), RegexOptions.IgnoreCase)
        Dim parte = Regex.Match(mensaje, "content-type: text/plain.*?content-transfer-encoding: (\S+).*?\r?\n\r?\n(.*?)(\r?\n\r?\n|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Select Case parte.Groups(1).Value.ToLower
            Case "base64"
                texto = Encoding.UTF8.GetString(Convert.FromBase64String(Regex.Replace(parte.Groups(2).Value, "\s", "")))
            Case "quoted-printable"
                texto = entrecomillado(Regex.Replace(parte.Groups(2).Value, "=\r?\n", ""))
            Case Else
                texto = parte.Groups(2).Value
        End Select
        For Each nombre As Match In Regex.Matches(mensaje, "filename=""(.*?)""")
            adjuntos.Add(nombre.Groups(1).Value.Replace("\\", "\"))
        Next
    End Sub

    Shared Function cabecera(mensaje As String, nombre As String) As String
        Return Regex.Match(mensaje, "^" & nombre & ": (.*?)\r?$", RegexOptions.Multiline).Groups(1).Value
    End Function

    Shared Function entrecomillado(texto As String) As String
        Dim bytes As New List(Of Byte)
        Dim i As Integer = 0
        While i < texto.Length
            If texto(i) = "=" Then
                bytes.Add(Convert.ToByte(texto.Substring(i + 1, 2), 16))
                i += 3
            Else
                bytes.Add(AscW(If(texto(i) = "_", " "c, texto(i))))
                i += 1
            End If
        End While
        Return Encoding.UTF8.GetString(bytes.ToArray)
    End Function

End Class
