Imports System.IO
Imports System.Net.Mail

''' <summary>
''' The e-mails of a request and the documents of its employees. The mail server and the sender come from
''' system.net/mailSettings in the program's config file.
''' </summary>
Public Class Enviar_email

    Dim id_asunto_ As Integer
    Dim _auth_id As String
    Dim id_cliente_ As Integer

    ' The subject of each modo: 1 approval code, 2 management's authorisation, 3 authorised, 4 central management.
    Dim asuntos() As String = {"", "Código de visto bueno", "Autorización de dirección", "Solicitud autorizada", "Gestor central"}

    Public Sub New(id_asunto As Integer, auth_id As String, id_cliente As Integer, permisos_cptcn As ArrayList)
        id_asunto_ = id_asunto
        _auth_id = auth_id
        id_cliente_ = id_cliente
    End Sub

    ''' <summary>
    ''' Sends one e-mail to the recipients of modo, with list_cc in copy, adjunto attached when given and codigo
    ''' in the text unless it is -1; anular 1 marks an annulment. 1 when sent, 0 when not.
    ''' </summary>
    Public Function enviar(modo As Integer, id_centro As Integer, id_solicitud As Integer, codigo As String, adjunto As String, anular As Integer, list_cc As List(Of String)) As Long
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Try
            Using mensaje As New MailMessage()
                For Each fila As DataRow In c.consulta_datatable("SELECT email FROM cptcn_altasbajas_email_destinatarios WHERE f_eliminar IS NULL AND modo = @p0", modo).Rows
                    mensaje.To.Add(fila("email").ToString)
                Next
                For Each direccion In list_cc
                    mensaje.CC.Add(direccion)
                Next
                Dim solicitud As String = Format(id_solicitud, "00000") & "-" & c.consulta_string("SELECT YEAR(f_crear) AS anio FROM cptcn_altasbajas_solicitud WHERE id_solicitud_altabaja = @p0", "anio", id_solicitud)
                mensaje.Subject = If(anular = 1, "ANULACIÓN - ", "") & asuntos(modo) & " - Solicitud de alta " & solicitud
                mensaje.Body = "Solicitud de alta " & solicitud & If(anular = 1, vbNewLine & "Se anula el alta de un empleado.", "") &
                    If(codigo <> "-1", vbNewLine & "Código: " & codigo, "")
                If adjunto <> "" Then mensaje.Attachments.Add(New Attachment(adjunto))
                Using smtp As New SmtpClient()
                    smtp.Send(mensaje)
                End Using
            End Using
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The row of the employee grid for the employee shown on the form: by code, or by NIF without one.
    ''' </summary>
    Private Function fila_empleado(alta As Alta) As DataGridViewRow
        For Each fila As DataGridViewRow In alta.dtg_empleados.Rows
            If alta.tb_codigo_empleado.Text <> "" Then
                If Convert.ToString(fila.Cells("cod_empleado").Value) = alta.tb_codigo_empleado.Text Then Return fila
            ElseIf alta.tb_nif.Text <> "" AndAlso Convert.ToString(fila.Cells("nif").Value) = alta.tb_nif.Text Then
                Return fila
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The latest upload of the menu's file type for the shown employee: id, name and bytes; no row without one.
    ''' </summary>
    Private Function documento(alta As Alta, menu As ToolStripMenuItem) As DataTable
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim fila As DataGridViewRow = fila_empleado(alta)
        Dim id_dato As Object = If(fila Is Nothing, -1, fila.Cells("id_dato_solicitud_altabaja").Value)
        Return c.consulta_datatable("SELECT id_upload_documento_altabaja, nombre_fichero, fichero FROM docuemtos_altasbajas_uploads WHERE id_dato_solicitud_altabaja = @p0 AND id_tipo_fichero = @p1 ORDER BY id_upload_documento_altabaja DESC LIMIT 1", id_dato, menu.Tag)
    End Function

    ''' <summary>
    ''' Stores the name and bytes of a file that the user picks for the shown employee's row.
    ''' </summary>
    Public Function subir_documento(formulario As Form, menu As ToolStripMenuItem) As Boolean
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim fila As DataGridViewRow = fila_empleado(formulario)
        If fila Is Nothing Then
            MsgBox("Seleccione antes un empleado de la solicitud. Proceso cancelado")
            Return False
        End If
        Using dialogo As New OpenFileDialog
            If dialogo.ShowDialog() <> DialogResult.OK Then Return False
            Dim dt As New DataTable
            dt.Columns.Add("id_dato_solicitud_altabaja")
            dt.Columns.Add("id_tipo_fichero")
            dt.Columns.Add("cod_empleado")
            dt.Columns.Add("nombre_fichero")
            dt.Columns.Add("fichero", GetType(Byte()))
            dt.Columns.Add("e_crear")
            dt.Columns.Add("f_crear")
            dt.Rows.Add(fila.Cells("id_dato_solicitud_altabaja").Value, menu.Tag, fila.Cells("cod_empleado").Value,
                        Path.GetFileName(dialogo.FileName), File.ReadAllBytes(dialogo.FileName), _auth_id, Now)
            Return c.insert_tabla(dt, "docuemtos_altasbajas_uploads") <> 0
        End Using
    End Function

    ''' <summary>
    ''' Attaches the shown employee's upload of that file type to the request; the item "Quitar adjunto" removes
    ''' the attachment instead.
    ''' </summary>
    Public Function adjuntar_documento(formulario As Form, menu As ToolStripMenuItem) As Boolean
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim alta As Alta = formulario
        Dim subido As DataTable = documento(alta, menu)
        If subido.Rows.Count = 0 Then
            MsgBox("El empleado no tiene subido ese documento. Proceso cancelado")
            Return False
        End If
        Dim id_upload As Object = subido.Rows(0)("id_upload_documento_altabaja")
        If menu.Text = "Quitar adjunto" Then
            Return c.ejecutar_update("UPDATE cptcn_altasbajas_solicitud_documentos_adjuntos SET f_eliminar = Now(), e_eliminar = @p0 WHERE f_eliminar IS NULL AND id_upload_documento_altabaja = @p1", _auth_id, id_upload) > 0
        End If
        Dim dt As New DataTable
        dt.Columns.Add("id_solicitud_altabaja")
        dt.Columns.Add("id_upload_documento_altabaja")
        dt.Columns.Add("e_crear")
        dt.Columns.Add("f_crear")
        dt.Rows.Add(alta.tb_codigo.Tag, id_upload, _auth_id, Now)
        Return c.insert_tabla(dt, "cptcn_altasbajas_solicitud_documentos_adjuntos") <> 0
    End Function

    ''' <summary>
    ''' Writes the shown employee's upload of that file type to a temporary file of its name and opens it with
    ''' the system's viewer.
    ''' </summary>
    Public Function ver_documento(formulario As Form, menu As ToolStripMenuItem) As Boolean
        Dim subido As DataTable = documento(formulario, menu)
        If subido.Rows.Count = 0 Then
            MsgBox("El empleado no tiene subido ese documento. Proceso cancelado")
            Return False
        End If
        Dim ruta As String = Path.Combine(Path.GetTempPath(), subido.Rows(0)("nombre_fichero").ToString)
        File.WriteAllBytes(ruta, subido.Rows(0)("fichero"))
        abrir_con_visor(ruta)
        Return True
    End Function

    ''' <summary>
    ''' Opens the file with the system's viewer; under Mono on Linux, whose shell execute opens no documents,
    ''' through xdg-open.
    ''' </summary>
    Friend Shared Sub abrir_con_visor(ruta As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & ruta & """")
        Else
            Process.Start(ruta)
        End If
    End Sub

    ''' <summary>
    ''' Colours each document button by the state of that file type for the shown employee: green attached,
    ''' yellow uploaded, plain with neither.
    ''' </summary>
    Public Function color_documentos_adjuntos(formulario As Form) As Boolean
        Dim c As New ConsultasCaptador(id_asunto_, _auth_id, id_cliente_)
        Dim alta As Alta = formulario
        Dim fila As DataGridViewRow = fila_empleado(alta)
        Dim estados As New Dictionary(Of String, String)
        If fila IsNot Nothing Then
            For Each estado As DataRow In c.consulta_datatable("SELECT u.id_tipo_fichero, IF(COUNT(a.id_documento_adjunto) > 0, 'adjunto', 'subido') as estado FROM docuemtos_altasbajas_uploads AS u 
LEFT JOIN cptcn_altasbajas_solicitud_documentos_adjuntos AS a ON a.id_upload_documento_altabaja = u.id_upload_documento_altabaja AND a.f_eliminar IS NULL 
WHERE u.id_dato_solicitud_altabaja = @p0 GROUP BY u.id_tipo_fichero", fila.Cells("id_dato_solicitud_altabaja").Value).Rows
                estados(estado("id_tipo_fichero").ToString) = estado("estado").ToString
            Next
        End If
        For Each grupo As Control In alta.Controls.Find("gb_documentos_adjuntos", True)
            For Each boton As Button In c.ObtenerControles(Of Button)(grupo)
                Select Case If(estados.ContainsKey(boton.Tag.ToString), estados(boton.Tag.ToString), "")
                    Case "adjunto"
                        boton.BackColor = Color.PaleGreen
                    Case "subido"
                        boton.BackColor = Color.Khaki
                    Case Else
                        boton.BackColor = SystemColors.Control
                End Select
            Next
        Next
        Return True
    End Function

End Class
