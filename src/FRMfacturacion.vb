' Lets the user edit the configuration values read from CFG (invoice series, second series,
' proforma series, general VAT, publicidad text, payment method) and the three counters in
' CONTADORES. On load, the form checks permission 5, then fills its labels from lanDs and its
' fields from the database. Each query goes through the shared criterio variable, and its result
' is read from dbDataSet or dsTmp. The CFG snapshot is kept in dsCopia so that OK can rebuild a
' whole CFG row, save it, and then update the counters with a separate UPDATE.
Imports System.Data.OleDb
Public Class frmfacturacion
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds a copy of the CFG query result taken in rellenaDatos. OK restores it into dbDataSet,
    ''' because later queries replace dbDataSet's contents.
    ''' </summary>
    Dim dsCopia As New DataSet

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Close()
    End Sub

    Private Sub frmfacturacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not compruebaPermisos(5) Then
            ' Each message is looked up by row index in lanDs, using the current idioma column.
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Close()
            Me.Hide()
        Else
            ' The form is cleared before any text or data is filled in.
            borraFicha(Me)
            RellenaIdioma()
            rellenaDatos()

        End If
    End Sub
    Sub RellenaIdioma()
        '06072004
        'Pone a letras del idioma todas los textos del formulario,incluidas las tablas

        Me.Text = lanDs.Tables(0).Rows(101).Item(idioma)
        lblSerie.Text = lanDs.Tables(0).Rows(43).Item(idioma)
        ' The second series label reuses the series text with " 2" appended, so it follows the
        ' language automatically.
        lblSerie2.Text = lanDs.Tables(0).Rows(43).Item(idioma) & " 2"
        lblPublicidad.Text = lanDs.Tables(0).Rows(44).Item(idioma)
        lblIVA.Text = lanDs.Tables(0).Rows(42).Item(idioma)
        lblFormaPago.Text = lanDs.Tables(0).Rows(167).Item(idioma)
        lblOferta.Text = "Serie Proforma"



    End Sub

    Sub rellenaDatos()
        'rellena combos
        criterio = "SELECT * FROM tipoiva"
        actualiza(criterio)
        Dim iLoop As Short
        ' Every PorcentajeIVA value from tipoiva becomes a combo entry, in the order returned.
        For iLoop = 0 To dbDataSet.Tables(0).Rows.Count - 1
            cbIVA.Items.Add(dbDataSet.Tables(0).Rows(iLoop).Item("PorcentajeIVA"))
        Next

        Dim dbTable As System.Data.DataTable

        criterio = "SELECT * FROM CFG"
        actualiza(criterio)
        ' The copy is taken right after the CFG query, before the CONTADORES query below replaces
        ' dbDataSet.
        dsCopia = dbDataSet.Copy()
        dbTable = dbDataSet.Tables(0)
        ' All CFG fields stay unchanged if the table has no rows.
        If dbTable.Rows.Count > 0 Then

            txtSerie.Text = dbTable.Rows(0).Item("SerieFactura")
            txtSerie2.Text = dbTable.Rows(0).Item("serieFactura2")
            txtSerieOferta.Text = dbTable.Rows(0).Item("SerieOferta")
            cbIVA.Text = dbTable.Rows(0).Item("IVAGENERAL")
            txtPublicidad.Text = dbTable.Rows(0).Item("publicidad")
            txtFormaPago.Text = dbTable.Rows(0).Item("FormaPago")
            'buscar descripcion forma de pago
            lblDes.Text = buscaDesFormaPago(CShort(dbTable.Rows(0).Item("FormaPago")))
        End If
        dbTable = Nothing
        criterio = "SELECT * FROM CONTADORES"
        actualiza(criterio)
        txtconta1.Text = dbDataSet.Tables(0).Rows(0).Item("numFacturas")
        txtConta2.Text = dbDataSet.Tables(0).Rows(0).Item("numfacturas2")
        txtContaOferta.Text = dbDataSet.Tables(0).Rows(0).Item("numOfertas")

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If compruebaCampos(Me) = False Then 'falta algo por introdducir
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Exit Sub
        End If
        If Not IsNumeric(txtconta1.Text) Or Not IsNumeric(txtConta2.Text) Or Not IsNumeric(txtContaOferta.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(108).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Exit Sub
        End If
        ' Puts the CFG snapshot back into dbDataSet, so that NewRow has CFG's columns rather than
        ' those of the last query run.
        dbDataSet = dsCopia.Copy()
        Dim myrow As DataRow

        ' The new row copies every column the form does not edit from the loaded CFG row. Only the
        ' series, IVA, publicidad and formaPago values come from the controls.
        myrow = dbDataSet.Tables(0).NewRow
        myrow("ID") = dbDataSet.Tables(0).Rows(0).Item("id")
        myrow("Nombre") = dbDataSet.Tables(0).Rows(0).Item("nombre")
        myrow("Direccion") = dbDataSet.Tables(0).Rows(0).Item("direccion")
        myrow("Poblacion") = dbDataSet.Tables(0).Rows(0).Item("poblacion")
        myrow("CP") = dbDataSet.Tables(0).Rows(0).Item("cp")
        myrow("Estado") = dbDataSet.Tables(0).Rows(0).Item("estado")
        myrow("Telefono") = dbDataSet.Tables(0).Rows(0).Item("telefono")
        myrow("fax") = dbDataSet.Tables(0).Rows(0).Item("fax")
        myrow("email") = dbDataSet.Tables(0).Rows(0).Item("email")
        myrow("web") = dbDataSet.Tables(0).Rows(0).Item("web")
        myrow("logo") = dbDataSet.Tables(0).Rows(0).Item("logo")

        myrow("serieFactura") = txtSerie.Text
        myrow("serieFactura2") = txtSerie2.Text
        myrow("serieOferta") = txtSerieOferta.Text
        myrow("IvaGeneral") = StrToDouble(cbIVA.Text)
        myrow("CIF") = dbDataSet.Tables(0).Rows(0).Item("cif")
        myrow("codigo") = dbDataSet.Tables(0).Rows(0).Item("codigo")

        myrow("publicidad") = novacia(txtPublicidad.Text)
        myrow("Gesthotel") = dbDataSet.Tables(0).Rows(0).Item("gesthotel")
        myrow("wifi") = dbDataSet.Tables(0).Rows(0).Item("wifi")
        myrow("formaPago") = txtFormaPago.Text
        ' The row is written against CFG id=1 in "MODIFICA" mode.
        guardar_datos(myrow, ruta, "SELECT * FROM CFG WHERE id=1", "MODIFICA")

        ' The counters are written as text. They pass the IsNumeric check above, so values such as
        ' "12" or "0" are accepted.
        criterio = "UPDATE CONTADORES SET numfacturas='" + txtconta1.Text + "', numfacturas2='" + txtConta2.Text + "', numofertas='" + txtContaOferta.Text + "' WHERE ID=1"

        Ejecomand(criterio)
        If todoOk Then
            Me.Hide()
            Close()
        End If
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim busca As New frmListaTipo
        ' tipoLista 6 selects the list shown by frmListaTipo. DatoBusqueda is cleared first, so if
        ' it is still empty after the dialog closes, nothing was picked.
        tipoLista = 6
        DatoBusqueda = ""
        busca.ShowDialog()
        busca.Dispose()

        If Len(DatoBusqueda) > 0 Then
            ' Single quotes in the picked code are doubled before it is placed in the SQL text.
            criterio = "Select * from FormaPago where codigo='" & Replace(DatoBusqueda, "'", "''") & "'"
            actualizaTmp(criterio)
            Dim formaPago As System.Data.DataTable
            formaPago = dsTmp.Tables(0)
            txtFormaPago.Text = formaPago.Rows(0).Item("codigo")
            lblDes.Text = formaPago.Rows(0).Item("Descripcion")
            formaPago = Nothing
        End If
    End Sub

    Private Sub lblDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDes.Click

    End Sub

    Private Sub txtFormaPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFormaPago.TextChanged

    End Sub

    Private Sub txtFormaPago_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFormaPago.Validated
        ' Runs when focus leaves the payment field. It checks the typed code against FormaPago,
        ' the same way the search button does.
        criterio = "Select * from FormaPago where codigo='" & Replace(txtFormaPago.Text, "'", "''") & "'"
        actualizaTmp(criterio)
        If dsTmp.Tables(0).Rows.Count > 0 Then
            lblDes.Text = dsTmp.Tables(0).Rows(0).Item("Descripcion")
        Else
            MessageBox.Show(lanDs.Tables(0).Rows(168).Item(idioma))
            lblDes.Text = ""
        End If

    End Sub

    Private Sub lblOferta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOferta.Click

    End Sub
End Class
