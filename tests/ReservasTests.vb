Option Strict Off
Option Explicit On

''' <summary>
''' El planning, la ficha de la reserva, el cambio de habitación y los cargos de una habitación,
''' abiertos como los abre el programa (las casillas del planning, los botones de la ficha y los
''' de la pantalla principal); se mira lo que queda en la base de datos.
''' </summary>
Public Class ReservasTests

    ''' <summary>
    ''' Instalación nueva con las habitaciones 101 y 102, un cliente y el cargo CENA; la pantalla
    ''' principal muestra los botones de gestión.
    ''' </summary>
    Private Function Prepara() As Form1
        Prepara = Arranca()
        Prepara.btnGestion.PerformClick()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1)")
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '12345678Z', 'Juan', 'Pérez')")
        Ejecomand("INSERT INTO Cargos (id, Codigo, Nombre, Precio, IVA) VALUES (1, 'CENA', 'Cena', 20, 10)")
    End Function

    ''' <summary>Una estancia guardada, con una fila de DiasReservados por noche.</summary>
    Private Sub Estancia(ByVal id As Long, ByVal hab As Integer, ByVal entrada As Date, ByVal noches As Integer, Optional ByVal facturada As Boolean = False)
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, NumAdultos, Regimen, Contrato, Facturada, Factura, TextoSerie) " & _
                  "VALUES (?, ?, ?, ?, ?, '12345678Z', 1, 'AD', 'Directo', ?, '-', '-')", id, hab, Today, entrada, entrada.AddDays(noches), facturada)
        For i As Integer = 0 To noches - 1
            Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Regimen, Estado) VALUES (?, ?, ?, 'AD', 1)", hab, entrada.AddDays(i), id)
        Next
    End Sub

    ''' <summary>La ficha de una reserva guardada, como la abre el planning en un día ocupado.</summary>
    Private Function Ficha(ByVal id As Long, ByVal hab As String) As frmReserva
        NuevaReserva = False
        HabitacionSelec = hab
        Ficha = New frmReserva
        Ficha.ReservaHeredada = id
        Ficha.Show()
    End Function

    ''' <summary>Una reserva nueva, como la abre el planning en un día libre.</summary>
    Private Shared Function Abierta(ByVal hab As String, ByVal entrada As Date) As frmReserva
        NuevaReserva = True
        HabitacionSelec = hab
        Abierta = New frmReserva
        borraFicha(Abierta)
        Abierta.txtFechaIn.Text = entrada.ToShortDateString
        Abierta.Show()
    End Function

    ''' <summary>Una reserva nueva y Aceptar.</summary>
    Private Sub Nueva(ByVal hab As String, ByVal entrada As Date, ByVal noches As Integer, ByVal regimen As String)
        Dim f As frmReserva = Abierta(hab, entrada)
        Rellena(f, noches, regimen)
        f.Button3.PerformClick()
    End Sub

    Private Shared Sub Rellena(ByVal f As frmReserva, ByVal noches As Integer, ByVal regimen As String)
        f.txtEstancia.Text = noches
        Dispara(f.txtEstancia, "OnLostFocus")
        f.txtCIF.Text = "12345678Z"
        f.txtNombre.Text = "Juan"
        f.cmbTipoCli.SelectedIndex = 0
        f.cbRegimen.Text = regimen
    End Sub

    ''' <summary>La casilla del planning de esa habitación y ese día del mes que se ve.</summary>
    Private Shared Function Casilla(ByVal planning As Form, ByVal hab As String, ByVal dia As Integer) As Control
        For Each c As Control In planning.Controls
            If c.Name = "HAB" & hab AndAlso TypeOf c Is TextBox AndAlso c.Location.X = 60 + (dia - 1) * 25 Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>Los números de habitación de la página del planning que se ve.</summary>
    Private Shared Function Habitaciones(ByVal planning As Form) As String
        Habitaciones = ""
        For Each c As Control In planning.Controls
            If c.Name = "HAB" AndAlso c.Location.X = 15 Then Habitaciones &= c.Text & " "
        Next
    End Function

    <Fact>
    Public Sub UnDiaLibreDelPlanningSeReservaYSeVeTrasVolverAArrancar()
        Dim principal As Form1 = Prepara()
        Dim libre, ocupada As Drawing.Color
        AlAbrir(Sub(p)
                    libre = Casilla(p, "101", Today.Day).BackColor
                    AlAbrir(Sub(f)
                                Rellena(DirectCast(f, frmReserva), 3, "AD")
                                DirectCast(f, frmReserva).Button3.PerformClick()
                            End Sub)
                    Dispara(Casilla(p, "101", Today.Day), "OnClick")
                    ocupada = Casilla(p, "101", Today.Day).BackColor
                    p.Close()
                End Sub)
        EnCultura("de-DE", Sub() principal.btnPlanning.PerformClick())
        Assert.Equal(Drawing.Color.GreenYellow.ToArgb, libre.ToArgb)
        Assert.NotEqual(Drawing.Color.GreenYellow.ToArgb, ocupada.ToArgb)

        ' El programa vuelve a arrancar sobre la misma base de datos.
        Dim otra As Form1 = Rearranca()
        otra.btnGestion.PerformClick()
        Dim reserva As String = "", salida As String = "", cif As String = ""
        AlAbrir(Sub(p)
                    AlAbrir(Sub(f)
                                Dim r As frmReserva = DirectCast(f, frmReserva)
                                reserva = r.lblReserva.Text : salida = r.txtFechaOut.Text : cif = r.txtCIF.Text
                                r.Close()
                            End Sub)
                    Dispara(Casilla(p, "101", Today.Day), "OnClick")
                    p.Close()
                End Sub)
        otra.btnPlanning.PerformClick()
        Assert.Equal("1", reserva)
        Assert.Equal(Today.AddDays(3), CDate(salida))
        Assert.Equal("12345678Z", cif)
        Assert.Equal(3L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE NumReserva=1 AND Habitacion=101"))
        ' El cliente ya estaba en la base de datos y no se repite.
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM Clientes"))
    End Sub

    <Fact>
    Public Sub ElPlanningPasaDePaginaYDeMes()
        Dim principal As Form1 = Prepara()
        For n As Integer = 103 To 110
            Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (?, 1)", n)
        Next
        ' Diez habitaciones a diez por página: una sola página.
        Dim siguiente As Boolean
        AlAbrir(Sub(p)
                    siguiente = DirectCast(p, frmPlanning).cmdAdd.Enabled
                    p.Close()
                End Sub)
        principal.btnPlanning.PerformClick()
        Assert.False(siguiente)

        For n As Integer = 111 To 120
            Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (?, 1)", n)
        Next
        Dim segunda As String = "", otraMas As Boolean, mes As String = "", anio As String = "", liberada As Boolean
        AlAbrir(Sub(f)
                    Dim p As frmPlanning = DirectCast(f, frmPlanning)
                    p.cmdAdd.PerformClick()
                    segunda = Habitaciones(p) : otraMas = p.cmdAdd.Enabled
                    ' La casilla que se quita al pasar de mes deja su ventana.
                    Dim casilla1 As Control = Casilla(p, "111", 1)
                    p.btnAdelante.PerformClick()
                    mes = p.txtMes.Text : anio = p.txtNumAnio.Text : liberada = casilla1.IsDisposed
                    p.Close()
                End Sub)
        EnCultura("en-US", Sub() principal.btnPlanning.PerformClick())
        Assert.Equal("111 112 113 114 115 116 117 118 119 120 ", segunda)
        Assert.False(otraMas)
        Assert.Equal(nombreMes(Today.AddMonths(1).Month), mes)
        Assert.Equal(CStr(Today.AddMonths(1).Year), anio)
        Assert.True(liberada)
    End Sub

    ''' <summary>
    ''' Guardar la reserva no cambia los datos del cliente que la ficha no muestra; lo que se
    ''' escribe del cliente en ella sí llega a su ficha.
    ''' </summary>
    <Fact>
    Public Sub UnaReservaCambiaDeNochesSinRehacerASuCliente()
        Prepara()
        Ejecomand("UPDATE Clientes SET TipoDoc='Pasaporte', FechaNacimiento='19800505', Nacionalidad='ESPAÑOLA', Sexo='F', Observaciones='Alérgico'")
        Estancia(5, 101, Today.AddDays(10), 3)
        Dim f As frmReserva = Ficha(5, "101")
        f.txtEstancia.Text = "5"
        Dispara(f.txtEstancia, "OnLostFocus")
        f.Button3.PerformClick()
        Assert.Equal(Today.AddDays(15), CDate(Valor("SELECT FechaOut FROM Reservas WHERE ID=5")))
        Assert.Equal(5L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE NumReserva=5"))
        actualiza("SELECT TipoDoc, FechaNacimiento, Nacionalidad, Sexo FROM Clientes")
        Assert.Equal(New Object() {"Pasaporte", "19800505", "ESPAÑOLA", "F"}, dbDataSet.Tables(0).Rows(0).ItemArray)
        f = Ficha(5, "101")
        f.txtTlf.Text = "600111222"
        f.Button3.PerformClick()
        actualiza("SELECT Telefono, TipoDoc, FechaNacimiento, Nacionalidad, Sexo, Observaciones FROM Clientes")
        Assert.Equal(New Object() {"600111222", "Pasaporte", "19800505", "ESPAÑOLA", "F", "Alérgico"}, dbDataSet.Tables(0).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub UnaReservaSeBorra()
        Prepara()
        Estancia(5, 101, Today.AddDays(10), 3)
        Ficha(5, "101").Button6.PerformClick()
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM Reservas"))
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM DiasReservados"))
    End Sub

    <Fact>
    Public Sub LosCargosDeLaReservaSeApuntanEnSuHabitacion()
        Prepara()
        ' Una reserva aún sin guardar también abre sus cargos.
        Dim abiertos As Boolean
        Dim nueva As frmReserva = Abierta("101", Today)
        AlAbrir(Sub(f)
                    abiertos = DirectCast(f, frmCargos).txtCodigo.Enabled
                    f.Close()
                End Sub)
        nueva.Button1.PerformClick()
        nueva.Close()
        Assert.True(abiertos)
        Estancia(5, 101, Today.AddDays(-1), 3)
        AlAbrir(Sub(f)
                    Dim c As frmCargos = DirectCast(f, frmCargos)
                    c.txtCodigo.Text = "cena"
                    Dispara(c.txtCodigo, "OnValidated")
                    c.txtQty.Text = "2"
                    Dispara(c.txtQty, "OnValidated")
                    c.cmdAdd.PerformClick()
                    c.Close()
                End Sub)
        Ficha(5, "101").Button1.PerformClick()
        actualiza("SELECT Reserva, Habitacion, Cargo, Cantidad, Importe FROM LineasCargo")
        Assert.Equal(New Object() {5L, 101L, "CENA", 2.0, 44.0}, dbDataSet.Tables(0).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub LosCargosDeUnaHabitacionSeApuntanCambianYQuitanDesdeLaPantallaPrincipal()
        Dim principal As Form1 = Prepara()
        Estancia(5, 102, Today.AddDays(-1), 3)
        Dim habilitados As Boolean, cantidades As New List(Of Object)
        AlAbrir(Sub(f)
                    Dim c As frmCargos = DirectCast(f, frmCargos)
                    c.txtHab.Text = "102"
                    Dispara(c.txtHab, "OnValidated")
                    habilitados = c.txtCodigo.Enabled And c.txtQty.Enabled And c.txtPrecio.Enabled
                    c.txtCodigo.Text = "CENA"
                    Dispara(c.txtCodigo, "OnValidated")
                    Dispara(c.txtQty, "OnValidated")
                    c.cmdAdd.PerformClick()
                    cantidades.Add(Valor("SELECT Cantidad FROM LineasCargo WHERE Reserva=5"))
                    ' Doble clic en la línea, otra cantidad y Añadir: se cambia la línea.
                    Dispara(c.dgLineas, "OnDoubleClick")
                    c.txtQty.Text = "3"
                    Dispara(c.txtQty, "OnValidated")
                    c.cmdAdd.PerformClick()
                    cantidades.Add(Valor("SELECT SUM(Cantidad) FROM LineasCargo WHERE Reserva=5"))
                    Dispara(c.dgLineas, "OnDoubleClick")
                    c.cmdRemove.PerformClick()
                    cantidades.Add(Valor("SELECT COUNT(*) FROM LineasCargo"))
                    c.Close()
                End Sub)
        principal.btnCargos.PerformClick()
        Assert.True(habilitados)
        Assert.Equal(New Object() {1.0, 3.0, 0L}, cantidades.ToArray())
    End Sub

    <Fact>
    Public Sub ElCambioDeHabitacionPasaLasNochesQueQuedan()
        Dim principal As Form1 = Prepara()
        Estancia(5, 101, Today.AddDays(-1), 3)
        Ejecomand("INSERT INTO LineasCargo (Reserva, Linea, Habitacion, Cargo, Cantidad) VALUES (5, 10, 101, 'CENA', 1)")
        AlAbrir(Sub(p)
                    ' Un día libre no tiene reserva que cambiar.
                    Dispara(Casilla(p, "102", Today.Day), "OnClick")
                    AlAbrir(Sub(f)
                                ' La única habitación libre es la 102; la pregunta se contesta que sí.
                                DirectCast(f, frmcambio).cmdOk.PerformClick()
                            End Sub)
                    Dispara(Casilla(p, "101", Today.Day), "OnClick")
                    p.Close()
                End Sub)
        EnCultura("de-DE", Sub() principal.btnReserva.PerformClick())
        Assert.Equal(Texto(204), Mensajes(0))
        actualiza("SELECT NumHab, CambioHab, HabAnterior FROM Reservas WHERE ID=5")
        Assert.Equal(New Object() {102L, True, 101L}, dbDataSet.Tables(0).Rows(0).ItemArray)
        Assert.Equal(101L, Valor("SELECT Habitacion FROM DiasReservados WHERE DiaReservado=?", Today.AddDays(-1)))
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE Habitacion=102"))
        Assert.Equal(102L, Valor("SELECT Habitacion FROM LineasCargo"))
    End Sub

    <Fact>
    Public Sub SoloUnaReservaFacturadaLiberaLaHabitacion()
        Prepara()
        Estancia(5, 101, Today.AddDays(-3), 3)
        Estancia(6, 102, Today.AddDays(-3), 3, True)
        Ficha(5, "101").btnLibera.PerformClick()
        Ficha(6, "102").btnLibera.PerformClick()
        Assert.Equal(New String() {Texto(275)}, Mensajes.ToArray())
        Assert.Equal(3L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE Estado=1"))
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE NumReserva=6 AND Estado=1"))
        Assert.Equal(3L, Valor("SELECT Estado FROM Habitacion WHERE Numero=102"))
        Assert.Equal(0L, Valor("SELECT Estado FROM Habitacion WHERE Numero=101"))
    End Sub

    <Fact>
    Public Sub UnaReservaNuevaSinHabitacionNiRegimenOEnNochesOcupadasNoSeGuardaPeroSiLaQueSaleCuandoEntraOtra()
        Prepara()
        Estancia(5, 101, Today.AddDays(10), 3)
        Nueva("", Today.AddDays(5), 3, "AD")
        Nueva("101", Today.AddDays(5), 3, "")
        Nueva("101", Today.AddDays(8), 3, "AD")
        Assert.Equal(New String() {Texto(102), Texto(102), Texto(110)}, Mensajes.ToArray())
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM Reservas"))
        ' Sale el día que entra la 5: esa noche no la ocupa.
        Nueva("101", Today.AddDays(5), 5, "AD")
        Assert.Equal(3, Mensajes.Count)
        Assert.Equal(5L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE NumReserva<>5"))
    End Sub

    <Fact>
    Public Sub UnCambioDeFechasRechazadoDejaLaReservaComoEstaba()
        Prepara()
        Estancia(5, 101, Today.AddDays(10), 3)
        Estancia(6, 101, Today.AddDays(13), 2)
        Dim f As frmReserva = Ficha(5, "101")
        f.txtEstancia.Text = "4"
        Dispara(f.txtEstancia, "OnLostFocus")
        f.Button3.PerformClick()
        f.txtFechaIn.Text = Today.AddDays(-1).ToShortDateString
        f.Button3.PerformClick()
        Assert.Equal(New String() {Texto(110), Texto(111)}, Mensajes.ToArray())
        Assert.Equal(3L, Valor("SELECT COUNT(*) FROM DiasReservados WHERE NumReserva=5"))
        Assert.Equal(Today.AddDays(13), CDate(Valor("SELECT FechaOut FROM Reservas WHERE ID=5")))
    End Sub

    ''' <summary>Ni desde su ficha ni desde los cargos de la pantalla principal.</summary>
    <Fact>
    Public Sub UnaReservaFacturadaNoSeCambiaNiTomaCargosNiSeBorra()
        Dim principal As Form1 = Prepara()
        Estancia(5, 101, Today.AddDays(-1), 3, True)
        Dim f As frmReserva = Ficha(5, "101")
        f.Button3.PerformClick()
        f.Button1.PerformClick()
        f.Button6.PerformClick()
        Dim habilitado As Boolean = True
        Pulsa(principal.btnCargos, Sub(c)
                                       DirectCast(c, frmCargos).txtHab.Text = "101"
                                       Dispara(DirectCast(c, frmCargos).txtHab, "OnValidated")
                                       habilitado = DirectCast(c, frmCargos).txtCodigo.Enabled
                                   End Sub)
        Assert.Equal(New String() {Texto(182), Texto(113), Texto(114), Texto(113)}, Mensajes.GetRange(0, 4).ToArray())
        Assert.False(habilitado)
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM Reservas"))
    End Sub

    <Fact>
    Public Sub NoSeBorraUnaReservaConCargosNiUnaYaEmpezada()
        Prepara()
        Estancia(5, 101, Today.AddDays(10), 3)
        Estancia(6, 102, Today.AddDays(-1), 3)
        Ejecomand("INSERT INTO LineasCargo (Reserva, Linea, Habitacion, Cargo, Cantidad) VALUES (5, 10, 101, 'CENA', 1)")
        Ficha(5, "101").Button6.PerformClick()
        Ficha(6, "102").Button6.PerformClick()
        Assert.Equal(New String() {Texto(115), Texto(116)}, Mensajes.ToArray())
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM Reservas"))
        Assert.Equal(6L, Valor("SELECT COUNT(*) FROM DiasReservados"))
    End Sub
End Class
