' Designer-side part of the Alta Windows Forms form: it releases the form's component container on
' disposal and declares the event-bound controls along with public fields holding access,
' permission, subject, client, employee and position state for the rest of the class.
Imports System.Net.Mail
Imports System.Runtime.CompilerServices
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Alta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False, managed components are left alone, and components stays
            ' Nothing if the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the class attach to these controls through Handles
    ''' clauses, and reassigning a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents dtp_f_nacimiento As System.Windows.Forms.DateTimePicker
    Friend WithEvents tlp_buscar_empleado As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tb_buscar_empleado As System.Windows.Forms.TextBox
    Friend WithEvents lbx_buscar_empleado As System.Windows.Forms.ListBox
    Friend WithEvents bt_seleccionar_empleado As System.Windows.Forms.Button
    Friend WithEvents bt_empleado_sin_codigo As System.Windows.Forms.Button
    Friend WithEvents ck_nuevo_NAF As System.Windows.Forms.CheckBox
    Friend WithEvents tmr_actualizar_altas As System.Windows.Forms.Timer
    Friend WithEvents bt_actualizar_solicitud As System.Windows.Forms.Button
    Friend WithEvents bt_eliminar_solicitud As System.Windows.Forms.Button
    Friend WithEvents bt_anular_alta As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lb_puestos As Label
    Friend WithEvents lbx_puestos As ListBox
    Friend WithEvents tb_puestos As TextBox
    Friend WithEvents ck_solicitar_sin_autorizacion As CheckBox
    Friend WithEvents gb_otros_destinatarios As GroupBox
    Friend WithEvents tlp_concopia As TableLayoutPanel
    Friend WithEvents bt_anadir_concopia As Button
    Friend WithEvents lb_concopia As Label
    Friend WithEvents tb_concopia As TextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bt_ver_codigo As Button

    Public _auth_id As String
    Public id_acceso As Integer
    ''' <summary>
    ''' These ArrayLists have no initializer, so they are Nothing until assigned and must be set
    ''' before any code enumerates them.
    ''' </summary>
    Public _permisos As ArrayList
    Public _permisos_cptcn As ArrayList

    Public asunto_ As String
    Public id_asunto_ As Integer
    Public cliente_ As String
    Public id_cliente_ As Integer

    '//////////////// nuevas //////////////

    'categoria doraemon

    Public todosEmpleados As List(Of String)
    Public todos_datos As List(Of String)
    Public todos_puestos As List(Of String)

End Class
