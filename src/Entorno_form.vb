''' <summary>
''' The environment that Conexion connects to: 0 is production, 1 pre-production.
''' </summary>
Public Class Entorno_form

    Public Shared entorno As Integer = 0

End Class
