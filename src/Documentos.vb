Option Strict Off
Option Explicit On

Imports iTextSharp.text.pdf
Imports Pdf = iTextSharp.text

''' <summary>
''' Contadores de los documentos, series de factura, precio de las estancias y documentos
''' impresos: facturas, proformas, albaranes, fichas de viajeros y listados, en PDF.
''' </summary>
Partial Module General
    ''' <summary>
    ''' Serie que se ha elegido en frmSerie: 0 la primera (CFG.SerieFactura, lleva IVA), 1 la
    ''' segunda (CFG.SerieFactura2), -1 ninguna.
    ''' </summary>
    Public tipoSerie As Short = -1
    ''' <summary>
    ''' Número de la última línea puesta en el documento que se está haciendo (van de 10 en 10).
    ''' </summary>
    Public NumTotalFilas As Integer

    ' Carpeta junto al programa donde se guardan los documentos impresos.
    Private Const carpetaDocumentos As String = "\Documentos"
    Private salidaPDF As IO.Stream

    ' Contadores: la fila 1 de Contadores tiene el próximo número de cada documento.

    Private Function leeContador(ByVal campo As String) As Long
        Return CLng(leeTabla("SELECT * FROM Contadores WHERE id=1").Rows(0).Item(campo))
    End Function

    Private Sub incContador(ByVal campo As String)
        Ejecomand("UPDATE Contadores SET " & campo & "=" & campo & "+1 WHERE id=1")
    End Sub

    Private Function contadorFacturas() As String
        If tipoSerie = 1 Then Return "numFacturas2"
        Return "numFacturas"
    End Function

    Public Function buscaNumReserva() As Long
        Return leeContador("numReservas")
    End Function

    Public Sub incNumReserva()
        incContador("numReservas")
    End Sub

    ''' <summary>
    ''' Próximo número de factura de la serie elegida (tipoSerie).
    ''' </summary>
    Public Function buscaNumFactura() As Long
        Return leeContador(contadorFacturas())
    End Function

    Public Sub incNumFra()
        incContador(contadorFacturas())
    End Sub

    Public Function buscaNumAlbaran() As Long
        Return leeContador("numAlbaranes")
    End Function

    Public Sub incNumAlb()
        incContador("numAlbaranes")
    End Sub

    Public Sub incNumOferta()
        incContador("numOfertas")
    End Sub

    ''' <summary>
    ''' Texto de la serie elegida (tipoSerie), tal como está en los datos de facturación.
    ''' </summary>
    Public Function buscaSerie() As String
        If tipoSerie = 1 Then Return Lee_cfg("SerieFactura2")
        Return Lee_cfg("SerieFactura")
    End Function

    ''' <summary>
    ''' Pone en ds (líneas de factura si completa, de albarán si no) y guarda las líneas de la
    ''' habitación: cada noche al precio del contrato para el tipo de la habitación, el régimen y
    ''' la temporada del mes de esa noche (la línea de temporada 0 si no hay una de esa
    ''' temporada); las noches seguidas al mismo precio van en una línea. Sigue la numeración
    ''' de NumTotalFilas y devuelve el importe sin IVA. Solo la serie 0 lleva IVA (CFG.IvaGeneral).
    ''' </summary>
    Public Function calculaPrecioHab(ByVal ds As DataSet, ByVal habitacion As String, ByVal dias As Short, ByVal fechaIn As Date, ByVal contrato As String, ByVal regimen As String, ByVal numDoc As String, ByVal completa As Boolean, ByVal textoSerie As String) As Double
        Dim precios, meses As DataTable
        Dim fila As DataRow = Nothing
        Dim desde As Date
        Dim precio, iva, total As Double
        Dim j As Short

        precios = leeTabla("SELECT LinContrato.* FROM LinContrato, Habitacion WHERE LinContrato.Contrato=? AND LinContrato.TipoHab=Habitacion.TipoHab AND Habitacion.Numero=? AND LinContrato.Regimen=?", contrato, habitacion, regimen)
        meses = leeTabla("SELECT * FROM MesesTemporada")
        If tipoSerie = 0 Then iva = Lee_cfg("ivageneral")

        For j = 0 To dias - 1
            precio = precioNoche(precios, meses, fechaIn.AddDays(j))
            If fila Is Nothing OrElse precio <> fila.Item("Precio") Then
                fila = ds.Tables(0).NewRow
                NumTotalFilas = NumTotalFilas + 10
                fila.Item("NumFra") = numDoc
                fila.Item("TextoSerie") = textoSerie
                fila.Item("NumSerie") = tipoSerie
                fila.Item("TipoDoc") = 0
                fila.Item("NumLinea") = NumTotalFilas
                fila.Item("Cantidad") = 0
                fila.Item("Precio") = precio
                fila.Item("IVA") = iva
                desde = fechaIn.AddDays(j)
                ds.Tables(0).Rows.Add(fila)
            End If
            fila.Item("Cantidad") = fila.Item("Cantidad") + 1
            fila.Item("Descripcion") = lanDs.Tables(0).Rows(58).Item(idioma) & " " & habitacion & " " & regimen & ": " & desde.ToShortDateString & " - " & fechaIn.AddDays(j + 1).ToShortDateString
            fila.Item("Importe") = fila.Item("Cantidad") * precio
            fila.Item("ImporteIVA") = fila.Item("Importe") * (1 + iva / 100)
            total = total + precio
        Next

        If completa Then
            guardar_ds(ds, ruta, "SELECT * FROM LinFras", "NUEVO")
        Else
            guardar_ds(ds, ruta, "SELECT * FROM LinAlb", "NUEVO")
        End If
        Return total
    End Function

    Private Function precioNoche(ByVal precios As DataTable, ByVal meses As DataTable, ByVal dia As Date) As Double
        Dim temporada As Object = 0
        Dim filas() As DataRow = meses.Select("Mes=" & dia.Month)
        If filas.Length > 0 Then temporada = filas(0).Item("Temporada")
        filas = precios.Select("Temporada=" & temporada)
        If filas.Length = 0 Then filas = precios.Select("Temporada=0")
        If filas.Length = 0 Then Return 0
        Return filas(0).Item("Precio")
    End Function

    ''' <summary>
    ''' Imprime un documento: tipoDoc 0 la factura, 1 la proforma (CabFras y LinFras de ese
    ''' número, serie y tipo); un 1 que no es proforma es el albarán de ese número (CabAlb,
    ''' LinAlb), que frmReserva imprime con la serie de la reserva.
    ''' </summary>
    Public Sub generaFraPDF(ByVal numero As String, ByVal tipoDoc As Short, ByVal serie As String)
        Dim cab, cfg As DataRow
        Dim lineas As DataTable
        Dim titulo As String
        Dim albaran As Boolean = False
        Dim base, total As Double

        Dim cabs As DataTable = leeTabla("SELECT * FROM CabFras WHERE Numero=? AND TextoSerie=? AND TipoDoc=?", numero, serie, tipoDoc)
        If cabs.Rows.Count = 0 And tipoDoc = 1 Then
            albaran = True
            cabs = leeTabla("SELECT * FROM CabAlb WHERE Numero=?", numero)
        End If
        If cabs.Rows.Count = 0 Then Exit Sub
        cab = cabs.Rows(0)
        If albaran Then
            titulo = lanDs.Tables(0).Rows(300).Item(idioma) & " " & numero
            lineas = leeTabla("SELECT * FROM LinAlb WHERE NumFra=? ORDER BY NumLinea", numero)
        Else
            If tipoDoc = 0 Then
                titulo = lanDs.Tables(0).Rows(86).Item(idioma) & " " & serie & " " & numero
            Else
                titulo = lanDs.Tables(0).Rows(299).Item(idioma) & " " & serie & " " & numero
            End If
            lineas = leeTabla("SELECT * FROM LinFras WHERE NumFra=? AND TextoSerie=? AND TipoDoc=? ORDER BY NumLinea", numero, serie, tipoDoc)
        End If
        cfg = leeTabla("SELECT * FROM CFG WHERE id=1").Rows(0)

        Dim fichero As String = ficheroDocumento(titulo)
        Dim doc As Pdf.Document = abrePDF(fichero, cfg)
        datosHotel(doc, cfg)
        doc.Add(New Pdf.Paragraph(titulo, letra(13, Pdf.Font.BOLD)))
        doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(69).Item(idioma) & ": " & Format(cab.Item("Fecha"), "d"), letra(10)))
        doc.Add(New Pdf.Paragraph(" "))
        doc.Add(New Pdf.Paragraph(cab.Item("NomHuesped"), letra(10, Pdf.Font.BOLD)))
        doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(19).Item(idioma) & ": " & cab.Item("CIFHuesped"), letra(10)))
        doc.Add(New Pdf.Paragraph(cab.Item("DirHuesped"), letra(10)))
        doc.Add(New Pdf.Paragraph(cab.Item("CPHuesped") & " " & cab.Item("PobHuesped") & " " & cab.Item("EstadoHuesped"), letra(10)))
        If albaran Then doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(148).Item(idioma) & ": " & cab.Item("Grupo"), letra(10)))
        doc.Add(New Pdf.Paragraph(" "))

        Dim tabla As New PdfPTable(New Single() {46, 10, 11, 12, 8, 13})
        tabla.WidthPercentage = 100
        For Each n As Integer In New Integer() {34, 88, 89, 71, 42, 125}
            tabla.AddCell(celda(lanDs.Tables(0).Rows(n).Item(idioma), n <> 34, True))
        Next
        For Each l As DataRow In lineas.Rows
            tabla.AddCell(celda(l.Item("Descripcion"), False))
            tabla.AddCell(celda(Format(l.Item("Cantidad"), "0.##"), True))
            tabla.AddCell(celda(Format(l.Item("Precio"), "0.00"), True))
            tabla.AddCell(celda(Format(l.Item("Importe"), "0.00"), True))
            tabla.AddCell(celda(Format(l.Item("IVA"), "0.##"), True))
            tabla.AddCell(celda(Format(l.Item("ImporteIVA"), "0.00"), True))
            base = base + l.Item("Importe")
            total = total + l.Item("ImporteIVA")
        Next
        doc.Add(tabla)

        Dim totales As New PdfPTable(New Single() {75, 25})
        totales.WidthPercentage = 50
        totales.HorizontalAlignment = Pdf.Element.ALIGN_RIGHT
        totales.SpacingBefore = 10
        totales.AddCell(celda(lanDs.Tables(0).Rows(301).Item(idioma), False))
        totales.AddCell(celda(Format(base, "0.00"), True))
        totales.AddCell(celda(lanDs.Tables(0).Rows(124).Item(idioma), False))
        totales.AddCell(celda(Format(total - base, "0.00"), True))
        totales.AddCell(celda(lanDs.Tables(0).Rows(302).Item(idioma), False, True))
        totales.AddCell(celda(Format(total, "0.00"), True, True))
        doc.Add(totales)
        cierraPDF(doc, fichero)
    End Sub

    ''' <summary>
    ''' Imprime las fichas de los viajeros de una reserva (una página por fila de
    ''' PartesViajeros) con los datos del hotel.
    ''' </summary>
    Public Sub generaFichaPDF(ByVal reserva As Long)
        Dim cfg, rsv As DataRow
        Dim viajeros As DataTable

        viajeros = leeTabla("SELECT * FROM PartesViajeros WHERE Reserva=? ORDER BY id", reserva)
        If viajeros.Rows.Count = 0 Then Exit Sub
        rsv = leeTabla("SELECT * FROM Reservas WHERE ID=?", reserva).Rows(0)
        cfg = leeTabla("SELECT * FROM CFG WHERE id=1").Rows(0)

        Dim fichero As String = ficheroDocumento(lanDs.Tables(0).Rows(303).Item(idioma) & " " & reserva)
        Dim doc As Pdf.Document = abrePDF(fichero, cfg)
        For Each v As DataRow In viajeros.Rows
            If v IsNot viajeros.Rows(0) Then doc.NewPage()
            datosHotel(doc, cfg)
            doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(303).Item(idioma), letra(13, Pdf.Font.BOLD)))
            doc.Add(New Pdf.Paragraph(" "))
            Dim tabla As New PdfPTable(New Single() {35, 65})
            tabla.WidthPercentage = 100
            datoFicha(tabla, 9, reserva)
            datoFicha(tabla, 58, rsv.Item("NumHab"))
            datoFicha(tabla, 59, convierteTxtFecha(v.Item("FechaIn")))
            datoFicha(tabla, 60, Format(rsv.Item("FechaOut"), "d"))
            datoFicha(tabla, 177, v.Item("TipoDoc"))
            datoFicha(tabla, 62, Trim(v.Item("NumDocEsp") & " " & v.Item("NumDocExt")))
            datoFicha(tabla, 131, convierteTxtFecha(v.Item("FechaExp")))
            datoFicha(tabla, 63, v.Item("PrimerApellido") & " " & v.Item("SegundoApellido"))
            datoFicha(tabla, 20, v.Item("Nombre"))
            If v.Item("Sexo") = "M" Then
                datoFicha(tabla, 305, lanDs.Tables(0).Rows(134).Item(idioma))
            Else
                datoFicha(tabla, 305, lanDs.Tables(0).Rows(135).Item(idioma))
            End If
            datoFicha(tabla, 132, convierteTxtFecha(v.Item("FechaNac")))
            datoFicha(tabla, 122, v.Item("Nacionalidad"))
            datoFicha(tabla, 23, v.Item("Pais"))
            datoFicha(tabla, 136, v.Item("Provincia"))
            datoFicha(tabla, 271, compruebaNull(v.Item("PaisRes")))
            doc.Add(tabla)
            doc.Add(New Pdf.Paragraph(" "))
            doc.Add(New Pdf.Paragraph(" "))
            doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(304).Item(idioma) & ": ______________________________", letra(10)))
        Next
        cierraPDF(doc, fichero)
    End Sub

    ''' <summary>
    ''' Imprime una lista (frmListaImpreso) como los documentos del programa: un PDF en su carpeta,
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
        cierraPDF(doc, fichero)
    End Sub
    ''' <summary>
    ''' Fichero del documento en la carpeta de documentos junto al programa, que se crea si falta.
    ''' </summary>
    Private Function ficheroDocumento(ByVal nombre As String) As String
        Dim carpeta As String = (Application.StartupPath & carpetaDocumentos).Replace("\", IO.Path.DirectorySeparatorChar)
        IO.Directory.CreateDirectory(carpeta)
        Return IO.Path.Combine(carpeta, nombre.Replace(" ", "_").Replace("/", "-").Replace("\", "-") & ".pdf")
    End Function

    ''' <summary>
    ''' Un documento A4 abierto sobre fichero, con CFG.Publicidad al pie de cada página.
    ''' </summary>
    Private Function abrePDF(ByVal fichero As String, ByVal cfg As DataRow) As Pdf.Document
        Dim doc As New Pdf.Document(Pdf.PageSize.A4, 50, 50, 50, 60)
        salidaPDF = New IO.FileStream(fichero, IO.FileMode.Create)
        PdfWriter.GetInstance(doc, salidaPDF)
        Dim pie As New Pdf.HeaderFooter(New Pdf.Phrase(cfg.Item("Publicidad"), letra(8)), False)
        pie.Border = Pdf.Rectangle.NO_BORDER
        pie.Alignment = Pdf.Element.ALIGN_CENTER
        doc.Footer = pie
        doc.Open()
        Return doc
    End Function

    ''' <summary>
    ''' Cierra el documento y su fichero, para que se pueda imprimir otra vez, y lo abre con el
    ''' visor del escritorio: Mono no abre un documento con Process.Start(fichero).
    ''' </summary>
    Private Sub cierraPDF(ByVal doc As Pdf.Document, ByVal fichero As String)
        doc.Close()
        salidaPDF.Close()
        Process.Start("xdg-open", """" & fichero & """")
    End Sub

    Private Sub datosHotel(ByVal doc As Pdf.Document, ByVal cfg As DataRow)
        doc.Add(New Pdf.Paragraph(cfg.Item("Nombre"), letra(14, Pdf.Font.BOLD)))
        doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(19).Item(idioma) & ": " & cfg.Item("CIF"), letra(9)))
        doc.Add(New Pdf.Paragraph(cfg.Item("Direccion"), letra(9)))
        doc.Add(New Pdf.Paragraph(cfg.Item("CP") & " " & cfg.Item("Poblacion") & " " & cfg.Item("Estado"), letra(9)))
        doc.Add(New Pdf.Paragraph(lanDs.Tables(0).Rows(64).Item(idioma) & ": " & cfg.Item("Telefono"), letra(9)))
        doc.Add(New Pdf.Paragraph(" "))
    End Sub

    Private Sub datoFicha(ByVal tabla As PdfPTable, ByVal fila As Short, ByVal valor As Object)
        tabla.AddCell(celda(lanDs.Tables(0).Rows(fila).Item(idioma), False, True))
        tabla.AddCell(celda(CStr(valor), False))
    End Sub

    Private Function letra(ByVal tamano As Single, Optional ByVal estilo As Integer = Pdf.Font.NORMAL) As Pdf.Font
        Return Pdf.FontFactory.GetFont(Pdf.FontFactory.HELVETICA, tamano, estilo)
    End Function

    Private Function celda(ByVal texto As String, ByVal derecha As Boolean, Optional ByVal negrita As Boolean = False) As PdfPCell
        Dim c As New PdfPCell(New Pdf.Phrase(texto, letra(9, IIf(negrita, Pdf.Font.BOLD, Pdf.Font.NORMAL))))
        If derecha Then c.HorizontalAlignment = Pdf.Element.ALIGN_RIGHT
        Return c
    End Function
End Module
