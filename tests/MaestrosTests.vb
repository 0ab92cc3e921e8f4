Option Strict Off
Option Explicit On

''' <summary>
''' Las pantallas de datos maestros (issue 8): cada una se abre como la abre Form1, se da de alta
''' una entrada y se mira donde la usa el resto del programa.
''' </summary>
Public Class MaestrosTests

    ''' <summary>Pulsa Nuevo, escribe la descripción y pulsa Aceptar.</summary>
    Private Shared Sub Alta(ByVal f As Form, ByVal descripcion As String)
        CType(f.Controls("Button1"), Button).PerformClick()
        f.Controls("txtDes").Text = descripcion
        CType(f.Controls("cmdOk"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub UnTipoDeHabitacionNuevoSaleEnHabitacionesYSinDescripcionNoSeGuarda()
        Arranca()
        Abre(New frmTipoHab, Sub(f)
                                 ' Nuevo y Aceptar con la descripción vacía: se rechaza.
                                 Alta(f, "")
                                 Alta(f, "Suite")
                                 f.Close()
                             End Sub)
        Assert.Contains(lanDs.Tables(0).Rows(102).Item(idioma), Mensajes)
        Dim tipos As New List(Of String)
        Abre(New frmRoom, Sub(f)
                              For Each t As String In DirectCast(f, frmRoom).cmbTipoHab.Items
                                  tipos.Add(t)
                              Next
                              f.Close()
                          End Sub)
        ' Las habitaciones guardan la posición + 1: la Suite es el tipo 2.
        Assert.Equal(New String() {"Doble", "Suite"}, tipos.ToArray())
        Assert.Equal("Suite", buscaTipoHab(2))
    End Sub

    <Fact>
    Public Sub ElDescuentoDeUnTipoDeClienteLlegaALaReserva()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        Abre(New frmTipoCli, Sub(f)
                                 Dim t As frmTipoCli = DirectCast(f, frmTipoCli)
                                 t.Button1.PerformClick()
                                 t.txtDes.Text = "Agencia"
                                 t.txtDto.Text = "15"
                                 t.cmdOk.PerformClick()
                                 t.Close()
                             End Sub)
        ' Una reserva nueva, como la abre el planning en un día libre.
        NuevaReserva = True
        HabitacionSelec = "101"
        Dim r As New frmReserva
        borraFicha(r)
        r.txtFechaIn.Text = Today.ToShortDateString
        Dim tipo As String = "", dto As String = ""
        Abre(r, Sub(f)
                    r.cmbTipoCli.SelectedIndex = 1
                    tipo = r.cmbTipoCli.Text : dto = r.txtDto.Text
                    f.Close()
                End Sub)
        Assert.Equal("Agencia", tipo)
        Assert.Equal(15.0, CDbl(dto))
    End Sub

    <Fact>
    Public Sub UnaTemporadaNuevaSaleEnLasLineasDeContratoTrasLaLineaEnBlanco()
        Arranca()
        Abre(New frmTemporada, Sub(f)
                                   Alta(f, "Alta")
                                   f.Close()
                               End Sub)
        Dim temporadas As New List(Of String)
        Dim l As New frmAddLinea
        l.xID = "0"
        Abre(l, Sub(f)
                    For Each t As String In l.cmbEstado.Items
                        temporadas.Add(t)
                    Next
                    f.Close()
                End Sub)
        Assert.Equal(New String() {" ", "Alta"}, temporadas.ToArray())
    End Sub

    <Fact>
    Public Sub LaTemporadaDeUnMesDaElPrecioDeSusNoches()
        Arranca()
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1)")
        Ejecomand("INSERT INTO Temporadas (id, Descripcion) VALUES (1, 'Alta'), (2, 'Baja')")
        Ejecomand("INSERT INTO LinContrato (Contrato, TipoHab, Temporada, Regimen, Precio) VALUES ('DIRECTO', 1, 0, 'AD', 50), ('DIRECTO', 1, 1, 'AD', 100)")
        ' El calendario se abre con su botón en Temporadas.
        Dim boton As String = ""
        Abre(New frmTemporada, Sub(t)
                                   boton = DirectCast(t, frmTemporada).Button3.Text
                                   Pulsa(DirectCast(t, frmTemporada).Button3, Sub(f)
                                                                                   Dim m As frmMesesTmp = DirectCast(f, frmMesesTmp)
                                                                                   m.cmbMes.SelectedIndex = 6
                                                                                   m.cmbTemporada.SelectedIndex = 1
                                                                                   m.cmdOk.PerformClick()
                                                                               End Sub)
                                   t.Close()
                               End Sub)
        Assert.Equal(Texto(16), boton)
        ' Del 30 de junio al 2 de julio: junio sin temporada (50), 1 de julio en Alta (100).
        actualiza("SELECT * FROM LinFras WHERE id=0")
        Dim lineas As DataSet = dbDataSet
        Assert.Equal(150.0, calculaPrecioHab(lineas, "101", 2, New Date(Today.Year + 1, 6, 30), "DIRECTO", "AD", "1", True, "A"))
    End Sub

    ''' <summary>Elige la fila de la lista y pulsa Borrar; la pregunta se acepta.</summary>
    Private Shared Sub BorraFila(ByVal f As Form, ByVal fila As Integer)
        Dim lista As DataGrid = CType(f.Controls("ListaHab"), DataGrid)
        lista.CurrentCell = New DataGridCell(fila, 0)
        Dispara(lista, "OnClick")
        CType(f.Controls("Button2"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub SoloSeBorraElUltimoTipoOTemporadaSiNingunRegistroLoUsa()
        Arranca()
        ' Tres de cada; el segundo lo usa una habitación, un cliente o un mes.
        Ejecomand("INSERT INTO TipoHab (id, Descripcion) VALUES (2, 'Suite'), (3, 'Triple')")
        Ejecomand("INSERT INTO TipoCli (id, Descripcion) VALUES (2, 'Agencia'), (3, 'Empresa')")
        Ejecomand("INSERT INTO Temporadas (id, Descripcion) VALUES (1, 'Alta'), (2, 'Media'), (3, 'Baja')")
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 2)")
        Ejecomand("INSERT INTO Clientes (ID, TipoCli) VALUES (1, 1)")
        Ejecomand("UPDATE MesesTemporada SET Temporada=2 WHERE Mes=8")
        For Each pantalla As Form In New Form() {New frmTipoHab, New frmTipoCli, New frmTemporada}
            Abre(pantalla, Sub(f)
                               ' El primero no es el último; el segundo está en uso; el tercero se borra.
                               BorraFila(f, 0) : BorraFila(f, 1) : BorraFila(f, 2)
                               f.Close()
                           End Sub)
        Next
        For i As Integer = 0 To 8
            Assert.Equal(Texto(If(i Mod 3 = 2, 100, 97)), Mensajes(i))
        Next
        Assert.Equal("Doble,Suite Particular,Agencia Alta,Media", Valor("SELECT (SELECT group_concat(Descripcion) FROM TipoHab) || ' ' || (SELECT group_concat(Descripcion) FROM TipoCli) || ' ' || (SELECT group_concat(Descripcion) FROM Temporadas)"))
        Dim tipo As String = ""
        Abre(New frmRoom, Sub(f)
                              tipo = DirectCast(f, frmRoom).cmbTipoHab.Text
                              f.Close()
                          End Sub)
        Assert.Equal("Suite", tipo)
    End Sub

    <Fact>
    Public Sub UnaFormaDePagoNuevaSeEligeEnLosDatosDeFacturacion()
        Arranca()
        Abre(New frmTipoFormaPago, Sub(f)
                                       Alta(f, "Tarjeta")
                                       f.Close()
                                   End Sub)
        Abre(New frmfacturacion, Sub(f)
                                     Dim d As frmfacturacion = DirectCast(f, frmfacturacion)
                                     d.txtFormaPago.Text = "2"
                                     d.cmdOk.PerformClick()
                                 End Sub)
        Dim descripcion As String = ""
        Abre(New frmfacturacion, Sub(f)
                                     descripcion = DirectCast(f, frmfacturacion).lblDes.Text
                                     f.Close()
                                 End Sub)
        Assert.Equal("Tarjeta", descripcion)
    End Sub

    <Fact>
    Public Sub LasHabitacionesPorPaginaLleganAlPlanning()
        Arranca()
        For n As Integer = 101 To 120
            Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (?, 1)", n)
        Next
        Abre(New frmPantalla, Sub(f)
                                  Dim p As frmPantalla = DirectCast(f, frmPantalla)
                                  p.txtHabxPag.Text = "15"
                                  p.cmdOk.PerformClick()
                              End Sub)
        Dim habxPag As Short
        Abre(New frmPlanning, Sub(f)
                                  habxPag = DirectCast(f, frmPlanning).HabxPag
                                  f.Close()
                              End Sub)
        Assert.Equal(15S, habxPag)
    End Sub
End Class
