Option Strict Off
Option Explicit On

''' <summary>
''' Reglas de las utilidades de General que ninguna otra prueba sostiene, a través de las
''' pantallas que las usan: el DNI escrito sin letra, las fechas guardadas como texto que se
''' muestran de nuevo, los números con punto, las habitaciones libres para un cambio y la
''' habitación de unos cargos.
''' </summary>
Public Class ReglasTests

    <Fact>
    Public Sub UnDNISinLetraSeCompletaConSuLetraYOtroDocumentoQuedaComoSeEscribe()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '01234567L', 'Juan', 'Pérez'), (2, 'X1234567L', 'Anne', 'Smith')")
        ' Una reserva nueva, como la abre el planning en un día libre.
        NuevaReserva = True
        HabitacionSelec = "101"
        Dim r As New frmReserva
        borraFicha(r)
        r.txtFechaIn.Text = Today.ToShortDateString
        r.Show()
        Dim vistos As New List(Of String)
        ' Siete cifras se completan a ocho con su letra; un pasaporte queda como se escribe, en
        ' mayúsculas. Con el documento se encuentra el cliente.
        For Each escrito As String In New String() {"1234567", "x1234567l"}
            r.txtCIF.Text = escrito
            Dispara(r.txtCIF, "OnValidated")
            vistos.Add(r.txtCIF.Text & " " & r.txtNombre.Text)
        Next
        r.Close()
        Assert.Equal(New String() {"01234567L Juan", "X1234567L Anne"}, vistos.ToArray())
    End Sub

    <Fact>
    Public Sub LasFechasDeUnClienteSeVenComoFechasYSeGuardanIgual()
        Arranca()
        ' Como las guardan la reserva y el parte: yyyyMMdd.
        Ejecomand("INSERT INTO Clientes (ID, CIF, TipoDoc, Nombre, Apellidos, FechaExpedicion, FechaNacimiento) VALUES (1, '12345678Z', 'DNI', 'Juan', 'Pérez', '20200215', '19800503')")
        Dim vistas As String = ""
        Abre(New frmCustomers, Sub(f)
                                   Dim c As frmCustomers = DirectCast(f, frmCustomers)
                                   vistas = c.txtFechaExp.Text & " " & c.txtFechaNac.Text
                                   c.cmdOk.PerformClick()
                                   c.Close()
                               End Sub)
        Assert.Equal(New Date(2020, 2, 15).ToShortDateString & " " & New Date(1980, 5, 3).ToShortDateString, vistas)
        Assert.Equal("20200215 19800503", Valor("SELECT FechaExpedicion || ' ' || FechaNacimiento FROM Clientes WHERE ID=1"))
    End Sub

    <Fact>
    Public Sub UnPorcentajeDeIVAConPuntoDecimalSeGuardaComoConComa()
        Dim principal As Form1 = Arranca()
        principal.btnCfg.PerformClick()
        principal.btnFactura.PerformClick()
        AlAbrir(Sub(f)
                    Dim v As frmIVA = DirectCast(f, frmIVA)
                    v.Button1.PerformClick()
                    v.txtPorc.Text = "21.5"
                    v.txtDes.Text = "General"
                    v.cmdOk.PerformClick()
                    v.Close()
                End Sub)
        principal.btnIva.PerformClick()
        Assert.Equal(21.5, Valor("SELECT Porcentajeiva FROM TipoIVA WHERE caption='General'"))
    End Sub

    <Fact>
    Public Sub ElCambioDeHabitacionOfreceLaQueEntraElDiaDeSalidaYLaLiberadaPeroNoLaOcupadaYSinNingunaNoCambia()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1), (103, 1), (104, 1)")
        ' La reserva 5 ocupa la 101 de ayer a pasado mañana: quedan las noches de hoy y mañana.
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, Factura) VALUES (5, 101, ?, ?, ?, '12345678Z', '-')", Today, Today.AddDays(-1), Today.AddDays(2))
        ' La 102 se ocupa desde pasado mañana; la noche de mañana de la 103 se liberó; la 104 está ocupada mañana.
        Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (102, ?, 6, 1), (103, ?, 7, 0), (104, ?, 8, 1)", Today.AddDays(2), Today.AddDays(1), Today.AddDays(1))
        ' Como la abre el planning al pulsar en una noche de la reserva.
        Dim cambio As New frmcambio
        borraFicha(cambio)
        cambio.txtReserva.Text = "5"
        cambio.txtNumHab.Text = "101"
        Dim ofrecidas As New List(Of String)
        Abre(cambio, Sub(f)
                         For Each fila As DataRow In CType(cambio.dgCambio.DataSource, DataTable).Rows
                             ofrecidas.Add(CStr(fila(0)))
                         Next
                         f.Close()
                     End Sub)
        Assert.Equal(New String() {"102", "103"}, ofrecidas.ToArray())
        ' Con la 102 y la 103 ocupadas hoy no queda ninguna: Aceptar no cambia nada.
        Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (102, ?, 9, 1), (103, ?, 9, 1)", Today, Today)
        cambio = New frmcambio
        borraFicha(cambio)
        cambio.txtReserva.Text = "5"
        cambio.txtNumHab.Text = "101"
        Abre(cambio, Sub(f) DirectCast(f, frmcambio).cmdOk.PerformClick())
        Assert.Equal(101L, Valor("SELECT NumHab FROM Reservas WHERE ID=5"))
    End Sub

    <Fact>
    Public Sub NoSeApuntanCargosAUnaHabitacionQueNoExisteNiAUnaSinEstanciaHoy()
        Dim principal As Form1 = Arranca()
        principal.btnGestion.PerformClick()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        ' La 101 solo está reservada la semana que viene.
        Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (101, ?, 5, 1)", Today.AddDays(7))
        Dim habilitados As Boolean = True, avisos() As String = Nothing
        AlAbrir(Sub(f)
                    Dim c As frmCargos = DirectCast(f, frmCargos)
                    For Each hab As String In New String() {"999", "101"}
                        c.txtHab.Text = hab
                        Dispara(c.txtHab, "OnValidated")
                    Next
                    habilitados = c.txtCodigo.Enabled
                    avisos = Mensajes.ToArray()
                    c.Close()
                End Sub)
        principal.btnCargos.PerformClick()
        Assert.Equal(New String() {Texto(91), Texto(90)}, avisos)
        Assert.False(habilitados)
    End Sub
End Class
