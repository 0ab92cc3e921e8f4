Option Strict Off
Option Explicit On

''' <summary>
''' Los partes de viajeros (frmParte, desde la reserva), el fichero para la policía
''' (frmPartesPolicia, desde su casilla) y sus datos de envío (frmCfgPartes).
''' </summary>
Public Class PoliciaTests

    ''' <summary>La reserva 5 de la habitación 101, de Juan Pérez Ruiz, para adultos personas.</summary>
    Private Shared Sub Reserva(ByVal adultos As Integer)
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos, Apellidos2, Estado) VALUES (1, '12345678Z', 'Juan', 'Pérez', 'Ruiz', 'ESPAÑA')")
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, NumAdultos, Factura, Contrato, Regimen) VALUES (5, 101, ?, ?, ?, '12345678Z', ?, '-', 'Directo', 'AD')", Today, Today, Today.AddDays(2), adultos)
    End Sub

    ''' <summary>Abre la reserva como el planning un día ocupado y pulsa su botón de partes.</summary>
    Private Shared Sub Partes(ByVal accion As Action(Of frmParte))
        NuevaReserva = False
        HabitacionSelec = "101"
        Dim r As New frmReserva
        r.ReservaHeredada = 5
        Abre(r, Sub(f)
                    AlAbrir(Sub(p) accion(DirectCast(p, frmParte)))
                    r.cmdPartes.PerformClick()
                    f.Close()
                End Sub)
    End Sub

    ''' <summary>Un viajero español y uno extranjero pendientes de envío, y uno ya enviado.</summary>
    Private Shared Sub Viajeros()
        Ejecomand("INSERT INTO PartesViajeros (Reserva, FechaIn, TipoDoc, NumDocEsp, NumDocExt, FechaExp, Nombre, PrimerApellido, SegundoApellido, Sexo, FechaNac, Pais, Enviado) VALUES " & _
                  "(5, '20261215', 'DNI', '12345678Z', ' ', '20200101', 'Juan', 'Pérez', 'Ruiz', 'M', '19800505', 'ESPAÑA', 0), " & _
                  "(5, '20261215', 'Pasaporte', ' ', 'X1234567L', '20200201', 'Anne', 'Smith', '-', 'F', '19700201', 'REINO UNIDO', 0), " & _
                  "(4, '20261201', 'DNI', '11111111H', ' ', '20200101', 'Ana', 'Gil', 'Sanz', 'F', '19900101', 'ESPAÑA', 1)")
    End Sub

    ''' <summary>La carpeta de los ficheros, vacía.</summary>
    Private Shared Function Carpeta() As String
        Carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "partes")
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        IO.Directory.CreateDirectory(Carpeta)
    End Function

    <Fact>
    Public Sub LosViajerosDeUnaReservaSeGuardanUnoTrasOtroYSeRecorren()
        Arranca()
        Reserva(2)
        Dim vistos As New List(Of String)
        Partes(Sub(p)
                   ' El primero viene del cliente de la reserva.
                   p.txtNacionalidad.Text = "ESPAÑOLA" : p.cmbProv.Text = "MADRID"
                   p.cmdOk.PerformClick()
                   ' El segundo empieza sin el país ni la provincia del primero.
                   vistos.Add(p.lblNum.Text & p.txtNombre.Text & p.cmbPais.Text & p.cmbProv.Text)
                   p.cmdTipoDoc.Text = "Pasaporte" : p.txtCIF.Text = "X1234567L"
                   p.txtNombre.Text = "Anne" : p.txtApellidos.Text = "Smith"
                   p.cmbPais.Text = "REINO UNIDO" : p.txtNacionalidad.Text = "BRITÁNICA" : p.rbMujer.Checked = True
                   p.txtFechaExp.Text = New Date(2020, 2, 1).ToShortDateString
                   p.txtFechaNac.Text = New Date(1970, 2, 1).ToShortDateString
                   p.cmdOk.PerformClick()
               End Sub)
        ' Ya enviados a la policía.
        Ejecomand("UPDATE PartesViajeros SET Enviado=1")
        Partes(Sub(p)
                   vistos.Add(p.txtNombre.Text & p.cmbProv.Text)
                   p.btnAdelante.PerformClick()
                   vistos.Add(p.txtNombre.Text & p.cmbProv.Text)
                   ' Un país y una provincia de la lista con apóstrofo.
                   p.cmbPaisRes.Items.Add("CÔTE D'IVOIRE") : p.cmbPaisRes.Text = "CÔTE D'IVOIRE"
                   p.cmbProv.Items.Add("L'ALACANTÍ") : p.cmbProv.Text = "L'ALACANTÍ"
                   Dispara(p.cmbPaisRes, "OnValidated") : Dispara(p.cmbProv, "OnValidated")
                   vistos.Add(p.txtPaisCode.Text & p.txtCodProv.Text)
                   p.btnAtras.PerformClick()
                   vistos.Add(p.txtNombre.Text & p.cmbProv.Text)
                   ' El siguiente viajero, tras guardar uno ya enviado o pasar de uno ya enviado, se puede escribir.
                   p.cmdOk.PerformClick()
                   vistos.Add(p.lblNum.Text & p.txtNombre.Enabled & p.cmbProv.Enabled)
                   p.btnAtras.PerformClick() : p.btnAdelante.PerformClick() : p.btnAdelante.PerformClick()
                   vistos.Add(p.lblNum.Text & p.txtNombre.Enabled & p.cmbProv.Enabled)
                   p.Close()
               End Sub)

        Assert.Equal(New String() {"2", "JuanMADRID", "Anne", "--", "JuanMADRID", "2TrueTrue", "3TrueTrue"}, vistos.ToArray())
        actualiza("SELECT NumDocEsp, NumDocExt, Sexo, FechaNac, Provincia FROM PartesViajeros WHERE Reserva=5 ORDER BY id")
        Assert.Equal(New Object() {"12345678Z", " ", "M", ConvierteFecha(Today), "MADRID"}, dbDataSet.Tables(0).Rows(0).ItemArray)
        Assert.Equal(New Object() {" ", "X1234567L", "F", "19700201", "-"}, dbDataSet.Tables(0).Rows(1).ItemArray)
        ' El viajero nuevo queda como cliente.
        Assert.Equal("Smith Pasaporte", Valor("SELECT Apellidos || ' ' || TipoDoc FROM Clientes WHERE CIF='X1234567L'"))
    End Sub

    <Fact>
    Public Sub UnDNIConOtraLetraOSinNombreNoSeGuarda()
        Arranca()
        Reserva(1)
        ' Un parte anterior del mismo DNI, sin nacionalidad.
        Ejecomand("INSERT INTO PartesViajeros (Reserva, FechaIn, TipoDoc, NumDocEsp, FechaExp, Nombre, PrimerApellido, SegundoApellido, Sexo, FechaNac, Pais, Nacionalidad, Enviado) VALUES " & _
                  "(4, '20261201', 'DNI', '12345678Z', '20200101', 'Juan', 'Pérez', 'Ruiz', 'M', '19800505', 'ESPAÑA', NULL, 1)")
        Dim marca As Drawing.Color
        Partes(Sub(p)
                   p.txtNacionalidad.Text = "ESPAÑOLA"
                   p.txtCIF.Text = "12345678A"
                   p.cmdOk.PerformClick()
                   p.txtCIF.Text = "12345678Z" : p.txtNombre.Text = ""
                   p.cmdOk.PerformClick()
                   marca = p.lblnombre.ForeColor
                   p.Close()
               End Sub)
        Assert.Equal(New String() {Texto(264)}, Mensajes.ToArray())
        Assert.Equal(Drawing.Color.Red, marca)
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM PartesViajeros WHERE Reserva=5"))
    End Sub

    <Fact>
    Public Sub ElFicheroDeLaPoliciaLlevaLosViajerosPendientesYLosDaPorEnviados()
        Dim principal As Form1 = Arranca()
        Viajeros()
        Dim destino As String = Carpeta()
        AlAbrir(Sub(f)
                    Dim partes As frmPartesPolicia = DirectCast(f, frmPartesPolicia)
                    AlAbrir(Sub(c)
                                Dim cfg As frmCfgPartes = DirectCast(c, frmCfgPartes)
                                cfg.txtruta.Text = destino
                                cfg.txtUser.Text = "H290000001"
                                cfg.txtMail.Text = "hotel@example.com"
                                cfg.cmdOk.PerformClick()
                            End Sub)
                    partes.Button2.PerformClick()
                    partes.Button1.PerformClick()
                    ' Pulsado otra vez, no queda nada que enviar.
                    partes.Button1.PerformClick()
                    partes.Close()
                End Sub)
        Dim hora As String = Now.ToString("HHmm")
        principal.btnGestion.PerformClick()
        principal.btnPolicia.PerformClick()

        Assert.Equal(New String() {Texto(201), Texto(247)}, Mensajes.ToArray())
        Assert.Equal(IO.Path.Combine(destino, "H290000001.001"), Assert.Single(IO.Directory.GetFiles(destino)))
        Dim lineas() As String = IO.File.ReadAllLines(IO.Path.Combine(destino, "H290000001.001"))
        Assert.Equal("1|H290000001||" & ConvierteFecha(Today), lineas(0).Substring(0, 22))
        Assert.EndsWith("|2", lineas(0))
        ' La hora del envío, como HHmm.
        Assert.InRange(lineas(0).Split("|"c)(4), hora, Now.ToString("HHmm"))
        Assert.Equal("2|12345678Z||D|20200101|PEREZ|RUIZ|JUAN|M|19800505|ESPANA|20261215", lineas(1))
        Assert.Equal("2||X1234567L|P|20200201|SMITH||ANNE|F|19700201|REINO UNIDO|20261215", lineas(2))
        Assert.Equal(3, lineas.Length)
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM PartesViajeros WHERE Enviado=0"))
        Assert.Equal(1L, Valor("SELECT ultimoRegistro FROM CFGPolicia"))
    End Sub

    <Fact>
    Public Sub SinCorreoNoSeEnviaYLosDatosDeEnvioPidenCarpetaYUsuarioDeDiezLetras()
        Arranca()
        Viajeros()
        Dim destino As String = Carpeta()
        Abre(New frmPartesPolicia, Sub(f)
                                       Dim partes As frmPartesPolicia = DirectCast(f, frmPartesPolicia)
                                       partes.Button1.PerformClick()
                                       AlAbrir(Sub(c)
                                                   Dim cfg As frmCfgPartes = DirectCast(c, frmCfgPartes)
                                                   cfg.cmdOk.PerformClick()
                                                   cfg.txtruta.Text = destino
                                                   cfg.txtUser.Text = "H29000001"
                                                   cfg.cmdOk.PerformClick()
                                                   cfg.Close()
                                               End Sub)
                                       partes.Button2.PerformClick()
                                       partes.Close()
                                   End Sub)
        Assert.Equal(New String() {Texto(248), Texto(249), Texto(102), Texto(231), Texto(102)}, Mensajes.ToArray())
        Assert.Equal("", Valor("SELECT usuario FROM CFGPolicia"))
        Assert.Empty(IO.Directory.GetFiles(destino))
    End Sub

    <Fact>
    Public Sub UnDocumentoCortoDetieneElEnvioYTrasElRegistro999VieneEl000()
        Arranca()
        Viajeros()
        Dim destino As String = Carpeta()
        Ejecomand("UPDATE CFGPolicia SET rutaFicheros=?, usuario='H290000001', emailEnvio='hotel@example.com', ultimoRegistro=999", destino)
        Ejecomand("UPDATE PartesViajeros SET NumDocExt='X12' WHERE Nombre='Anne'")
        Ejecomand("UPDATE PartesViajeros SET Pais=NULL WHERE Nombre='Juan'")
        Abre(New frmPartesPolicia, Sub(f)
                                       DirectCast(f, frmPartesPolicia).Button1.PerformClick()
                                       f.Close()
                                   End Sub)
        Assert.Equal(New String() {"Errores en el fichero"}, Mensajes.ToArray())
        Assert.Empty(IO.Directory.GetFiles(destino))
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM PartesViajeros WHERE Enviado=0"))

        Ejecomand("UPDATE PartesViajeros SET NumDocExt='X1234567L' WHERE Nombre='Anne'")
        Ejecomand("UPDATE PartesViajeros SET Pais='ESPAÑA' WHERE Nombre='Juan'")
        Abre(New frmPartesPolicia, Sub(f)
                                       DirectCast(f, frmPartesPolicia).Button1.PerformClick()
                                       f.Close()
                                   End Sub)
        Assert.True(IO.File.Exists(IO.Path.Combine(destino, "H290000001.000")))
        Assert.Equal(0L, Valor("SELECT ultimoRegistro FROM CFGPolicia"))
    End Sub
End Class
