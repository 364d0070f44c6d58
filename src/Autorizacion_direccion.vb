''' <summary>
''' The dialog in which management answers a request: authorise (a drawn code), deny (1001) or reject (2002).
''' The answer is recorded through Alta.solicitar_codigo_autorizacion and left in codigo_vb; closing leaves "0".
''' </summary>
Public Class Autorizacion_direccion
    Inherits Form

    Public _auth_id As String
    Public _permisos As ArrayList
    Public _permisos_cptcn As ArrayList
    Public id_asunto_ As Integer
    Public id_cliente_ As Integer
    Public _id_solicitud_altabaja As Integer
    Public _ruta_excel As String = ""
    Public codigo_vb As String = "0"

    Public Sub New()
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        ' Each button's Tag holds the value that responder passes as the second argument of
        ' solicitar_codigo_autorizacion: -1 for Autorizar, or 1001 or 2002.
        Dim botones As New Dictionary(Of String, Integer) From {{"Autorizar", -1}, {"Denegar", 1001}, {"Rechazar", 2002}}
        For Each boton In botones
            Dim b As New Button With {.Text = boton.Key, .Name = "bt_" & boton.Key.ToLower, .Tag = boton.Value, .AutoSize = True}
            ' The three answer buttons share one handler, which tells them apart only by the
            ' sender's Tag.
            AddHandler b.Click, AddressOf responder
            panel.Controls.Add(b)
        Next
        Dim bt_ver As New Button With {.Text = "Ver solicitud", .Name = "bt_ver_solicitud", .AutoSize = True}
        ' The lambda reads _ruta_excel at click time, so a path set after construction is the one
        ' opened.
        AddHandler bt_ver.Click, Sub() Enviar_email.abrir_con_visor(_ruta_excel)
        Dim bt_cerrar As New Button With {.Text = "Cerrar", .Name = "bt_cerrar", .AutoSize = True}
        AddHandler bt_cerrar.Click, Sub() Close()
        panel.Controls.Add(bt_ver)
        panel.Controls.Add(bt_cerrar)
        Controls.Add(panel)
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(520, 60)
    End Sub

    Private Sub responder(sender As Object, e As EventArgs)
        ' A new Alta is given this dialog's ids before the call and is disposed once the code
        ' comes back.
        Using alta As New Alta()
            alta._auth_id = _auth_id
            alta.id_asunto_ = id_asunto_
            alta.id_cliente_ = id_cliente_
            codigo_vb = alta.solicitar_codigo_autorizacion(1, sender.Tag, _id_solicitud_altabaja)
        End Using
        ' The dialog closes only after codigo_vb is stored, so a caller reading it afterwards gets
        ' the recorded answer.
        Close()
    End Sub

End Class
