Option Strict Off
Option Explicit On

Imports iTextSharp.text.pdf

''' <summary>
''' Informes y estadísticas (issue 10), abiertos desde donde los abre el programa, sobre dos
''' estancias hechas en la ficha de reserva con su parte de viajero: una de un residente en
''' Madrid en marzo, otra de un residente en Francia de finales de abril a mayo.
''' </summary>
Public Class InformesTests
    Private ReadOnly anio As Integer = Today.Year + 1

    Private Function Dia(ByVal mes As Integer, ByVal d As Integer) As String
        Return New Date(anio, mes, d).ToShortDateString
    End Function

    ''' <summary>
    ''' Instalación nueva con las habitaciones 101 a 103 y el precio del contrato DIRECTO en AD
    ''' (50); la estancia A en la 101 del 10 al 13 de marzo, la B en la 102 del 29 de abril al 2
    ''' de mayo.
    ''' </summary>
    Private Function Prepara() As Form1
        Dim principal As Form1 = Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1), (103, 1)")
        Ejecomand("INSERT INTO LinContrato (Contrato, TipoHab, Temporada, Regimen, Precio) VALUES ('DIRECTO', 1, 0, 'AD', 50)")
        Dim carpeta As String = (Application.StartupPath & "\Documentos").Replace("\", IO.Path.DirectorySeparatorChar)
        If IO.Directory.Exists(carpeta) Then IO.Directory.Delete(carpeta, True)
        Estancia("101", New Date(anio, 3, 10), 3, "12345678Z", "DNI", "ESPAÑA", "MADRID")
        Estancia("102", New Date(anio, 4, 29), 3, "X1234567L", "Pasaporte", "FRANCIA", "")
        Return principal
    End Function

    ''' <summary>
    ''' Una reserva nueva, como la abre el planning en un día libre; antes de guardarla se pone
    ''' su viajero en el parte, eligiendo país y provincia de residencia.
    ''' </summary>
    Private Sub Estancia(ByVal hab As String, ByVal entrada As Date, ByVal noches As Integer, ByVal documento As String, ByVal tipoDoc As String, ByVal pais As String, ByVal provincia As String)
        NuevaReserva = True
        HabitacionSelec = hab
        Dim f As New frmReserva
        borraFicha(f)
        f.txtFechaIn.Text = entrada.ToShortDateString
        f.Show()
        f.txtEstancia.Text = noches
        f.txtFechaOut.Text = entrada.AddDays(noches).ToShortDateString
        f.txtCIF.Text = documento
        f.txtNombre.Text = "Cliente " & documento
        f.cmbTipoCli.Text = f.cmbTipoCli.Items(0)
        f.txtDto.Text = "0"
        f.cbRegimen.Text = "AD"
        AlAbrir(Sub(p)
                    Dim v As frmParte = DirectCast(p, frmParte)
                    v.txtCIF.Text = documento
                    v.cmdTipoDoc.Text = tipoDoc
                    v.txtNombre.Text = "Viajero"
                    v.txtApellidos.Text = "Prueba"
                    v.cmbPais.Text = pais
                    v.txtNacionalidad.Text = pais
                    v.txtFechaExp.Text = "01/01/2020"
                    v.txtFechaNac.Text = "01/01/1980"
                    v.cmbPaisRes.Text = pais
                    Dispara(v.cmbPaisRes, "OnValidated")
                    v.cmbProv.Text = provincia
                    Dispara(v.cmbProv, "OnValidated")
                    v.cmdOk.PerformClick()
                End Sub)
        f.cmdPartes.PerformClick()
        f.Button3.PerformClick()
    End Sub

    Private Shared Function Lista(ByVal f As Form) As DataTable
        Return CType(CType(f.Controls("dgLista"), DataGrid).DataSource, DataTable)
    End Function

    ''' <summary>Las filas de la lista en su orden, con los campos dados, separados por "|".</summary>
    Private Shared Function Filas(ByVal f As Form, ByVal ParamArray campos() As String) As String()
        Dim r As New List(Of String)
        For Each v As DataRowView In Lista(f).DefaultView
            r.Add(String.Join("|", Array.ConvertAll(campos, Function(c) Texto(v(c)))))
        Next
        Return r.ToArray()
    End Function

    Private Shared Function Texto(ByVal valor As Object) As String
        If TypeOf valor Is Double Then Return Format(valor, "0.##")
        If TypeOf valor Is Date Then Return CDate(valor).ToShortDateString
        Return valor & ""
    End Function

    <Fact>
    Public Sub MensualCuentaLasNochesYLaOcupacionDeCadaMesYLoFacturado()
        Dim principal As Form1 = Prepara()
        ' La estancia B se factura hoy: 3 noches a 50 con el 10 % de IVA.
        NuevaReserva = False
        Dim ficha As New frmReserva
        ficha.ReservaHeredada = 2
        ficha.Show()
        AlAbrir(Sub(s) CType(s, frmSerie).btnSerie1.PerformClick())
        ficha.cmdFactura.PerformClick()
        ficha.Close()
        principal.btnGestion.PerformClick()
        principal.btnStats.PerformClick()

        Dim meses(), hoy(), vacio() As String
        Pulsa(principal.btnMensual, Sub(f)
                                        f.Controls("txtAnio").Text = anio
                                        CType(f.Controls("cmdOk"), Button).PerformClick()
                                        meses = Filas(f, "Noches", "Ocupacion", "ImporteIVAincl")
                                        f.Controls("txtAnio").Text = Today.Year
                                        CType(f.Controls("cmdOk"), Button).PerformClick()
                                        hoy = Filas(f, "Noches", "Importe", "ImporteIVAincl")
                                        f.Controls("txtAnio").Text = anio + 1
                                        CType(f.Controls("cmdOk"), Button).PerformClick()
                                        vacio = Filas(f, "Noches", "Ocupacion", "ImporteIVAincl")
                                    End Sub)
        ' Tres habitaciones: marzo 3 noches de 93, abril 2 de 90, mayo 1 de 93.
        Assert.Equal(12, meses.Length)
        Assert.Equal("3|" & Format(300 / 93, "0.##") & "|0", meses(2))
        Assert.Equal("2|" & Format(200 / 90, "0.##") & "|0", meses(3))
        Assert.Equal("1|" & Format(100 / 93, "0.##") & "|0", meses(4))
        Assert.Equal("0|0|0", meses(5))
        Assert.Equal("0|150|165", hoy(Today.Month - 1))
        ' Solo en el mes de la factura.
        Assert.Single(hoy, Function(m) m <> "0|0|0")
        Assert.All(vacio, Sub(m) Assert.Equal("0|0|0", m))
    End Sub

    <Fact>
    Public Sub DetalleDaViajerosYPernoctacionesPorProvinciaYPaisDeResidencia()
        Dim principal As Form1 = Prepara()
        principal.btnGestion.PerformClick()
        principal.btnStats.PerformClick()
        Dim marzoAbril(), mayo(), junio() As String
        Pulsa(principal.btnDetalle, Sub(f)
                                        f.Controls("txtDesde").Text = Dia(3, 1)
                                        f.Controls("txtHasta").Text = Dia(4, 30)
                                        CType(f.Controls("cmdOk"), Button).PerformClick()
                                        marzoAbril = Filas(f, "Codigo", "Residencia", "Viajeros", "Pernoctaciones")
                                        f.Controls("txtDesde").Text = Dia(5, 1)
                                        f.Controls("txtHasta").Text = Dia(5, 31)
                                        CType(f.Controls("cmdOk"), Button).PerformClick()
                                        mayo = Filas(f, "Codigo", "Residencia", "Viajeros", "Pernoctaciones")
                                        f.Controls("txtDesde").Text = Dia(6, 1)
                                        f.Controls("txtHasta").Text = Dia(6, 30)
                                        CType(f.Controls("cmdOk"), Button).PerformClick()
                                        junio = Filas(f, "Codigo")
                                    End Sub)
        ' Los residentes en España por provincia, antes que los demás países.
        Assert.Equal(New String() {"28|MADRID|1|3", "FRA|FRANCIA|1|2"}, marzoAbril)
        ' La B entró en abril: en mayo solo cuenta su última noche.
        Assert.Equal(New String() {"FRA|FRANCIA|0|1"}, mayo)
        Assert.Empty(junio)
    End Sub

    ''' <summary>Informes: marca la opción y pulsa Aceptar, y trabaja con accion lo que abre.</summary>
    Private Shared Sub Informe(ByVal opcion As String, ByVal accion As Action(Of Form))
        Abre(New frmImpresos, Sub(f)
                                  AlAbrir(Sub(l)
                                              accion(l)
                                              l.Close()
                                          End Sub)
                                  CType(f.Controls(opcion), RadioButton).Checked = True
                                  CType(f.Controls("cmdOk"), Button).PerformClick()
                                  f.Close()
                              End Sub)
    End Sub

    <Fact>
    Public Sub DisponibilidadDaLasHabitacionesLibresCadaNoche()
        Prepara()
        Dim unaNoche(), todas() As String
        Informe("rb1", Sub(f)
                           f.Controls("txtDesde").Text = Dia(3, 12)
                           f.Controls("txtHasta").Text = Dia(3, 13)
                           CType(f.Controls("cmdOk"), Button).PerformClick()
                           unaNoche = Filas(f, "Numero")
                           f.Controls("txtHasta").Text = Dia(4, 30)
                           CType(f.Controls("cmdOk"), Button).PerformClick()
                           todas = Filas(f, "Numero")
                       End Sub)
        Assert.Equal(New String() {"102", "103"}, unaNoche)
        ' La 101 está ocupada el 12 de marzo y la 102 el 29 de abril.
        Assert.Equal(New String() {"103"}, todas)
    End Sub

    <Fact>
    Public Sub ListadoDeEntradasDelDiaSeImprime()
        Prepara()
        Dim entradas(), ninguna() As String
        Informe("rb3", Sub(f)
                           ' Un día con entradas y Tab a la lista; luego uno sin ninguna y Tab.
                           For Each fecha As String In New String() {Dia(4, 29), Dia(3, 11)}
                               f.Controls("txtFecha").Focus()
                               f.Controls("txtFecha").Text = fecha
                               f.SelectNextControl(f.Controls("txtFecha"), True, True, True, True)
                           Next
                           ninguna = Filas(f, "NumHab")
                           f.Controls("txtFecha").Text = Dia(4, 29)
                           CType(f.Controls("cmdOk"), Button).PerformClick()
                           entradas = Filas(f, "NumHab", "Nombre", "FechaOut")
                       End Sub)
        Assert.Empty(ninguna)
        Assert.Equal(New String() {"102|Viajero|" & Dia(5, 2)}, entradas)
        ' El PDF lleva el título (fila 13) y el día en su nombre, en la carpeta de los documentos.
        Dim nombre As String = (CStr(lanDs.Tables(0).Rows(13).Item(idioma)) & " " & Dia(4, 29)).Replace(" ", "_").Replace("/", "-")
        Dim pdf As New PdfReader((Application.StartupPath & "\Documentos\" & nombre & ".pdf").Replace("\", IO.Path.DirectorySeparatorChar))
        Dim texto As String = Text.Encoding.ASCII.GetString(pdf.GetPageContent(1))
        pdf.Close()
        Assert.Contains("(102)", texto)
        Assert.Contains("(" & Dia(5, 2) & ")", texto)
    End Sub

    <Fact>
    Public Sub LaFichaDelClienteListaSusEstanciasYFacturas()
        Prepara()
        NuevaReserva = False
        Dim ficha As New frmReserva
        ficha.ReservaHeredada = 2
        ficha.Show()
        AlAbrir(Sub(s) CType(s, frmSerie).btnSerie1.PerformClick())
        ficha.cmdFactura.PerformClick()
        ficha.Close()
        Dim titulo As String = "", historial() As String
        Abre(New frmCustomers, Sub(f)
                                   Dim c As frmCustomers = DirectCast(f, frmCustomers)
                                   AlAbrir(Sub(l)
                                               Dim filas As DataTable = Lista(l)
                                               Dim i As Integer = 0
                                               While filas.Rows(i)("CIF") <> "X1234567L" : i += 1 : End While
                                               CType(l.Controls("dgLista"), DataGrid).CurrentCell = New DataGridCell(i, 0)
                                               CType(l.Controls("cmdOk"), Button).PerformClick()
                                           End Sub)
                                   c.cmdBuscar.PerformClick()
                                   AlAbrir(Sub(l)
                                               titulo = l.Text
                                               historial = Filas(l, "Tipo", "Numero", "NumHab", "Importe")
                                               l.Close()
                                           End Sub)
                                   c.btnInfo.PerformClick()
                                   c.Close()
                               End Sub)
        Assert.EndsWith(" " & xNombre & " " & xApellido, titulo)
        ' Por fecha: la factura de hoy (3 noches a 50 con el 10 % de IVA) y la estancia del año que viene.
        Assert.Equal(New String() {"Factura|A 1||165", "Reserva|2|102|"}, historial)
    End Sub
End Class
