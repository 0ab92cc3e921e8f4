Option Strict Off
Option Explicit On

''' <summary>
''' Las facturas y proformas abiertas desde sus listas (frmdoc): sus líneas, su cabecera, su PDF
''' y el paso de proforma a factura; y la facturación agrupada (frmAgrupa).
''' </summary>
Public Class FacturasTests

    ''' <summary>El doble clic del usuario en la fila de una línea del documento.</summary>
    Private Shared Sub DobleClic(ByVal doc As frmdoc, ByVal fila As Integer)
        doc.DGLineas.CurrentCell = New DataGridCell(fila, 0)
        Dim caja As TextBox = CType(doc.DGLineas.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn).TextBox
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub UnaFacturaCambiaQuitaYAnadeLineasYGuardaSuTotalConIVA()
        Dim principal As Form1 = Arranca()
        Ejecomand("INSERT INTO Cargos (id, Codigo, Nombre, Precio, IVA) VALUES (1, 'BAR', 'Bar', 5, 21)")
        Ejecomand("INSERT INTO CabFras (Numero, TextoSerie, TipoDoc, Fecha, CIFHuesped, NomHuesped, ImporteIVAincl) VALUES (7, 'A', 0, ?, 'Y2', 'Luis', 154)", Today)
        Ejecomand("INSERT INTO LinFras (NumFra, TextoSerie, TipoDoc, NumLinea, Descripcion, Cantidad, Precio, Importe, IVA, ImporteIVA) VALUES " & _
                  "(7, 'A', 0, 10, 'Habitación 101', 2, 50, 100, 10, 110), (7, 'A', 0, 20, 'Cena', 2, 20, 40, 10, 44)")
        Dim pdf As String = (Application.StartupPath & "\Documentos\Factura_A_7.pdf").Replace("\", IO.Path.DirectorySeparatorChar)
        IO.File.Delete(pdf)
        AlAbrir(Sub(l)
                    AlAbrir(Sub(d)
                                Dim doc As frmdoc = DirectCast(d, frmdoc)
                                ' Otra descripción para la cena; la habitación, fuera.
                                DobleClic(doc, 1)
                                doc.txtDes.Text = "Cena de gala"
                                doc.Button2.PerformClick()
                                DobleClic(doc, 0)
                                doc.cmdRemove.PerformClick()
                                ' Dos del bar, de la lista de cargos.
                                AlAbrir(Sub(c) CType(c.Controls("cmdOk"), Button).PerformClick())
                                doc.Button1.PerformClick()
                                doc.txtQty.Text = "2"
                                doc.Button2.Focus()
                                doc.Button2.PerformClick()
                                ' Printed twice: the first PDF must have let go of its file.
                                doc.cmdAdd.PerformClick()
                                doc.cmdAdd.PerformClick()
                                doc.cmdOk.PerformClick()
                            End Sub)
                    CType(l.Controls("cmdOk"), Button).PerformClick()
                    l.Close()
                End Sub)
        principal.btnGestion.PerformClick()
        principal.btnFacturacion.PerformClick()
        principal.btnFacturacion211.PerformClick()

        actualiza("SELECT NumLinea, Descripcion, ImporteIVA FROM LinFras WHERE NumFra=7 ORDER BY NumLinea")
        Assert.Equal(2, dbDataSet.Tables(0).Rows.Count)
        Assert.Equal(New Object() {20L, "Cena de gala", 44.0}, dbDataSet.Tables(0).Rows(0).ItemArray)
        Assert.Equal(New Object() {30L, "Bar", 12.1}, dbDataSet.Tables(0).Rows(1).ItemArray)
        Assert.Equal(56.1, Valor("SELECT ImporteIVAincl FROM CabFras WHERE Numero=7"), 6)
        ' La base y el IVA de la cabecera, que suma Estadísticas > Mensual, son los de las líneas.
        Assert.Equal(50.0, Valor("SELECT Importe FROM CabFras WHERE Numero=7"), 6)
        Assert.Equal(6.1, Valor("SELECT IVA FROM CabFras WHERE Numero=7"), 6)
        Assert.True(IO.File.Exists(pdf))
    End Sub

    ''' <summary>Una proforma como la abre su lista.</summary>
    Private Shared Function Proforma(ByVal numero As String) As frmdoc
        Proforma = New frmdoc
        Proforma.tipoDoc = 1
        Proforma.DatoAMostrar = numero
        Proforma.SerieAMostrar = "P"
        Proforma.Show()
    End Function

    <Fact>
    Public Sub UnaProformaSinClienteOYaFacturadaNoQuedaAlCerrarla()
        Arranca()
        Ejecomand("UPDATE Contadores SET numOfertas=4")
        ' Una nueva, que se cierra sin cliente.
        Proforma("4").cmdCancel.PerformClick()
        ' La misma, con su línea antes que su cliente, que pasa a factura.
        Dim p As frmdoc = Proforma("4")
        p.txtDes.Text = "Cena" : p.txtQty.Text = "2" : p.txtPrecio.Text = "20" : p.txtIVA.Text = "10" : p.txtImporte.Text = "44"
        p.Button2.PerformClick()
        p.txtcif.Text = "Y2"
        Dispara(p.txtcif, "OnValidated")
        AlAbrir(Sub(s) CType(s, frmSerie).btnSerie1.PerformClick())
        p.btnFacturar.PerformClick()

        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM CabFras WHERE TipoDoc=1"))
        Assert.Equal(5L, Valor("SELECT numOfertas FROM Contadores"))
        Assert.Equal("Cena", Valor("SELECT Descripcion FROM LinFras WHERE NumFra=1 AND TextoSerie='A' AND TipoDoc=0"))
        actualiza("SELECT Importe, IVA, ImporteIVAincl FROM CabFras WHERE Numero=1 AND TextoSerie='A' AND TipoDoc=0")
        Assert.Equal(New Object() {40.0, 4.0, 44.0}, dbDataSet.Tables(0).Rows(0).ItemArray)
        ' Otras dos nuevas con solo el nombre escrito: las guardan el PDF y Aceptar.
        p = Proforma("5") : p.txtNombre.Text = "Ana" : Dispara(p.txtNombre, "OnValidated")
        p.cmdAdd.PerformClick()
        p.Close()
        p = Proforma("6") : p.txtNombre.Text = "Eva" : Dispara(p.txtNombre, "OnValidated")
        p.cmdOk.PerformClick()
        actualiza("SELECT Numero, NomHuesped FROM CabFras WHERE TipoDoc=1 ORDER BY Numero")
        Assert.Equal(New Object() {5L, "Ana"}, dbDataSet.Tables(0).Rows(0).ItemArray)
        Assert.Equal(New Object() {6L, "Eva"}, dbDataSet.Tables(0).Rows(1).ItemArray)
        Assert.Equal(7L, Valor("SELECT numOfertas FROM Contadores"))
    End Sub

    <Fact>
    Public Sub EstanciasDeDosClientesNoSeFacturanJuntas()
        Arranca()
        ' Sin estancias, nada que facturar.
        Abre(New frmAgrupa, Sub(f)
                                DirectCast(f, frmAgrupa).cmdOk.PerformClick()
                                f.Close()
                            End Sub)
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaIn, FechaOut, IDCliente, Factura) VALUES (5, 101, ?, ?, 'A', '-'), (6, 102, ?, ?, 'B', '-')", _
                  Today.AddDays(-1), Today.AddDays(1), Today, Today.AddDays(2))
        Abre(New frmAgrupa, Sub(f)
                                Dim a As frmAgrupa = DirectCast(f, frmAgrupa)
                                For Each fila As DataRow In CType(a.dg1.DataSource, DataTable).Rows
                                    fila(3) = True
                                Next
                                a.cmdOk.PerformClick()
                                ' Su otro botón, oculto, lee las mismas columnas.
                                Dispara(a.btnAgrupa, "OnClick")
                                f.Close()
                            End Sub)
        Assert.Equal(New String() {"No hay reservas para facturar", "No se pueden facturar agrupadamente, reservas del distintos CIF", "No se pueden facturar agrupadamente, reservas del distintos CIF"}, Mensajes.ToArray())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM CabFras"))
        Assert.False(Valor("SELECT Facturada FROM Reservas WHERE ID=5"))
    End Sub
End Class
