Option Strict Off
Option Explicit On

''' <summary>
''' Las pantallas de configuración (issue 12), abiertas desde sus teselas como las abre un
''' usuario en una instalación nueva: hotel, habitaciones, cargos, IVA, facturación, idioma y
''' acerca de; el resultado se mira en la base de datos o donde lo usa el resto del programa.
''' </summary>
Public Class ConfiguracionTests

    <Fact>
    Public Sub CadaTeselaAbreSuPantallaOSuGrupoYAtrasVuelve()
        Dim f1 As Form1 = Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        ' Las listas de facturas y de proformas con un documento cada una.
        Ejecomand("INSERT INTO CabFras (Numero, TextoSerie, TipoDoc, Fecha) VALUES (1, 'A', 0, ?), (1, 'P', 1, ?)", Today, Today)
        ' Grupo desde el que se pulsa, tesela y lo que abre: una pantalla o un grupo.
        Dim casos(,) As Object = { _
            {f1.grupo1, f1.btnCfg, f1.Grupo11}, {f1.grupo1, f1.btnGestion, f1.grupo12}, _
            {f1.Grupo11, f1.btnIdioma, GetType(frmIdiomas)}, {f1.Grupo11, f1.btnHotel, GetType(frmHotel)}, _
            {f1.Grupo11, f1.btnTipoHab, GetType(frmTipoHab)}, {f1.Grupo11, f1.btnRoom, GetType(frmRoom)}, _
            {f1.Grupo11, f1.btnTipoCliente, GetType(frmTipoCli)}, {f1.Grupo11, f1.btnTemporada, GetType(frmTemporada)}, _
            {f1.Grupo11, f1.btnUsers, GetType(frmUsers)}, {f1.Grupo11, f1.btnProd, GetType(frmProducts)}, _
            {f1.Grupo11, f1.btnScreen, GetType(frmPantalla)}, {f1.Grupo11, f1.btnAcerca, GetType(frmacerca)}, _
            {f1.Grupo11, f1.btnFactura, f1.grupo111}, {f1.Grupo11, f1.btnAtras11, f1.grupo1}, _
            {f1.grupo111, f1.btnIva, GetType(frmIVA)}, {f1.grupo111, f1.btnDatosFactura, GetType(frmfacturacion)}, _
            {f1.grupo111, f1.btnFormaPago, GetType(frmTipoFormaPago)}, {f1.grupo111, f1.btnAtras111, f1.Grupo11}, _
            {f1.grupo12, f1.btnPlanning, GetType(frmPlanning)}, {f1.grupo12, f1.btnReserva, GetType(frmPlanning)}, _
            {f1.grupo12, f1.btnCardex, GetType(frmCustomers)}, {f1.grupo12, f1.btnAgencias, GetType(frmContrato)}, _
            {f1.grupo12, f1.btnCargos, GetType(frmCargos)}, {f1.grupo12, f1.btnMsg, GetType(frmmsg)}, _
            {f1.grupo12, f1.btnPolicia, GetType(frmPartesPolicia)}, {f1.grupo12, f1.btnReports, GetType(frmImpresos)}, _
            {f1.grupo12, f1.btnFacturacion, f1.grupo211}, {f1.grupo12, f1.btnStats, f1.grupo121}, _
            {f1.grupo12, f1.btnAtras, f1.grupo1}, _
            {f1.grupo211, f1.btnFacturacion211, GetType(frmListaDocs)}, {f1.grupo211, f1.btnNueva, GetType(frmListaDocs)}, _
            {f1.grupo211, f1.btnAgrupa, GetType(frmAgrupa)}, {f1.grupo211, f1.btnAtras211, f1.grupo12}, _
            {f1.grupo121, f1.btnMensual, GetType(frmStats)}, {f1.grupo121, f1.btnDetalle, GetType(frmDetalles)}, _
            {f1.grupo121, f1.btnAtras121, f1.grupo12}}
        For i As Integer = 0 To casos.GetUpperBound(0)
            f1.posiciona(casos(i, 0))
            Dim abierta As Type = Nothing
            If TypeOf casos(i, 2) Is Type Then AlAbrir(Sub(d)
                                                           abierta = d.GetType()
                                                           d.Close()
                                                       End Sub)
            CType(casos(i, 1), Button).PerformClick()
            If TypeOf casos(i, 2) Is Type Then
                Assert.Equal(casos(i, 2), abierta)
            Else
                Assert.True(CType(casos(i, 2), GroupBox).Visible, CType(casos(i, 1), Button).Name)
            End If
        Next
    End Sub

    <Fact>
    Public Sub LosDatosDelHotelConLogoYGestHotelSeGuardanAunqueElRegistroLosRechace()
        Dim f1 As Form1 = Arranca()
        Dim logo As String = IO.Path.Combine(Application.StartupPath, "logo.jpg")
        Using imagen As New Drawing.Bitmap(20, 10)
            imagen.Save(logo, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        f1.btnCfg.PerformClick()
        AlAbrir(Sub(f)
                    Dim h As frmHotel = DirectCast(f, frmHotel)
                    ' Sin datos: se rechaza.
                    h.cmdOk.PerformClick()
                    h.txtCIF.Text = "B12345678" : h.txtNombre.Text = "Hotel Sol" : h.txtDireccion.Text = "Calle Mayor 1"
                    h.txtCP.Text = "29001" : h.txtPoblacion.Text = "Málaga" : h.txtPais.Text = "España" : h.txtTlf.Text = "952000000"
                    ' El logotipo se elige en el diálogo de ficheros que abre el icono.
                    AlAbrir(Sub(d)
                                For Each c As Control In d.Controls
                                    If TypeOf c Is ComboBox AndAlso c.Text = "" Then c.Text = logo
                                Next
                                For Each c As Control In d.Controls
                                    If c.Text = "Open" Then CType(c, Button).PerformClick()
                                Next
                            End Sub)
                    Dispara(h.PictureBox1, "OnClick")
                    h.chkGesthotel.Checked = True
                    h.cmdOk.PerformClick()
                End Sub)
        f1.btnHotel.PerformClick()
        Assert.Equal(New String() {Texto(102)}, Mensajes.ToArray())
        Assert.Equal("Hotel Sol", Valor("SELECT Nombre FROM CFG"))
        Assert.Equal(logo, Valor("SELECT Logo FROM CFG"))
        ' Las tarjetas lo toman; el servidor de registro no aceptó el aviso de instalación.
        Assert.True(xgestHotel)
        Assert.True(IsDBNull(Valor("SELECT fechaNotificacion FROM Seg")))
        Dim imagenVista As Boolean
        AlAbrir(Sub(f)
                    imagenVista = DirectCast(f, frmHotel).pbLogo.Image IsNot Nothing
                    f.Close()
                End Sub)
        f1.btnHotel.PerformClick()
        Assert.True(imagenVista)
    End Sub

    <Fact>
    Public Sub UnaHabitacionSeDaDeAltaSeCambiaSeEligeEnLaListaYSeBorra()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        Dim elegida As String = "", vaciaActiva As Boolean = True
        AlAbrir(Sub(f)
                    Dim r As frmRoom = DirectCast(f, frmRoom)
                    vaciaActiva = r.ListaHab.Enabled
                    ' Sin habitaciones propone la 101; borrada, se da otra vez de alta; Nuevo da la siguiente.
                    r.cmdOk.PerformClick()
                    Respuestas.Enqueue(DialogResult.Yes)
                    r.Button2.PerformClick()
                    r.cmdOk.PerformClick()
                    r.Button1.PerformClick()
                    r.txtPlanta.Text = ""
                    r.cmdOk.PerformClick()
                    r.txtPlanta.Text = "2"
                    r.cmbEstado.SelectedIndex = 3
                    r.cmdOk.PerformClick()
                    r.ListaHab.CurrentCell = New DataGridCell(1, 0)
                    Dispara(r.ListaHab, "OnClick")
                    elegida = r.txtNumero.Text & " " & r.cmbEstado.Text
                    r.txtZona.Text = "Norte"
                    r.cmdOk.PerformClick()
                    ' Elegida la 102 en la lista, el número de otra que ya existe la cambia.
                    r.ListaHab.CurrentCell = New DataGridCell(1, 0)
                    Dispara(r.ListaHab, "OnClick")
                    r.txtNumero.Text = "101"
                    r.cmdOk.PerformClick()
                    r.ListaHab.CurrentCell = New DataGridCell(0, 0)
                    Dispara(r.ListaHab, "OnClick")
                    Respuestas.Enqueue(DialogResult.Yes)
                    r.Button2.PerformClick()
                    r.Close()
                End Sub)
        f1.btnRoom.PerformClick()
        ' La lista vacía no se puede pulsar.
        Assert.False(vaciaActiva)
        Assert.Equal(New String() {Texto(100), Texto(102), Texto(100)}, Mensajes.ToArray())
        Assert.Equal("102 " & Texto(281), elegida)
        actualiza("SELECT Numero, Planta, Zona, Estado FROM Habitacion")
        Assert.Equal(1, dbDataSet.Tables(0).Rows.Count)
        Assert.Equal(New Object() {102L, "2", "Norte", 3L}, dbDataSet.Tables(0).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub UnCargoConStockSeDaDeAltaEnUnaInstalacionNueva()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        AlAbrir(Sub(f)
                    Dim p As frmProducts = DirectCast(f, frmProducts)
                    p.cmdOk.PerformClick()
                    p.txtCodigo.Text = "MIN" : p.txtDes.Text = "Agua" : p.txtPrecio.Text = "1,5"
                    p.chkControlStock.Checked = True
                    p.txtStock.Text = "24"
                    p.cmdOk.PerformClick()
                End Sub)
        f1.btnProd.PerformClick()
        Assert.Equal(New String() {Texto(102)}, Mensajes.ToArray())
        actualiza("SELECT id, Codigo, Nombre, Precio, IVA, ControlaStocks, Stock FROM Cargos")
        Assert.Equal(New Object() {1L, "MIN", "Agua", 1.5, 10.0, True, 24.0}, dbDataSet.Tables(0).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub ElStockQueSeVeEsElDelCargoMostrado()
        Dim f1 As Form1 = Arranca()
        Ejecomand("INSERT INTO Cargos (id, Codigo, Nombre, Precio, IVA, ControlaStocks, Stock) VALUES (1, 'A', 'Agua', 1, 10, 1, 5), (2, 'B', 'Vino', 9, 10, 1, 8)")
        f1.btnCfg.PerformClick()
        Dim buscado As String = "", nuevo As String = "", marcado As String = ""
        AlAbrir(Sub(f)
                    Dim p As frmProducts = DirectCast(f, frmProducts)
                    ' El segundo de la lista de cargos, que también lleva stock.
                    AlAbrir(Sub(lista)
                                CType(lista.Controls("dgLista"), DataGrid).CurrentCell = New DataGridCell(1, 0)
                                CType(lista.Controls("cmdOk"), Button).PerformClick()
                            End Sub)
                    p.cmdBuscar.PerformClick()
                    buscado = p.txtStock.Text
                    ' Uno nuevo empieza sin control de stock; al marcarlo, con 0.
                    p.cmdAdd.PerformClick()
                    nuevo = p.chkControlStock.Checked & " " & p.txtStock.Text
                    p.chkControlStock.Checked = True
                    marcado = p.txtStock.Text
                    p.Close()
                End Sub)
        f1.btnProd.PerformClick()
        Assert.Equal("8", buscado)
        Assert.Equal("False 0", nuevo)
        Assert.Equal("0", marcado)
    End Sub

    <Fact>
    Public Sub LosTiposDeIvaSeDanDeAltaCambianYBorranYLosEligenLosCargos()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        f1.btnFactura.PerformClick()
        Dim listas As String = ""
        AlAbrir(Sub(f)
                    Dim v As frmIVA = DirectCast(f, frmIVA)
                    v.Button1.PerformClick()
                    v.txtPorc.Text = "21" : v.txtDes.Text = ""
                    v.cmdOk.PerformClick()
                    v.txtDes.Text = "General"
                    v.cmdOk.PerformClick()
                    ' La lista vuelve al primero (10 %), que pasa a ser del 4 %; se borra el del 21 %.
                    v.txtPorc.Text = "4"
                    v.cmdOk.PerformClick()
                    v.ListaHab.CurrentCell = New DataGridCell(1, 0)
                    Dispara(v.ListaHab, "OnClick")
                    Respuestas.Enqueue(DialogResult.Yes)
                    v.Button2.PerformClick()
                    ' Borrado también el último, la lista vacía no se puede pulsar; se da otra vez de alta.
                    Respuestas.Enqueue(DialogResult.Yes)
                    v.Button2.PerformClick()
                    listas = v.ListaHab.Enabled & " "
                    v.Button1.PerformClick()
                    v.txtPorc.Text = "4"
                    v.cmdOk.PerformClick()
                    listas &= v.ListaHab.Enabled
                    v.Close()
                End Sub)
        f1.btnIva.PerformClick()
        Assert.Equal("False True", listas)
        Assert.Contains(Texto(102), Mensajes)
        f1.btnAtras111.PerformClick()
        Dim tipos As New List(Of String)
        AlAbrir(Sub(f)
                    For Each t As Object In DirectCast(f, frmProducts).cbIVA.Items
                        tipos.Add(CStr(t))
                    Next
                    f.Close()
                End Sub)
        f1.btnProd.PerformClick()
        Assert.Equal(New String() {"4"}, tipos.ToArray())
    End Sub

    <Fact>
    Public Sub LasSeriesYLosContadoresDeFacturacionLosTomaLaFactura()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        f1.btnFactura.PerformClick()
        AlAbrir(Sub(f)
                    Dim d As frmfacturacion = DirectCast(f, frmfacturacion)
                    d.txtSerie.Text = ""
                    d.cmdOk.PerformClick()
                    d.txtSerie.Text = "F" : d.txtconta1.Text = "siete"
                    d.cmdOk.PerformClick()
                    d.txtconta1.Text = "7"
                    d.cmdOk.PerformClick()
                End Sub)
        f1.btnDatosFactura.PerformClick()
        Assert.Equal(New String() {Texto(102), Texto(108)}, Mensajes.ToArray())
        Dim serie As String = ""
        Abre(New frmSerie, Sub(s)
                               serie = DirectCast(s, frmSerie).btnSerie1.Text
                               DirectCast(s, frmSerie).btnSerie1.PerformClick()
                           End Sub)
        Assert.Equal(Texto(43) & " F", serie)
        Assert.Equal(7L, buscaNumFactura())
    End Sub

    <Fact>
    Public Sub OtroIdiomaCambiaLaVentanaPrincipalYSigueAlVolverAArrancar()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        AlAbrir(Sub(f)
                    Dim i As frmIdiomas = DirectCast(f, frmIdiomas)
                    i.rbtIngles.PerformClick()
                    i.cmdOk.PerformClick()
                End Sub)
        f1.btnIdioma.PerformClick()
        Assert.Equal(lanDs.Tables(0).Rows(165).Item("EN"), f1.btnCfg.Text)
        f1.Close()
        Assert.Equal(lanDs.Tables(0).Rows(165).Item("EN"), Rearranca().btnCfg.Text)
        Assert.Equal("EN", idioma)
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraLaVersionYElNumeroDeRegistro()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        Dim version As String = "", registro As String = "", codigoEditable As Boolean
        AlAbrir(Sub(f)
                    Dim a As frmacerca = DirectCast(f, frmacerca)
                    version = a.lblversion.Text : registro = a.lblReg.Text : codigoEditable = a.txtReg.Enabled
                    a.Button2.PerformClick()
                End Sub)
        f1.btnAcerca.PerformClick()
        Assert.Equal(versionText, version)
        Assert.Equal(Valor("SELECT codRegistro FROM Seg"), registro)
        Assert.True(codigoEditable)
    End Sub

    <Fact>
    Public Sub ElNumeroDeRegistroTomaSusNueveCifrasDelAzar()
        Dim numeros As New List(Of String)
        For i As Integer = 1 To 3
            Dim f1 As Form1 = Arranca()
            f1.btnCfg.PerformClick()
            Pulsa(f1.btnAcerca, Sub(f) numeros.Add(DirectCast(f, frmacerca).lblReg.Text))
            f1.Close()
        Next
        ' Con las dos últimas cifras del azar, no acaban las tres en 00.
        Assert.All(numeros, Sub(n) Assert.Matches("^[1-9][0-9]{8}$", n))
        Assert.False(numeros.TrueForAll(Function(n) n.EndsWith("00")))
    End Sub

    <Fact>
    Public Sub UnUsuarioNuevoEmpiezaSinNingunPermisoMarcado()
        Dim f1 As Form1 = Arranca()
        f1.btnCfg.PerformClick()
        Pulsa(f1.btnUsers, Sub(f)
                               Dim u As frmUsers = DirectCast(f, frmUsers)
                               u.Button1.PerformClick()
                               u.txtNombre.Text = "recepcion"
                               u.cmdOk.PerformClick()
                           End Sub)
        Assert.Equal("00000000", Valor("SELECT permisos FROM Usuarios WHERE nombre='recepcion'"))
    End Sub

    <Fact>
    Public Sub QuinceDiasAntesDeAcabarLaPruebaSeAvisaYElProgramaSigue()
        Arranca().Close()
        Ejecomand("UPDATE Seg SET fechaInstalacion=? WHERE id=1", Today.AddDays(-50))
        Dim f1 As Form1 = Rearranca()
        Assert.Equal(New String() {Texto(143)}, Mensajes.ToArray())
        Assert.True(f1.grupo1.Visible)
    End Sub
End Class
