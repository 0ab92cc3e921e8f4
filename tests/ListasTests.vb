Option Strict Off
Option Explicit On

''' <summary>
''' Las listas (issue 9), cada una abierta por la pantalla que la usa, como lo hace el programa:
''' se elige una fila en la lista y se mira lo que recibe quien la abrió.
''' </summary>
Public Class ListasTests

    ''' <summary>Elige la fila de la lista y pulsa Aceptar.</summary>
    Private Shared Sub Elige(ByVal lista As Form, ByVal fila As Integer)
        CType(lista.Controls("dgLista"), DataGrid).CurrentCell = New DataGridCell(fila, 0)
        CType(lista.Controls("cmdOk"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub ClienteElegidoRellenaLaFichaDeClientes()
        Arranca()
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '11111111H', 'Ana', 'García'), (2, 'X2222222B', 'John', 'Smith')")
        Dim id As String = "", cif As String = "", nombre As String = ""
        Abre(New frmCustomers, Sub(f)
                                   Dim c As frmCustomers = DirectCast(f, frmCustomers)
                                   ' La lista va por apellidos: Smith es la segunda fila.
                                   AlAbrir(Sub(lista) Elige(lista, 1))
                                   c.cmdBuscar.PerformClick()
                                   id = c.txtID.Text : cif = c.txtCIF.Text : nombre = c.txtNombre.Text
                                   c.Close()
                               End Sub)
        Assert.Equal("2", id)
        Assert.Equal("X2222222B", cif)
        Assert.Equal("John", nombre)
    End Sub

    <Fact>
    Public Sub EstanciaElegidaRellenaElMensaje()
        Arranca()
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '11111111H', 'Ana', 'García'), (2, 'X2222222B', 'John', 'Smith')")
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaIn, FechaOut, IDCliente) VALUES (5, 101, ?, ?, '11111111H'), (6, 102, ?, ?, 'X2222222B')", _
                  Today.AddDays(-1), Today.AddDays(2), Today.AddDays(-1), Today.AddDays(2))
        Dim hab As String = "", reserva As String = "", apellido As String = ""
        Abre(New frmmsg, Sub(f)
                             Dim m As frmmsg = DirectCast(f, frmmsg)
                             AlAbrir(Sub(lista) Elige(lista, 1))
                             m.cmdBuscar.PerformClick()
                             hab = m.txtNumero.Text : reserva = m.lblReserva.Text : apellido = m.txtApellidos.Text
                             m.Close()
                         End Sub)
        Assert.Equal("102", hab)
        Assert.Equal("6", reserva)
        Assert.Equal("Smith", apellido)
    End Sub

    <Fact>
    Public Sub ReservaElegidaDelDiaSeAbreEnLaFicha()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, Factura) VALUES (5, 101, ?, ?, ?, 'A', '-'), (6, 101, ?, ?, ?, 'B', '-')", _
                  Today, Today.AddDays(-2), Today.AddDays(1), Today, Today, Today.AddDays(3))
        ' Las dos ocupan la 101 hoy: la casilla abre la lista de las reservas del día.
        Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (101, ?, 5, 1), (101, ?, 6, 1)", Today, Today)
        Dim filas As Integer, abierta As String = ""
        Abre(New frmPlanning, Sub(f)
                                  Dim casilla As Control = Nothing
                                  For Each c As Control In f.Controls
                                      If c.Name = "HAB101" AndAlso TypeOf c Is TextBox AndAlso c.Location.X = 60 + (Today.Day - 1) * 25 Then casilla = c
                                  Next
                                  AlAbrir(Sub(lista)
                                              filas = CType(CType(lista.Controls("dgLista"), DataGrid).DataSource, DataTable).Rows.Count
                                              AlAbrir(Sub(ficha)
                                                          abierta = DirectCast(ficha, frmReserva).lblReserva.Text
                                                          ficha.Close()
                                                      End Sub)
                                              Elige(lista, 1)
                                          End Sub)
                                  ' El clic del usuario en la casilla de hoy.
                                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(casilla, New Object() {EventArgs.Empty})
                                  f.Close()
                              End Sub)
        Assert.Equal(2, filas)
        Assert.Equal("6", abierta)
    End Sub

    <Fact>
    Public Sub MensajesDeLaReserva()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, Factura) VALUES (5, 101, ?, ?, ?, 'A', '-')", Today, Today, Today.AddDays(2))
        Ejecomand("INSERT INTO Mensajes (Reserva, Habitacion, Fecha, Hora, Mensaje) VALUES (5, 101, ?, '9:30', 'Llame a recepción'), (6, 102, ?, '9:40', 'Otro'), (5, 101, ?, '10:00', 'Paquete')", Today, Today, Today)
        Dim filas As Integer, primero As String = ""
        NuevaReserva = False
        Dim ficha As New frmReserva
        ficha.ReservaHeredada = 5
        Abre(ficha, Sub(f)
                        AlAbrir(Sub(lista)
                                    filas = CType(CType(lista.Controls("dgLista"), DataGrid).DataSource, DataTable).Rows.Count
                                    primero = lista.Controls("txtMsg").Text
                                    lista.Close()
                                End Sub)
                        DirectCast(f, frmReserva).btnMail.PerformClick()
                        f.Close()
                    End Sub)
        Assert.Equal(2, filas)
        Assert.Equal("Llame a recepción", primero)
    End Sub

    <Fact>
    Public Sub ProformaNuevaTomaElNumeroYLaSerieYSeLista()
        Arranca()
        Ejecomand("UPDATE Contadores SET numOfertas=7")
        Ejecomand("INSERT INTO Clientes (ID, CIF, Nombre, Apellidos) VALUES (1, '11111111H', 'Ana', 'García')")
        Ejecomand("INSERT INTO CabFras (Numero, TextoSerie, TipoDoc, Fecha, NomHuesped) VALUES (3, 'A', 0, ?, 'Ana'), (6, 'P', 1, ?, 'Ana')", Today, Today)
        Dim antes, despues As Integer, numero As String = "", serie As String = ""
        ' Como el botón de proformas de Form1.
        tipoLista = 12
        Abre(New frmListaDocs, Sub(f)
                                   Dim l As frmListaDocs = DirectCast(f, frmListaDocs)
                                   antes = CType(l.dgLista.DataSource, DataTable).Rows.Count
                                   AlAbrir(Sub(d)
                                               Dim doc As frmdoc = DirectCast(d, frmdoc)
                                               numero = doc.txtNFac.Text : serie = doc.txtSerie.Text
                                               ' Con el cliente se guarda la proforma.
                                               AlAbrir(Sub(clientes) Elige(clientes, 0))
                                               doc.cmdBuscar.PerformClick()
                                               doc.Close()
                                           End Sub)
                                   l.cmdAdd.PerformClick()
                                   despues = CType(l.dgLista.DataSource, DataTable).Rows.Count
                                   l.Close()
                               End Sub)
        Assert.Equal(1, antes)
        Assert.Equal("7", numero)
        Assert.Equal("P", serie)
        Assert.Equal(2, despues)
        Assert.Equal(8L, CLng(Valor("SELECT numOfertas FROM Contadores")))
    End Sub

    <Fact>
    Public Sub EstadoDeLaHabitacionCambia()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, Estado, TipoHab) VALUES (101, 1, 1), (102, 3, 1)")
        Dim antes As String = ""
        Abre(New frmPlanning, Sub(f)
                                  AlAbrir(Sub(s)
                                              Dim st As frmStatus = DirectCast(s, frmStatus)
                                              ' La 102, sucia tras liberarla en la reserva, pasa a libre.
                                              st.dgLista.CurrentCell = New DataGridCell(1, 0)
                                              antes = st.cmbEstado.Text
                                              st.cmbEstado.SelectedIndex = 0
                                              st.cmdOk.PerformClick()
                                              st.Close()
                                          End Sub)
                                  DirectCast(f, frmPlanning).btnStatus.PerformClick()
                                  f.Close()
                              End Sub)
        Assert.Equal(CStr(lanDs.Tables(0).Rows(281).Item(idioma)), antes)
        Assert.Equal(0L, CLng(Valor("SELECT Estado FROM Habitacion WHERE Numero=102")))
        Assert.Equal(1L, CLng(Valor("SELECT Estado FROM Habitacion WHERE Numero=101")))
        Assert.Equal(Today, CDate(Valor("SELECT UltimoCambio FROM Habitacion WHERE Numero=102")))
    End Sub
End Class
