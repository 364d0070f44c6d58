Imports ClosedXML.Excel

''' <summary>
''' The spreadsheets of the requests.
''' </summary>
Public Class ArchivosExcel

    Public Sub New(id_asunto As Integer, auth_id As String, id_cliente As Integer)
    End Sub

    ''' <summary>
    ''' Writes ruta &amp; nombre &amp; ".xlsx": the header values of datos (centre, CCC, centre id), then the rows
    ''' of ds.Tables(0) under their column names. Throws when it can't be written.
    ''' </summary>
    Public Sub excel_altas(ruta As String, nombre As String, ds As DataSet, datos As Hashtable)
        Using libro As New XLWorkbook()
            Dim hoja As IXLWorksheet = libro.Worksheets.Add("Altas")
            Dim fila As Integer = 1
            For Each campo In {"delegacion", "ccc", "id_centro_cotizacion"}
                hoja.Cell(fila, 1).Value = campo
                hoja.Cell(fila, 2).SetValue(CStr(datos(campo)))
                fila += 1
            Next
            hoja.Cell(fila + 1, 1).InsertTable(ds.Tables(0))
            libro.SaveAs(ruta & nombre & ".xlsx")
        End Using
    End Sub

End Class
