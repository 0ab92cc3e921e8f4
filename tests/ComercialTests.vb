Option Strict Off
Option Explicit On

''' <summary>
''' Contratos y sus precios, clientes, mensajes e informes (issue 12), abiertos desde sus teselas
''' de Gestión en una instalación nueva; el resultado se mira en la base de datos o donde lo usa
''' el resto del programa.
''' </summary>
Public Class ComercialTests

    ''' <summary>Arranca en una instalación nueva y entra en el grupo Gestión.</summary>
    Private Function Gestion() As Form1
        Dim f1 As Form1 = Arranca()
        f1.btnGestion.PerformClick()
        Return f1
    End Function

    ''' <summary>El clic del usuario en una fila de las líneas del contrato; accion trabaja la línea.</summary>
    Private Sub ClicLinea(ByVal c As frmContrato, ByVal fila As Integer, ByVal accion As Action(Of Form))
        AlAbrir(accion)
        c.DgLineas.CurrentCell = New DataGridCell(fila, 0)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c.DgLineas, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub UnContratoNuevoConSuLineaCambiadaDaElPrecioDeLaEstancia()
        Dim regimen As String = "", lineas As Integer, vacias As String = ""
        Pulsa(Gestion().btnAgencias, Sub(f)
            Dim c As frmContrato = DirectCast(f, frmContrato)
            ' Las líneas vacías, del contrato sin ninguna y tras Nuevo, no se pueden pulsar.
            vacias = c.DgLineas.Enabled & " "
            c.cmdAdd.PerformClick()
            vacias &= c.DgLineas.Enabled
            c.txtID.Text = "AGEN"
            c.txtNombre.Text = "Agencia Sol"
            AlAbrir(Sub(l)
                Dim a As frmAddLinea = DirectCast(l, frmAddLinea)
                a.cmbRegimen.Text = "AD"
                a.txtPrecioBase.Text = "80"
                a.cmdOk.PerformClick()
            End Sub)
            c.Button1.PerformClick()
            ' La línea se abre con sus valores y se cambia su precio.
            ClicLinea(c, 0, Sub(l)
                Dim a As frmAddLinea = DirectCast(l, frmAddLinea)
                regimen = a.cmbRegimen.Text
                a.txtPrecioBase.Text = "90,5"
                a.cmdOk.PerformClick()
            End Sub)
            lineas = CType(c.DgLineas.DataSource, DataTable).Rows.Count
            c.cmdOk.PerformClick()
        End Sub)
        Assert.Equal("False False", vacias)
        Assert.Equal("AD", regimen)
        Assert.Equal(1, lineas)
        Assert.Equal("Agencia Sol", Valor("SELECT Nombre FROM Contratos WHERE Codigo='AGEN'"))
        ' La estancia toma el precio de la línea: dos noches en la 101 (tipo 1) en AD.
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        actualiza("SELECT * FROM LinFras WHERE id=0")
        Assert.Equal(181.0, calculaPrecioHab(dbDataSet, "101", 2, Today.AddDays(1), "AGEN", "AD", "1", True, "A"))
    End Sub

    <Fact>
    Public Sub UnaLineaSeQuitaYElContratoSeBorraConLasDemas()
        Dim f1 As Form1 = Gestion()
        Ejecomand("INSERT INTO Contratos (Codigo, Nombre) VALUES ('AGEN', 'Agencia Sol')")
        Ejecomand("INSERT INTO LinContrato (Contrato, TipoHab, Temporada, Regimen, Precio) VALUES ('AGEN', 1, 0, 'AD', 80), ('AGEN', 1, 0, 'MP', 95), ('DIRECTO', 1, 0, 'AD', 50)")
        Dim quedan As Integer, contratos As New List(Of String)
        Pulsa(f1.btnAgencias, Sub(f)
            Dim c As frmContrato = DirectCast(f, frmContrato)
            c.ListaContratos.SelectedItem = "AGEN"
            ClicLinea(c, 1, Sub(l) DirectCast(l, frmAddLinea).cmdRemove.PerformClick())
            quedan = CType(c.DgLineas.DataSource, DataTable).Rows.Count
            ' A la primera pregunta se responde que no.
            Respuestas.Enqueue(DialogResult.No)
            c.Button2.PerformClick()
            c.Button2.PerformClick()
            For Each codigo As String In c.ListaContratos.Items
                contratos.Add(codigo)
            Next
        End Sub)
        Assert.Equal(1, quedan)
        Assert.Equal(New String() {"DIRECTO"}, contratos.ToArray())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM Contratos WHERE Codigo='AGEN'"))
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM LinContrato"))
    End Sub

    <Fact>
    Public Sub UnContratoOUnaLineaConCamposVaciosOComisionConPagoAgrupadoNoSeGuardan()
        Dim comision As String = ""
        Pulsa(Gestion().btnAgencias, Sub(f)
            Dim c As frmContrato = DirectCast(f, frmContrato)
            c.cmdAdd.PerformClick()
            c.cmdOk.PerformClick()
            c.txtID.Text = "AGEN"
            c.cmdOk.PerformClick()
            c.txtNombre.Text = "Agencia Sol"
            c.txtComision.Text = "5"
            c.chkAgrupado.Checked = True
            c.cmdOk.PerformClick()
            comision = c.txtComision.Text
            AlAbrir(Sub(l)
                Dim a As frmAddLinea = DirectCast(l, frmAddLinea)
                a.txtPrecioBase.Text = ""
                a.cmdOk.PerformClick()
                a.txtPrecioBase.Text = "ochenta"
                a.cmdOk.PerformClick()
                a.Close()
            End Sub)
            c.Button1.PerformClick()
        End Sub)
        Assert.Equal(New String() {Texto(144), Texto(97), Texto(181), Texto(102), Texto(97)}, Mensajes.ToArray())
        ' La comisión vuelve a 0 para poder guardar enseguida.
        Assert.Equal("0", comision)
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM Contratos"))
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM LinContrato"))
    End Sub

    <Fact>
    Public Sub UnClienteNuevoSeGuardaYSuCambioEnLaMismaFichaSeGuardaSobreEl()
        Dim id As String = ""
        Pulsa(Gestion().btnCardex, Sub(f)
            Dim c As frmCustomers = DirectCast(f, frmCustomers)
            c.Button1.PerformClick()
            id = c.txtID.Text
            c.cmdTipoDoc.Text = "Pasaporte"
            c.txtCIF.Text = "X1234567L"
            c.txtNombre.Text = "Jon"
            c.txtApellidos.Text = "Smith"
            c.rbMujer.Checked = True
            ' Un país y una provincia de la lista con apóstrofo.
            c.cmbpais.Items.Add("CÔTE D'IVOIRE") : c.cmbpais.Text = "CÔTE D'IVOIRE"
            c.cmbProv.Items.Add("L'ALACANTÍ") : c.cmbProv.Text = "L'ALACANTÍ"
            Dispara(c.cmbpais, "OnValidated") : Dispara(c.cmbProv, "OnValidated")
            c.cmdOk.PerformClick()
            c.txtNombre.Text = "John"
            c.cmdOk.PerformClick()
        End Sub)
        Assert.Equal("1", id)
        Assert.Equal(New String() {Texto(272), Texto(272)}, Mensajes.ToArray())
        actualiza("SELECT ID, CIF, TipoDoc, Nombre, Apellidos, Sexo, TipoCli, FechaNacimiento, Estado, CodPais FROM Clientes")
        Assert.Equal(1, dbDataSet.Tables(0).Rows.Count)
        ' Sin fecha de nacimiento se guarda el 1 de enero de 1900.
        Assert.Equal(New Object() {1L, "X1234567L", "Pasaporte", "John", "Smith", "F", 0L, "19000101", "CÔTE D'IVOIRE", "-"}, dbDataSet.Tables(0).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub UnClienteSinDocumentoNombreOApellidosNoSeGuarda()
        Pulsa(Gestion().btnCardex, Sub(f)
            Dim c As frmCustomers = DirectCast(f, frmCustomers)
            c.Button1.PerformClick()
            c.txtCIF.Text = "X1"
            c.cmdOk.PerformClick()
            c.txtCIF.Text = "X1234567L"
            c.cmdOk.PerformClick()
            c.txtNombre.Text = "John"
            c.cmdOk.PerformClick()
        End Sub)
        Assert.Equal(New String() {Texto(96), Texto(97), Texto(99)}, Mensajes.ToArray())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM Clientes"))
    End Sub

    <Fact>
    Public Sub TrasVerElHistorialOCancelarLaBusquedaElClienteSeGuardaSobreElMismo()
        Dim f1 As Form1 = Gestion()
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '11111111H', 'Ana', 'García'), (2, 'X2222222B', 'John', 'Smith')")
        Pulsa(f1.btnCardex, Sub(f)
            Dim c As frmCustomers = DirectCast(f, frmCustomers)
            AlAbrir(Sub(l) l.Close())
            c.btnInfo.PerformClick()
            c.txtNombre.Text = "Anabel"
            c.cmdOk.PerformClick()
            AlAbrir(Sub(l) l.Close())
            c.cmdBuscar.PerformClick()
            c.txtApellidos.Text = "García Ruiz"
            c.cmdOk.PerformClick()
        End Sub)
        Assert.Equal(New String() {Texto(272), Texto(272)}, Mensajes.ToArray())
        Assert.Equal(2L, Valor("SELECT COUNT(*) FROM Clientes"))
        Assert.Equal("Anabel García Ruiz", Valor("SELECT Nombre || ' ' || Apellidos FROM Clientes WHERE ID=1"))
    End Sub

    <Fact>
    Public Sub UnClienteBuscadoSinProvinciaNiPaisNoTomaLosDelQueSeVeiaAntes()
        Dim f1 As Form1 = Gestion()
        ' Guardados sin tipo de cliente.
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos, Provincia, Estado, TipoCli) VALUES (1, '11111111H', 'Ana', 'García', 'MADRID', 'ESPAÑA', -1), (2, 'X2222222B', 'John', 'Smith', '-', '-', -1)")
        Dim vistos As String = ""
        Pulsa(f1.btnCardex, Sub(f)
            Dim c As frmCustomers = DirectCast(f, frmCustomers)
            vistos = c.cmbProv.Text & "/" & c.cmbpais.Text
            AlAbrir(Sub(l)
                        DirectCast(l, frmListaTipo).dgLista.CurrentCell = New DataGridCell(1, 0)
                        DirectCast(l, frmListaTipo).cmdOk.PerformClick()
                    End Sub)
            c.cmdBuscar.PerformClick()
            vistos &= " " & c.txtNombre.Text & c.cmbProv.Text & "/" & c.cmbpais.Text
            c.cmdOk.PerformClick()
        End Sub)
        Assert.Equal("MADRID/ESPAÑA John/", vistos)
        Assert.Equal("/-1", Valor("SELECT Provincia || '/' || Estado || TipoCli FROM Clientes WHERE ID=2"))
    End Sub

    <Fact>
    Public Sub UnClienteSeBorraYLaFichaPasaAlSiguiente()
        Dim f1 As Form1 = Gestion()
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '11111111H', 'Ana', 'García'), (2, 'X2222222B', 'John', 'Smith')")
        Dim cif As String = "", tipos As Integer
        Pulsa(f1.btnCardex, Sub(f)
            Dim c As frmCustomers = DirectCast(f, frmCustomers)
            ' A la primera pregunta se responde que no.
            Respuestas.Enqueue(DialogResult.No)
            c.Button2.PerformClick()
            c.Button2.PerformClick()
            cif = c.txtCIF.Text
            tipos = c.cmbTipoCli.Items.Count
        End Sub)
        Assert.Equal("X2222222B", cif)
        ' Las listas de la ficha no se repiten al cargarla otra vez.
        Assert.Equal(1, tipos)
        Assert.Equal(2L, Valor("SELECT MIN(ID) FROM Clientes"))
    End Sub

    ''' <summary>Gestión en una instalación nueva, con la 101 ocupada de ayer a pasado mañana por la reserva 5.</summary>
    Private Function Estancia() As Form1
        Estancia = Gestion()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1)")
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '11111111H', 'Ana', 'García')")
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, Factura) VALUES (5, 101, ?, ?, ?, '11111111H', '-')", Today, Today.AddDays(-1), Today.AddDays(2))
    End Function

    <Fact>
    Public Sub UnMensajeParaLaHabitacionSeLeeEnSuReserva()
        Dim nombre As String = "", elegida As String = "", leido As String = ""
        Dim principal As Form1 = Estancia()
        ' En un sistema que separa las fechas con puntos.
        EnCultura("de-DE", Sub() Pulsa(principal.btnMsg, Sub(f)
                Dim m As frmmsg = DirectCast(f, frmmsg)
                ' La estancia de hoy se elige en la lista.
                AlAbrir(Sub(l) DirectCast(l, frmListaDatos).cmdOk.PerformClick())
                m.cmdBuscar.PerformClick()
                elegida = m.txtNumero.Text & " " & m.lblReserva.Text
                m.txtNumero.Text = "101"
                m.Button1.PerformClick()
                nombre = m.txtNombre.Text & " " & m.txtApellidos.Text
                m.txtMsg.Text = "Llame a recepción"
                m.cmdOk.PerformClick()
            End Sub))
        Assert.Equal("101 5", elegida)
        Assert.Equal("Ana García", nombre)
        ' La reserva abierta como la abre el planning en un día ocupado.
        NuevaReserva = False
        Dim ficha As New frmReserva
        ficha.ReservaHeredada = 5
        Abre(ficha, Sub(f)
            AlAbrir(Sub(l)
                leido = l.Controls("txtMsg").Text
                l.Close()
            End Sub)
            DirectCast(f, frmReserva).btnMail.PerformClick()
            f.Close()
        End Sub)
        Assert.Equal("Llame a recepción", leido)
        Assert.Equal(Today, Valor("SELECT Fecha FROM Mensajes WHERE Reserva=5 AND Habitacion=101"))
    End Sub

    <Fact>
    Public Sub SinEstanciaEnLaHabitacionOConMasDe250LetrasNoSeGuardaElMensaje()
        Dim reserva As String = ""
        Pulsa(Estancia().btnMsg, Sub(f)
            Dim m As frmmsg = DirectCast(f, frmmsg)
            m.txtNumero.Text = "101"
            m.Button1.PerformClick()
            m.txtMsg.Text = New String("x"c, 251)
            m.cmdOk.PerformClick()
            ' La 102 está libre: se olvida la reserva de la 101.
            m.txtNumero.Text = "102"
            m.Button1.PerformClick()
            reserva = m.lblReserva.Text
            m.txtMsg.Text = "Hola"
            m.cmdOk.PerformClick()
        End Sub)
        Assert.Equal(New String() {Texto(259)}, Mensajes.ToArray())
        Assert.Equal("", reserva)
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM Mensajes"))
    End Sub

    <Fact>
    Public Sub CadaOpcionDeInformesAbreSuListado()
        Dim abiertos As New List(Of String)
        Pulsa(Gestion().btnReports, Sub(f)
            Dim i As frmImpresos = DirectCast(f, frmImpresos)
            For Each rb As RadioButton In New RadioButton() {i.rb1, i.rb2, i.rb3, i.rb4, i.rb5, i.rb6}
                rb.Checked = True
                AlAbrir(Sub(l)
                    abiertos.Add(l.GetType().Name & ": " & l.Text)
                    l.Close()
                End Sub)
                i.cmdOk.PerformClick()
            Next
        End Sub)
        Assert.Equal(New String() {"frmDisponibilidad: " & Texto(217), "frmListaTipo: " & Texto(158), _
                                   "frmListaImpreso: " & Texto(13), "frmListaImpreso: " & Texto(14), _
                                   "frmListaImpreso: " & Texto(157), "frmListaImpreso: " & Texto(225)}, abiertos.ToArray())
    End Sub
End Class
