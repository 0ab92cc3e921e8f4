Option Strict Off
Option Explicit On

Imports iTextSharp.text.pdf
Imports Pdf = iTextSharp.text

''' <summary>
''' Listados impresos (frmListaImpreso).
''' </summary>
Partial Module General
    ''' <summary>
    ''' Imprime una lista como los documentos del programa (Documentos.vb): un PDF en su carpeta,
    ''' con los datos del hotel, el título, el día listado si lo hay y una tabla con las columnas
    ''' del estilo de la lista (cabecera, ancho y formato), en el orden de la lista; luego lo abre.
    ''' </summary>
    Public Sub imprimeLista(ByVal titulo As String, ByVal fecha As String, ByVal tabla As DataTable, ByVal estilo As DataGridTableStyle)
        Dim cfg As DataRow = leeTabla("SELECT * FROM CFG WHERE id=1").Rows(0)
        Dim fichero As String = ficheroDocumento(Trim(titulo & " " & fecha))
        Dim doc As Pdf.Document = abrePDF(fichero, cfg)
        datosHotel(doc, cfg)
        doc.Add(New Pdf.Paragraph(titulo, letra(13, Pdf.Font.BOLD)))
        If fecha <> "" Then doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(69).Item(idioma) & ": " & fecha, letra(10)))
        doc.Add(New Pdf.Paragraph(" "))

        Dim anchos As New List(Of Single)
        For Each col As DataGridTextBoxColumn In estilo.GridColumnStyles
            anchos.Add(col.Width)
        Next
        Dim lista As New PdfPTable(anchos.ToArray())
        lista.WidthPercentage = 100
        lista.HeaderRows = 1
        For Each col As DataGridTextBoxColumn In estilo.GridColumnStyles
            lista.AddCell(celda(col.HeaderText, tabla.Columns(col.MappingName).DataType IsNot GetType(String), True))
        Next
        For Each fila As DataRowView In tabla.DefaultView
            For Each col As DataGridTextBoxColumn In estilo.GridColumnStyles
                Dim valor As Object = fila(col.MappingName)
                lista.AddCell(celda(If(IsDBNull(valor), "", Format(valor, col.Format)), tabla.Columns(col.MappingName).DataType IsNot GetType(String)))
            Next
        Next
        doc.Add(lista)
        cierraPDF(doc)
        ' Como en Documentos.vb, con el visor del escritorio: Mono no abre un documento con
        ' Process.Start(fichero).
        Process.Start("xdg-open", """" & fichero & """")
    End Sub
End Module
