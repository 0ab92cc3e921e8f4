Option Strict Off
Option Explicit On

Imports iTextSharp.text.pdf

''' <summary>
''' Contadores, series, precio por noche y documentos impresos, por las pantallas que los usan:
''' la reserva (factura, albarán, ficha), la facturación agrupada y la proforma.
''' </summary>
Public Class DocumentosTests
    ''' <summary>
    ''' Instalación nueva con las habitaciones 101 y 102 (tipo 1) y los precios del contrato
    ''' DIRECTO en AD: junio es temporada 2, que no tiene precio y toma el de temporada 0 (50);
    ''' julio es temporada 1 (100).
    ''' </summary>
    Private Sub Prepara()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1)")
        Ejecomand("INSERT INTO Temporadas (id, Descripcion) VALUES (1, 'Alta'), (2, 'Baja')")
        Ejecomand("UPDATE MesesTemporada SET Temporada=? WHERE Mes=?", 2, 6)
        Ejecomand("UPDATE MesesTemporada SET Temporada=? WHERE Mes=?", 1, 7)
        Ejecomand("INSERT INTO LinContrato (Contrato, TipoHab, Temporada, Regimen, Precio) VALUES ('DIRECTO', 1, 0, 'AD', 50), ('DIRECTO', 1, 1, 'AD', 100)")
        Dim carpeta As String = (Application.StartupPath & "\Documentos").Replace("\", IO.Path.DirectorySeparatorChar)
        If IO.Directory.Exists(carpeta) Then IO.Directory.Delete(carpeta, True)
    End Sub

    ''' <summary>Una reserva nueva, como la abre el planning en un día libre; da su número.</summary>
    Private Function Reserva(ByVal hab As String, ByVal fechaIn As Date, ByVal noches As Integer, ByVal cif As String, ByVal contrato As String) As Long
        NuevaReserva = True
        HabitacionSelec = hab
        Dim f As New frmReserva
        borraFicha(f)
        f.txtFechaIn.Text = fechaIn.ToShortDateString
        f.Show()
        f.txtEstancia.Text = noches
        f.txtFechaOut.Text = fechaIn.AddDays(noches).ToShortDateString
        f.txtCIF.Text = cif
        f.txtNombre.Text = "Cliente " & cif
        f.cmbTipoCli.Text = f.cmbTipoCli.Items(0)
        f.txtDto.Text = "0"
        f.cbContrato.Text = contrato
        f.cbRegimen.Text = "AD"
        Reserva = CLng(f.lblReserva.Text)
        f.Button3.PerformClick()
    End Function

    ''' <summary>
    ''' Abre la reserva guardada, como el planning un día ocupado, y pulsa boton; en frmSerie,
    ''' si se abre, pulsa el botón serie.
    ''' </summary>
    Private Sub PulsaEnReserva(ByVal id As Long, ByVal boton As Func(Of frmReserva, Button), Optional ByVal serie As String = Nothing)
        NuevaReserva = False
        Dim f As New frmReserva
        f.ReservaHeredada = id
        f.Show()
        If serie IsNot Nothing Then AlAbrir(Sub(s As Form) CType(s.Controls(serie), Button).PerformClick())
        boton(f).PerformClick()
        f.Close()
    End Sub

    Private Function TextoPDF(ByVal nombre As String) As String
        Dim pdf As New PdfReader((Application.StartupPath & "\Documentos\" & nombre).Replace("\", IO.Path.DirectorySeparatorChar))
        TextoPDF = Text.Encoding.ASCII.GetString(pdf.GetPageContent(1))
        pdf.Close()
    End Function

    <Theory>
    <InlineData("btnSerie1", "A", 10.0)>
    <InlineData("btnSerie2", "B", 0.0)>
    Public Sub LaFacturaDeUnaEstanciaPoneCadaNocheAlPrecioDeSuTemporadaYSoloLaSerie1LlevaIVA(ByVal boton As String, ByVal serie As String, ByVal iva As Double)
        Prepara()
        Dim id As Long = Reserva("101", New Date(Today.Year + 1, 6, 29), 4, "12345678Z", "Directo")
        Assert.Equal(2L, Valor("SELECT numReservas FROM Contadores"))

        PulsaEnReserva(id, Function(f) f.cmdFactura, boton)

        actualiza("SELECT Cantidad, Precio, IVA FROM LinFras WHERE NumFra=1 AND TextoSerie=? ORDER BY NumLinea", serie)
        Dim lineas As DataTable = dbDataSet.Tables(0)
        Assert.Equal(2, lineas.Rows.Count)
        Assert.Equal(New Object() {2.0, 50.0, iva}, lineas.Rows(0).ItemArray)
        Assert.Equal(New Object() {2.0, 100.0, iva}, lineas.Rows(1).ItemArray)
        actualiza("SELECT Importe, IVA, ImporteIVAincl FROM CabFras WHERE Numero=1 AND TextoSerie=? AND TipoDoc=0", serie)
        With dbDataSet.Tables(0).Rows(0)
            Assert.Equal(300.0, .Item("Importe"))
            Assert.Equal(3 * iva, .Item("IVA"), 6)
            Assert.Equal(300 + 3 * iva, .Item("ImporteIVAincl"), 6)
        End With
        ' Avanza solo el contador de la serie elegida.
        Assert.Equal(If(serie = "A", 2L, 1L), Valor("SELECT numFacturas FROM Contadores"))
        Assert.Equal(If(serie = "B", 2L, 1L), Valor("SELECT numFacturas2 FROM Contadores"))
        Assert.Contains("(" & Format(300 + 3 * iva, "0.00") & ")", TextoPDF("Factura_" & serie & "_1.pdf"))
    End Sub

    <Fact>
    Public Sub CerrarLaEleccionDeSerieNoFactura()
        Prepara()
        Dim id As Long = Reserva("101", New Date(Today.Year + 1, 6, 29), 4, "12345678Z", "Directo")
        PulsaEnReserva(id, Function(f) f.cmdFactura, "cmdCancel")
        Assert.False(Valor("SELECT Facturada FROM Reservas WHERE ID=?", id))
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM CabFras"))
        Assert.Equal(1L, Valor("SELECT numFacturas FROM Contadores"))
    End Sub

    ''' <summary>
    ''' El albarán lleva la habitación y una factura aparte los cargos; cada cabecera, los
    ''' totales de sus líneas.
    ''' </summary>
    <Fact>
    Public Sub UnContratoDePagoAgrupadoDaUnAlbaranYLosCargosVanEnUnaFactura()
        Prepara()
        Ejecomand("INSERT INTO Contratos (Codigo, Nombre, PagoAgrupado) VALUES ('AGEN', 'Agencia', 1)")
        Ejecomand("INSERT INTO LinContrato (Contrato, TipoHab, Temporada, Regimen, Precio) VALUES ('AGEN', 1, 0, 'AD', 40)")
        Dim id As Long = Reserva("102", New Date(Today.Year + 1, 8, 10), 2, "X1234567L", "Agencia")
        Ejecomand("INSERT INTO LineasCargo (Reserva, Linea, Habitacion, Cargo, Descripcion, Cantidad, Precio, IVA, Importe) VALUES (?, 10, 102, 'BAR', 'Minibar', 1, 4, 10, 4.4)", id)

        PulsaEnReserva(id, Function(f) f.cmdFactura, "btnSerie1")

        Assert.Equal(1L, Valor("SELECT Albaran FROM Reservas WHERE ID=?", id))
        Assert.Equal("A", Valor("SELECT TextoSerie FROM Reservas WHERE ID=?", id))
        Assert.Equal("AGEN", Valor("SELECT Grupo FROM CabAlb WHERE Numero=1"))
        Assert.Equal(80.0, Valor("SELECT SUM(Importe) FROM LinAlb WHERE NumFra=1"))
        Assert.Equal(2L, Valor("SELECT numAlbaranes FROM Contadores"))
        Assert.Contains("(" & Format(88, "0.00") & ")", TextoPDF("Albarán_1.pdf"))
        Assert.Equal(88.0, Valor("SELECT ImporteIVAincl FROM CabAlb WHERE Numero=1"), 6)
        Assert.Equal(4.4, Valor("SELECT ImporteIVAincl FROM CabFras WHERE Numero=1"), 6)
    End Sub

    ''' <summary>Volver a pulsar el botón sin cerrar la reserva imprime la factura otra vez.</summary>
    <Theory>
    <InlineData("Directo")>
    <InlineData("Agencia")>
    Public Sub LaFacturaSeVuelveAImprimirSinCerrarLaReserva(ByVal contrato As String)
        Prepara()
        Ejecomand("INSERT INTO Contratos (Codigo, Nombre, PagoAgrupado) VALUES ('AGEN', 'Agencia', 1)")
        Dim id As Long = Reserva("102", New Date(Today.Year + 1, 8, 10), 2, "X1234567L", contrato)
        Ejecomand("INSERT INTO LineasCargo (Reserva, Linea, Habitacion, Cargo, Descripcion, Cantidad, Precio, IVA, Importe) VALUES (?, 10, 102, 'BAR', 'Minibar', 1, 4, 10, 4.4)", id)
        PulsaEnReserva(id, Function(f)
                               AlAbrir(Sub(s As Form) CType(s, frmSerie).btnSerie1.PerformClick())
                               f.cmdFactura.PerformClick()
                               Borra("\Documentos\Factura_A_1.pdf")
                               Return f.cmdFactura
                           End Function)
        Assert.Contains("(Minibar)", TextoPDF("Factura_A_1.pdf"))
    End Sub

    <Fact>
    Public Sub DosEstanciasDeUnClienteVanEnUnaFacturaAgrupada()
        Prepara()
        Dim r1 As Long = Reserva("101", Today.AddDays(-1), 3, "12345678Z", "Directo")
        Dim r2 As Long = Reserva("102", Today.AddDays(-2), 4, "12345678Z", "Directo")
        Dim f As New frmAgrupa
        ' En un sistema que separa las fechas con puntos la lista es la misma.
        EnCultura("de-DE", AddressOf f.Show)
        For Each fila As DataRow In CType(f.dg1.DataSource, DataTable).Rows
            fila(3) = True
        Next
        AlAbrir(Sub(s As Form) CType(s, frmSerie).btnSerie1.PerformClick())
        f.cmdOk.PerformClick()

        Assert.Equal("1", Valor("SELECT Factura FROM Reservas WHERE ID=?", r1))
        Assert.Equal("1", Valor("SELECT Factura FROM Reservas WHERE ID=?", r2))
        Dim noches As Double = Valor("SELECT SUM(Cantidad) FROM LinFras WHERE NumFra=1 AND TextoSerie='A'")
        Dim base As Double = Valor("SELECT SUM(Importe) FROM LinFras WHERE NumFra=1 AND TextoSerie='A'")
        Assert.Equal(7.0, noches)
        ' La cabecera suma las dos estancias.
        Assert.Equal(base, Valor("SELECT Importe FROM CabFras WHERE Numero=1 AND TextoSerie='A'"), 6)
        Assert.Equal(base * 0.1, Valor("SELECT IVA FROM CabFras WHERE Numero=1 AND TextoSerie='A'"), 6)
        Assert.Equal(2L, Valor("SELECT numFacturas FROM Contadores"))
    End Sub

    <Fact>
    Public Sub UnaProformaPasaAFacturaConElNumeroDeSuSerie()
        Prepara()
        Ejecomand("INSERT INTO CabFras (Numero, TextoSerie, TipoDoc, Fecha, CIFHuesped, NomHuesped) VALUES (1, 'P', 1, '2026-07-03 00:00:00', 'Y2', 'Luis')")
        Ejecomand("INSERT INTO LinFras (NumFra, TextoSerie, TipoDoc, NumLinea, Descripcion, Cantidad, Precio, Importe, IVA, ImporteIVA) VALUES (1, 'P', 1, 10, 'Cena', 2, 20, 40, 10, 44)")
        Dim f As New frmdoc
        f.tipoDoc = 1 : f.DatoAMostrar = "1" : f.SerieAMostrar = "P"
        f.Show()
        AlAbrir(Sub(s As Form) CType(s, frmSerie).btnSerie1.PerformClick())
        f.btnFacturar.PerformClick()

        Assert.Equal("Cena", Valor("SELECT Descripcion FROM LinFras WHERE NumFra=1 AND TextoSerie='A' AND TipoDoc=0"))
        Assert.Equal("Luis", Valor("SELECT NomHuesped FROM CabFras WHERE Numero=1 AND TextoSerie='A' AND TipoDoc=0"))
        Assert.Equal(2L, Valor("SELECT numFacturas FROM Contadores"))
    End Sub

    <Fact>
    Public Sub LaFichaDeLaReservaSaleConSusViajeros()
        Prepara()
        Dim id As Long = Reserva("101", New Date(Today.Year + 1, 6, 29), 4, "12345678Z", "Directo")
        Ejecomand("INSERT INTO PartesViajeros (Reserva, FechaIn, TipoDoc, NumDocEsp, FechaExp, Nombre, PrimerApellido, SegundoApellido, Sexo, FechaNac, Nacionalidad, Pais, Provincia) VALUES (?, '20270629', 'DNI', '12345678Z', '20200101', 'Juan', 'Pérez', 'Ruiz', 'M', '19800505', 'ESPAÑOLA', 'ESPAÑA', 'Málaga')", id)

        PulsaEnReserva(id, Function(f) f.cmdFicha)

        Assert.Contains("(12345678Z)", TextoPDF("Parte_de_entrada_de_viajeros_" & id & ".pdf"))
    End Sub
End Class
