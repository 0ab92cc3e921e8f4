' Shows, adds and saves rows of the CARGOS table, with every caption read from the shared language
' table lanDs in the column chosen by idioma. Loading checks permission 1, then fills the captions
' and calls cargaDatos, which leaves the CARGOS rows in the shared dbDataSet.Tables(0) and shows
' the first one. Search, the stock toggle and saving all read that same shared table, so each
' depends on which query actualiza ran last. Saving builds a new row and chooses update or insert
' by whether the ID is among the rows currently loaded.
Imports System.Data.OleDb
Public Class frmProducts

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Hide()
        Close()

    End Sub

    Private Sub frmProducts_Load(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
                        Handles MyBase.Load

        ' Without permission the form closes before cargaDatos can run, so no data is loaded.
        If Not compruebaPermisos(1) Then

            ' vbLf and vbCr split the two messages onto separate lines.
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.Close()
            Me.Hide()

        Else
            borraFicha(Me)
            RellenaIdioma()
            cargaDatos()
        End If

    End Sub

    Public Sub RellenaIdioma()

        ' Each caption is a fixed row index into lanDs, so changing an index changes which text
        ' appears.
        Me.Text = lanDs.Tables(0).Rows(7).Item(idioma)

        Me.lblID.Text = lanDs.Tables(0).Rows(41).Item(idioma)
        Me.lblCodigo.Text = lanDs.Tables(0).Rows(33).Item(idioma)
        Me.lblDes.Text = lanDs.Tables(0).Rows(34).Item(idioma)
        Me.lblPrecio.Text = lanDs.Tables(0).Rows(89).Item(idioma)
        Me.lblIVA.Text = lanDs.Tables(0).Rows(42).Item(idioma)
        Me.chkControlStock.Text = lanDs.Tables(0).Rows(169).Item(idioma)
        Me.lblStock.Text = lanDs.Tables(0).Rows(170).Item(idioma)
        Me.chkConsumible.Text = lanDs.Tables(0).Rows(171).Item(idioma)


    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click

        Dim frmLista As New frmListaTipo

        ' DatoBusqueda is cleared first so that a value left over from an earlier search is not
        ' taken as a new selection.
        tipoLista = 5
        DatoBusqueda = ""
        frmLista.ShowDialog()
        frmLista.Dispose()

        ' si despues de consultar la ventana, hay algo, es que frmListaTipo lleno el datobusqueda
        If Len(DatoBusqueda) > 0 Then

            ' Val turns the selected text into a number, for example "12" becomes 12, so the query
            ' is built on a number.
            criterio = "Select * from CARGOS where ID=" & Val(DatoBusqueda)
            actualiza(criterio)

            Dim dt As DataTable = dbDataSet.Tables(0)
            txtID.Text = dt.Rows(0)("ID")
            txtCodigo.Text = dt.Rows(0)("codigo")
            txtDes.Text = dt.Rows(0)("Nombre")
            txtPrecio.Text = dt.Rows(0)("PRECIO")
            cbIVA.Text = dt.Rows(0)("IVA")
            ' Setting Checked raises CheckedChanged only when the value changes, so the stock
            ' fields are reloaded from this single-row result here as well, as cargaDatos does.
            chkControlStock.Checked = CBool(dt.Rows(0)("ControlaStocks"))
            activaControlStock(chkControlStock.Checked)

            dt = Nothing

        End If

    End Sub

    Sub cargaDatos()

        Dim i As Int16

        ' The VAT percentages are loaded first so cbIVA has items before its text is set from
        ' them. CARGOS is queried second, so dbDataSet ends up holding the rows that
        ' activaControlStock and cmdOk_Click read.
        criterio = "SELECT * FROM tipoiva"
        actualiza(criterio)

        For i = 0 To dbDataSet.Tables(0).Rows.Count - 1

            cbIVA.Items.Add(dbDataSet.Tables(0).Rows(i)("PorcentajeIVA"))

        Next

        criterio = "SELECT * FROM CARGOS"
        actualiza(criterio)

        ' When rows exist, the first one is shown. When there are none, search is disabled and the
        ' form starts a new item with ID 1.
        If dbDataSet.Tables(0).Rows.Count > 0 Then

            cmdBuscar.Enabled = True

            txtID.Text = dbDataSet.Tables(0).Rows(0)("id")
            txtCodigo.Text = dbDataSet.Tables(0).Rows(0)("Codigo")
            txtDes.Text = dbDataSet.Tables(0).Rows(0)("Nombre")
            txtPrecio.Text = dbDataSet.Tables(0).Rows(0)("Precio")
            cbIVA.Text = dbDataSet.Tables(0).Rows(0)("iva")
            chkControlStock.Checked = CBool(dbDataSet.Tables(0).Rows(0)("ControlaStocks"))
            activaControlStock(chkControlStock.Checked)

        Else

            cmdBuscar.Enabled = False

            txtID.Text = "1"
            txtCodigo.Text = ""
            txtDes.Text = ""
            txtPrecio.Text = 0
            cbIVA.Text = cbIVA.Items(0)
            activaControlStock(False)

        End If

    End Sub

    Sub activaControlStock(ByVal activado As Boolean)

        If activado = True Then

            ' Reads Stock and Consumible from the loaded row of the item shown; an item not yet
            ' saved has none and starts with a stock of 0.
            Dim filas() As DataRow = dbDataSet.Tables(0).Select("id=" & Val(txtID.Text))
            If filas.Length > 0 AndAlso IsDBNull(filas(0)("Stock")) = False Then

                txtStock.Text = filas(0)("Stock")

            Else

                txtStock.Text = "0"

            End If

            ' AndAlso reads Consumible only when a matching row exists. Otherwise the box is left
            ' unchecked.
            chkConsumible.Checked = filas.Length > 0 AndAlso CBool(filas(0)("Consumible"))
            chkConsumible.Enabled = True
            lblStock.Enabled = True
            txtStock.Enabled = True

        Else

            ' Turning stock control off resets Consumible and the stock to 0, so a later save
            ' writes stock 0 and consumible False.
            chkConsumible.Enabled = False
            chkConsumible.Checked = False
            lblStock.Enabled = False
            txtStock.Text = "0"
            txtStock.Enabled = False

        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' When demo is 1, saving is blocked entirely.
        If demo = 1 Then

            MessageBox.Show("Demo Soft")

            Exit Sub

        End If

        If compruebaCampos(Me) = False Then

            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))

        Else

            ' NewRow takes its columns from the table currently loaded, so the names set below
            ' must exist in it. The row is passed to guardar_datos rather than added to the table.
            Dim dr As DataRow = dbDataSet.Tables(0).NewRow
            dr("id") = Me.txtID.Text
            dr("codigo") = Me.txtCodigo.Text
            dr("nombre") = Me.txtDes.Text
            dr("precio") = StrToDouble(Me.txtPrecio.Text)
            dr("IVA") = StrToDouble(Me.cbIVA.Text)
            dr("controlastocks") = Me.chkControlStock.Checked
            dr("stock") = StrToDouble(Me.txtStock.Text)
            dr("consumible") = Me.chkConsumible.Checked

            Dim dv As DataView = New DataView
            dv.Table = dbDataSet.Tables(0)
            ' If ID 3 is among the loaded rows, the save becomes a MODIFICA for id 3; otherwise it
            ' is a NUEVO. After a search, only the searched row is loaded.
            dv.RowFilter = "[id]=" & Me.txtID.Text

            If dv.Count > 0 Then

                guardar_datos(dr, ruta, "SELECT * FROM cargos WHERE id=" & Val(Me.txtID.Text), "MODIFICA")

            Else

                guardar_datos(dr, ruta, "SELECT * FROM cargos", "NUEVO")

            End If

            If todoOk = True Then

                Me.Hide()
                Close()

            End If

        End If

    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged


    End Sub

    Private Sub txtPrecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.LostFocus

        Me.txtPrecio.Text = StrToStr(Me.txtPrecio.Text)

    End Sub

    Private Sub txtIVA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        borraFicha(Me)

        ' The value is held in an Int16, so it must fit within -32768 to 32767.
        Dim ultimo As Int16 = buscaUltimo("cargos", "id")

        txtID.Text = ultimo
        txtDes.Text = "-"
        txtPrecio.Text = 0
        cbIVA.Text = cbIVA.Items(0)
        ' Setting Checked raises CheckedChanged only when the value changes, so activaControlStock
        ' is also called directly to reset the stock fields in every case.
        chkControlStock.Checked = False
        activaControlStock(False)

        txtDes.Focus()

    End Sub

    Private Sub chkControlStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkControlStock.CheckedChanged

        ' This keeps the stock fields in step whenever the box is toggled.
        activaControlStock(chkControlStock.Checked)

    End Sub
End Class
