''' <summary>
''' Shows one invoice or quote, chosen by DatoAMostrar, SerieAMostrar and tipoDoc, which must be set
''' before the form loads. On Load the labels are filled from lanDs, and the header and lines are
''' read from CabFras and LinFras into the text boxes and the DGLineas grid. Each query is built
''' into the shared criterio, run by actualiza, and read at once from dbDataSet.Tables(0), so code
''' that still needs an earlier result must not run another query first. After each line is added,
''' changed or removed, recargalista reloads the grid, sets txtImpTotal and rewrites the header
''' totals. A quote gets its header row only when a customer is entered or searched or the header is
''' saved, and btnFacturar turns a saved quote into an invoice; the flags cabModificada,
''' modificando, lineaMod and configurada carry state between the handlers.
''' </summary>
Public Class frmdoc

    ''' <summary>
    ''' Document number as text. It is quoted into every query and also passed through CShort for
    ''' recargalista, so it must be a whole number in the Short range, such as "125", or the
    ''' conversion throws.
    ''' </summary>
    Public DatoAMostrar As String
    ''' <summary>
    ''' Series text matched against textoserie. For a quote it is the series that btnFacturar
    ''' replaces with the chosen invoice series.
    ''' </summary>
    Public SerieAMostrar As String
    ''' <summary>
    ''' 0 for an invoice and 1 for a quote, as the Select Case in rellenaDatos marks them. It also
    ''' sets the title, whether btnFacturar shows and the tipoLista value left on closing;
    ''' rellenaDatos fills nothing for any other value.
    ''' </summary>
    Public tipoDoc As Short

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Handles cmdCancel. Nothing is saved here, so header edits not yet stored through cmdOk or
    ''' cmdAdd are dropped, while lines are already stored as each one is added.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three public fields are read here, so they must be set before the form is shown;
    ''' borraFicha runs first so a found document is written into emptied boxes.
    ''' </summary>
    Private Sub frmdoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        borraFicha(Me)
        rellenaidioma()
        rellenaDatos()
    End Sub

    ''' <summary>
    ''' Each text is taken from lanDs.Tables(0) by a fixed row index, with idioma choosing the
    ''' column, so every index must match its row in that table.
    ''' </summary>
    Public Sub rellenaidioma()
        ' Only an invoice shows its series and number in the title; any other type gets the plain
        ' title and the button that turns it into an invoice.
        If Me.tipoDoc = 0 Then
            Me.Text = lanDs.Tables(0).Rows(86).Item(idioma) & " " & SerieAMostrar & " " & DatoAMostrar
        Else
            Me.Text = lanDs.Tables(0).Rows(86).Item(idioma)
            Me.btnFacturar.Visible = True
        End If
        Me.lblCIF.Text = lanDs.Tables(0).Rows(19).Item(idioma)
        Me.lblNombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        Me.lblDireccion.Text = lanDs.Tables(0).Rows(21).Item(idioma)
        Me.lblPoblacion.Text = lanDs.Tables(0).Rows(22).Item(idioma)
        Me.lblPais.Text = lanDs.Tables(0).Rows(23).Item(idioma)
        Me.lblNfac.Text = lanDs.Tables(0).Rows(86).Item(idioma)
        Me.lblFecha.Text = lanDs.Tables(0).Rows(69).Item(idioma)
        Me.lblImporte.Text = lanDs.Tables(0).Rows(125).Item(idioma)
        Me.lblCodigo.Text = lanDs.Tables(0).Rows(70).Item(idioma)
        Me.lblDes.Text = lanDs.Tables(0).Rows(34).Item(idioma)
        Me.lblQty.Text = lanDs.Tables(0).Rows(88).Item(idioma)
        Me.lblPrecio.Text = lanDs.Tables(0).Rows(89).Item(idioma)
        Me.lblIVA.Text = lanDs.Tables(0).Rows(42).Item(idioma)
        Me.lblImporte2.Text = lanDs.Tables(0).Rows(71).Item(idioma)
    End Sub

    ''' <summary>
    ''' After a found document is shown, recargalista also rewrites that header's totals, so just
    ''' opening a document updates its CabFras row.
    ''' </summary>
    Public Sub rellenaDatos()
        Select Case tipoDoc
            Case 0 'Fra
                general.criterio = "SELECT * FROM CabFras where (numero='" & textoSQL(Me.DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=0)"
                actualiza(criterio)
                ' With no header there is nothing to show: the form is left empty and the lines
                ' are not read.
                If dbDataSet.Tables(0).Rows.Count > 0 Then
                    With dbDataSet.Tables(0)
                        txtNFac.Text = .Rows(0).Item("numero")
                        txtSerie.Text = .Rows(0).Item("textoserie")
                        txtcif.Text = .Rows(0).Item("cifhuesped")
                        txtFecha.Text = .Rows(0).Item("Fecha")
                        txtNombre.Text = .Rows(0).Item("NomHuesped")
                        txtDireccion.Text = novacia(.Rows(0).Item("DirHuesped"))
                        txtCP.Text = novacia(.Rows(0).Item("cphuesped"))
                        txtPoblacion.Text = novacia(.Rows(0).Item("PobHuesped"))
                        txtPais.Text = novacia(.Rows(0).Item("EstadoHuesped"))
                    End With
                    ' Lines are matched on the same number, series and type as the header just
                    ' read.
                    criterio = "SELECT * FROM LinFras WHERE (NumFra='" & textoSQL(DatoAMostrar) & "' And textoserie = '" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=0)"
                    actualiza(criterio)
                    ' The grid is bound only when lines exist; with none it keeps what borraFicha
                    ' left.
                    If dbDataSet.Tables(0).Rows.Count > 0 Then
                        DGLineas.DataSource = dbDataSet.Tables(0)
                        ' configurada makes the table style be added to DGLineas only once per
                        ' form, even if rellenaDatos runs again.
                        If configurada = False Then
                            cfgLista(dbDataSet.Tables(0).ToString)
                        End If
                        DGLineas.ReadOnly = True
                    End If
                    ' Rebinds the grid ordered by NumLinea and sets txtImpTotal; CShort throws
                    ' here if DatoAMostrar is not a whole number in the Short range.
                    Me.recargalista(CShort(Me.DatoAMostrar), Me.SerieAMostrar, Me.tipoDoc)
                Else
                    borraFicha(Me)
                    Exit Sub
                End If
            Case 1 'Oferta
                ' Same steps as the invoice branch, but the type in both queries comes from
                ' tipoDoc instead of a fixed 0.
                general.criterio = "SELECT * FROM CabFras where (numero='" & textoSQL(Me.DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
                actualiza(criterio)
                If dbDataSet.Tables(0).Rows.Count > 0 Then
                    With dbDataSet.Tables(0)
                        txtNFac.Text = .Rows(0).Item("numero")
                        txtSerie.Text = .Rows(0).Item("textoserie")
                        txtcif.Text = .Rows(0).Item("cifhuesped")
                        txtFecha.Text = .Rows(0).Item("Fecha")
                        txtNombre.Text = .Rows(0).Item("NomHuesped")
                        txtDireccion.Text = novacia(.Rows(0).Item("DirHuesped"))
                        txtCP.Text = novacia(.Rows(0).Item("cphuesped"))
                        txtPoblacion.Text = novacia(.Rows(0).Item("PobHuesped"))
                        txtPais.Text = novacia(.Rows(0).Item("EstadoHuesped"))
                    End With

                    criterio = "SELECT * FROM LinFras WHERE (NumFra='" & textoSQL(DatoAMostrar) & "' And textoserie = '" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
                    actualiza(criterio)
                    If dbDataSet.Tables(0).Rows.Count > 0 Then
                        DGLineas.DataSource = dbDataSet.Tables(0)
                        If configurada = False Then
                            cfgLista(dbDataSet.Tables(0).ToString)
                        End If
                        DGLineas.ReadOnly = True
                    End If
                    Me.recargalista(CShort(Me.DatoAMostrar), Me.SerieAMostrar, Me.tipoDoc)
                Else
                    ' A quote that is not found yet is started as a new one with today's date and
                    ' the given series and number. Its header row is only written once a customer
                    ' is chosen or the header is saved.
                    borraFicha(Me)
                    Me.txtFecha.Text = Today.ToShortDateString
                    Me.txtSerie.Text = Me.SerieAMostrar
                    Me.txtNFac.Text = Me.DatoAMostrar
                    If configurada = False Then
                        cfgLista(dbDataSet.Tables(0).ToString)
                    End If
                    DGLineas.ReadOnly = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The query is built from DatoAMostrar, SerieAMostrar and tipoDoc, so the numFra argument does
    ''' not change which lines are summed. With no lines the loop does not run and 0 is returned;
    ''' lines with ImporteIVA 24.2 and 12.1 give 36.3.
    ''' </summary>
    Function calculaImporte(ByVal numFra As String) As Double
        Dim importeFra As Double = 0
        'esto calcula el valor de los conceptos en la factura
        Dim i As Short
        criterio = "SELECT * FROM LinFras WHERE NumFra='" & textoSQL(Me.DatoAMostrar) & "' and textoSerie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc)
        actualiza(criterio)
        For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
            importeFra = importeFra + dbDataSet.Tables(0).Rows(i).Item("ImporteIVA")
        Next
        calculaImporte = importeFra
    End Function

    ''' <summary>
    ''' DataGrid applies a table style only when its MappingName equals the name of the bound table,
    ''' so tabla must be the name of the table later bound to DGLineas. Only the columns added here
    ''' are shown.
    ''' </summary>
    Sub cfgLista(ByVal tabla As String)
        Dim TableStyle1 As New DataGridTableStyle
        Dim columna As DataGridTextBoxColumn
        TableStyle1.MappingName = tabla
        TableStyle1.ColumnHeadersVisible = False
        columna = New DataGridTextBoxColumn
        columna.MappingName = "Descripcion"
        columna.HeaderText = lanDs.Tables(0).Rows(123).Item(idioma)   '"Descripción"
        columna.Width = 300
        TableStyle1.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        columna.MappingName = "Cantidad"
        columna.HeaderText = lanDs.Tables(0).Rows(88).Item(idioma)   '"Cantidad"
        columna.Width = 60
        TableStyle1.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        columna.MappingName = "Precio"
        columna.HeaderText = lanDs.Tables(0).Rows(89).Item(idioma)   '"Precio"
        columna.Width = 50
        ' "0.00" shows two decimals, so 12.5 shows as 12.50; Descripcion, Cantidad and Numlinea
        ' are shown as stored.
        columna.Format = "0.00"
        TableStyle1.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        columna.MappingName = "Importe"
        columna.HeaderText = lanDs.Tables(0).Rows(71).Item(idioma)
        columna.Width = 70
        columna.Format = "0.00"
        TableStyle1.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        columna.MappingName = "IVA"
        columna.HeaderText = lanDs.Tables(0).Rows(124).Item(idioma)   '" % "
        columna.Width = 40
        columna.Format = "0.00"
        TableStyle1.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        columna.MappingName = "importeIVA"
        columna.HeaderText = lanDs.Tables(0).Rows(125).Item(idioma)
        columna.Width = 70
        columna.Format = "0.00"
        columna.ReadOnly = True
        TableStyle1.GridColumnStyles.Add(columna)
        ' Numlinea must stay the seventh style, index 6, because DGLineas_DoubleClick reads the
        ' line number from that column.
        columna = New DataGridTextBoxColumn
        columna.MappingName = "Numlinea"
        columna.HeaderText = "L"
        columna.Width = 10
        TableStyle1.GridColumnStyles.Add(columna)
        DGLineas.TableStyles.Add(TableStyle1)
        dobleClicLista(TableStyle1, AddressOf DGLineas_DoubleClick)
        configurada = True
    End Sub

    ''' <summary>
    ''' The header is saved only when cabModificada is True and the answer is OK. generaFraPDF then
    ''' runs in every case, also after Cancel or when nothing was changed.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim ret As Boolean = False

        If cabModificada Then
            'caja de mensaje
            If MessageBox.Show(lanDs.Tables(0).Rows(186).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OKCancel) = DialogResult.OK Then
                ret = True
            End If
        End If
        If ret Then
            ' criterio is kept after this query because guardar_datos receives it to find the same
            ' header row again.
            criterio = "SELECT * FROM CabFras WHERE NUMERO='" & textoSQL(txtNFac.Text) & "' AND TEXTOSERIE='" & textoSQL(Me.SerieAMostrar) & "' AND TIPODOC=" & CStr(Me.tipoDoc)
            actualiza(criterio)
            ' For a quote with no header row yet, creaCabeceraOferta inserts one and queries again
            ' so Rows(0) below exists; for an invoice with no row, Rows(0) throws.
            creaCabeceraOferta()
            With dbDataSet.Tables(0)
                .Rows(0).Item("CIFHuesped") = txtcif.Text
                ' CDate throws on a date box that does not parse, before anything is saved.
                .Rows(0).Item("fecha") = CDate(txtFecha.Text)
                .Rows(0).Item("NomHuesped") = txtNombre.Text
                .Rows(0).Item("DirHuesped") = novacia(txtDireccion.Text)
                .Rows(0).Item("Pobhuesped") = novacia(txtPoblacion.Text)
                .Rows(0).Item("cphuesped") = novacia(txtCP.Text)
                .Rows(0).Item("EstadoHuesped") = novacia(txtPais.Text)
                ' The stored total with VAT comes from txtImpTotal as last set by recargalista.
                .Rows(0).Item("ImporteIVAincl") = StrToDouble(Me.txtImpTotal.Text)
            End With
            guardar_datos(dbDataSet.Tables(0).Rows(0), ruta, criterio, "MODIFICA")
        End If
        generaFraPDF(txtNFac.Text, tipoDoc, Me.txtSerie.Text)

    End Sub

    ''' <summary>
    ''' The form closes only after a confirmed save: when cabModificada is False, or the answer is
    ''' Cancel, ret stays False and the form stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim ret As Boolean = False

        If cabModificada Then
            'caja de mensaje
            If MessageBox.Show(lanDs.Tables(0).Rows(186).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OKCancel) = DialogResult.OK Then
                ret = True
            End If
        End If
        If ret Then
            criterio = "SELECT * FROM CabFras WHERE NUMERO='" & textoSQL(txtNFac.Text) & "' AND TEXTOSERIE='" & textoSQL(Me.SerieAMostrar) & "' AND TIPODOC=" & CStr(Me.tipoDoc)
            actualiza(criterio)
            creaCabeceraOferta()
            With dbDataSet.Tables(0)
                .Rows(0).Item("CIFHuesped") = txtcif.Text
                .Rows(0).Item("fecha") = CDate(txtFecha.Text)
                .Rows(0).Item("NomHuesped") = txtNombre.Text
                .Rows(0).Item("DirHuesped") = novacia(txtDireccion.Text)
                .Rows(0).Item("Pobhuesped") = novacia(txtPoblacion.Text)
                .Rows(0).Item("cphuesped") = novacia(txtCP.Text)
                .Rows(0).Item("EstadoHuesped") = novacia(txtPais.Text)
                .Rows(0).Item("ImporteIVAincl") = StrToDouble(Me.txtImpTotal.Text)
            End With
            guardar_datos(dbDataSet.Tables(0).Rows(0), ruta, criterio, "MODIFICA")
            Me.Hide()
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' A new quote whose customer box was never left has no header row in the result of criterio
    ''' yet: it is added, and the quote counter advanced, as that box would have done.
    ''' </summary>
    Private Sub creaCabeceraOferta()
        If dbDataSet.Tables(0).Rows.Count = 0 And Me.tipoDoc = 1 Then
            ' Only the key columns are inserted, with the three values bound to the question marks
            ' in order; the caller fills the other columns and saves them with MODIFICA.
            Ejecomand("INSERT INTO CabFras (Numero, TextoSerie, TipoDoc) VALUES (?, ?, ?)", txtNFac.Text, Me.SerieAMostrar, Me.tipoDoc)
            incNumOferta()
            ' Running the caller's criterio again puts the new row in dbDataSet, where the caller
            ' reads it as Rows(0).
            actualiza(criterio)
        End If
    End Sub
    ''' <summary>
    ''' tipoLista 4 picks the list that frmListaTipo shows. DatoBusqueda is cleared first, so an
    ''' empty value after the dialog means nothing was chosen.
    ''' </summary>
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim frmLista As frmListaTipo
        Dim arrayDatos() As String
        frmLista = New frmListaTipo
        tipoLista = 4
        DatoBusqueda = ""
        frmLista.ShowDialog()
        If Len(DatoBusqueda) > 0 Then
            ' The pick is split on ";" and its second field is looked up as a CIF (tipo 2); a
            ' value with no ";" makes arrayDatos(1) throw.
            arrayDatos = Split(DatoBusqueda, ";")
            Me.ClienteEncontrado = buscocliente(arrayDatos(1), 2)
        End If

        ' Runs also when nothing was picked, so a new quote can get a header holding whatever the
        ' customer boxes contain.
        If Me.tipoDoc = 1 Then
            Dim nuevoRegistro As DataRow
            criterio = "SELECT * FROM CabFras where (numero='" & textoSQL(Me.DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
            actualiza(criterio)
            ' For a quote, the header row is created the first time a customer is set (or the
            ' header is saved), and the quote counter is advanced only then, so it is advanced
            ' once per new quote.
            If dbDataSet.Tables(0).Rows.Count = 0 Then
                nuevoRegistro = dbDataSet.Tables(0).NewRow
                nuevoRegistro.Item("Numero") = DatoAMostrar
                nuevoRegistro.Item("textoserie") = SerieAMostrar
                nuevoRegistro.Item("TipoDoc") = tipoDoc
                ' numserie, iva and ImporteIVAincl start at 0; recargalista writes the line totals
                ' into the header once lines are saved.
                nuevoRegistro.Item("numserie") = 0
                nuevoRegistro.Item("Fecha") = CDate(txtFecha.Text)
                nuevoRegistro.Item("CIFhuesped") = txtcif.Text
                nuevoRegistro.Item("NomHuesped") = novacia(Me.txtNombre.Text)
                nuevoRegistro.Item("dirhuesped") = novacia(txtDireccion.Text)
                nuevoRegistro.Item("pobHuesped") = novacia(txtPoblacion.Text)
                nuevoRegistro.Item("cpHuesped") = novacia(txtCP.Text)
                nuevoRegistro.Item("estadohuesped") = novacia(txtPais.Text)
                nuevoRegistro.Item("iva") = 0
                nuevoRegistro.Item("ImporteIVAincl") = 0
                guardar_datos(nuevoRegistro, ruta, "SELECT * FROM CABFRAS", "NUEVO")
                incNumOferta()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal, e.g. it's becomes
    ''' it''s; numeric keys go through CStr(CLng(...)) instead.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' tipo 1 looks up by numeric id, where CLng throws on non-numeric text; any other tipo looks
    ''' up by CIF. Results are read from dsTmp, not dbDataSet, and on a match the customer boxes are
    ''' filled and True is returned.
    ''' </summary>
    Function buscocliente(ByVal numero As String, ByVal tipo As Short) As Boolean
        If tipo = 1 Then
            criterio = "Select * from clientes where id=" & CStr(CLng(numero))
        Else
            criterio = "Select * from clientes where cif='" & textoSQL(numero) & "'"
        End If
        actualizaTmp(criterio)
        ' Only the first row is used when several clients match.
        If dsTmp.Tables(0).Rows.Count > 0 Then
            buscocliente = True
            With dsTmp.Tables(0)
                txtcif.Text = dsTmp.Tables(0).Rows(0).Item("cif")
                txtNombre.Text = dsTmp.Tables(0).Rows(0).Item("nombre") & " " & dsTmp.Tables(0).Rows(0).Item("apellidos")
                txtDireccion.Text = dsTmp.Tables(0).Rows(0).Item("direccion")
                txtPoblacion.Text = dsTmp.Tables(0).Rows(0).Item("poblacion")
                txtCP.Text = dsTmp.Tables(0).Rows(0).Item("cp")
                txtPais.Text = dsTmp.Tables(0).Rows(0).Item("estado")
            End With
        Else
            Return False
        End If
    End Function

    Private Sub txtcif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcif.TextChanged
    End Sub

    ''' <summary>
    ''' Validated fires on each exit from the box that passes validation, changed or not, so just
    ''' tabbing through the box marks the header as modified.
    ''' </summary>
    Private Sub txtcif_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcif.Validated
        Dim nuevoRegistro As DataRow
        ' The text is uppercased and passed through ConvierteNIF, and a lookup runs only when the
        ' result is longer than three characters; when no client matches, the other boxes keep
        ' what they held.
        Me.txtcif.Text = UCase(txtcif.Text)
        Me.txtcif.Text = ConvierteNIF(txtcif.Text)
        If Len(txtcif.Text) > 3 Then
            Me.ClienteEncontrado = buscocliente(Me.txtcif.Text, 2)
        End If
        Me.cabModificada = True
        ' Mono also validates every box when the form closes, once it is hidden: no quote is
        ' started then (nor one just invoiced started again).
        If Me.tipoDoc = 1 And Me.Visible Then
            ' Same header creation as in cmdBuscar_Click: whichever runs first inserts the row,
            ' and the other then finds it and does nothing.
            criterio = "SELECT * FROM CabFras where (numero='" & textoSQL(Me.DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count = 0 Then
                nuevoRegistro = dbDataSet.Tables(0).NewRow
                nuevoRegistro.Item("Numero") = DatoAMostrar
                nuevoRegistro.Item("textoserie") = SerieAMostrar
                nuevoRegistro.Item("TipoDoc") = tipoDoc
                nuevoRegistro.Item("numserie") = 0
                ' CDate throws if the date box holds text that is not a date, and then no header
                ' is written.
                nuevoRegistro.Item("Fecha") = CDate(txtFecha.Text)
                nuevoRegistro.Item("CIFhuesped") = txtcif.Text
                nuevoRegistro.Item("NomHuesped") = novacia(Me.txtNombre.Text)
                nuevoRegistro.Item("dirhuesped") = novacia(txtDireccion.Text)
                nuevoRegistro.Item("pobHuesped") = novacia(txtPoblacion.Text)
                nuevoRegistro.Item("cpHuesped") = novacia(txtCP.Text)
                nuevoRegistro.Item("estadohuesped") = novacia(txtPais.Text)
                nuevoRegistro.Item("iva") = 0
                nuevoRegistro.Item("ImporteIVAincl") = 0
                guardar_datos(nuevoRegistro, ruta, "SELECT * FROM CABFRAS", "NUEVO")
                incNumOferta()
            End If
        End If
    End Sub

    Private Sub DGLineas_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DGLineas.Navigate
    End Sub

    Private Sub DGLineas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGLineas.DoubleClick
        ' Column 6 holds Numlinea in the order cfgLista sets; the value goes into DatoBusqueda,
        ' the same shared variable the list dialogs fill.
        DatoBusqueda = DGLineas.Item(DGLineas.CurrentCell.RowNumber, 6)
        If Len(DatoBusqueda) > 0 Then
            cargalinea(DatoBusqueda)
            Me.cmdRemove.Visible = True
            ' From here Button2 updates line lineaMod instead of inserting, and cmdRemove deletes
            ' it, until either one clears the flag.
            modificando = True
        End If
    End Sub

    ''' <summary>
    ''' The line must exist: with no match, Rows(0) throws. txtCodigo is left as it was, and
    ''' txtImporte gets the stored ImporteIVA, so saving without touching price, quantity or IVA
    ''' keeps that amount.
    ''' </summary>
    Sub cargalinea(ByVal linea As String)
        criterio = "SELECT * FROM LinFras WHERE (NumFra='" & textoSQL(DatoAMostrar) & "' And textoserie = '" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & " and NumLinea=" & CStr(CLng(linea)) & ")"
        actualiza(criterio)
        With dbDataSet.Tables(0)
            Me.txtDes.Text = .Rows(0).Item("descripcion")
            Me.txtQty.Text = .Rows(0).Item("Cantidad")
            Me.txtPrecio.Text = .Rows(0).Item("precio")
            Me.txtImporte.Text = .Rows(0).Item("ImporteIVA")
            Me.txtIVA.Text = .Rows(0).Item("IVA")
            Me.lineaMod = .Rows(0).Item("NumLinea")
        End With
    End Sub
    ''' <summary>
    ''' Set by cfgLista so the grid style is added only once.
    ''' </summary>
    Private configurada As Boolean = False
    ''' <summary>
    ''' NumLinea of the line loaded by cargalinea; Button2 updates it when modifying and cmdRemove
    ''' deletes it.
    ''' </summary>
    Private lineaMod As Short
    ''' <summary>
    ''' True from a double-click on a line until the next save or delete of a line.
    ''' </summary>
    Private modificando As Boolean = False
    ''' <summary>
    ''' Set by the header Validated handlers and by every line change; cmdOk and cmdAdd ask to save
    ''' the header only when it is True, and this form never sets it back to False.
    ''' </summary>
    Private cabModificada As Boolean = False
    Dim ClienteEncontrado As Boolean = False
    ''' <summary>
    ''' Picks a charge from list 5 and, through buscoProducto by ID, fills the line boxes; nothing
    ''' happens when nothing was picked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmLista As frmListaTipo
        frmLista = New frmListaTipo
        tipoLista = 5  'listado de cargos
        DatoBusqueda = ""
        frmLista.ShowDialog()
        If Len(DatoBusqueda) > 0 Then
            If buscoProducto(DatoBusqueda, 1) Then

            End If
        End If
    End Sub

    ''' <summary>
    ''' tipo 1 looks up by numeric ID, where CLng throws on other text; any other tipo looks up by
    ''' codigo. Unlike buscocliente it runs through actualiza, so dbDataSet then holds the CARGOS
    ''' result. txtImporte is not set here; it is computed when the quantity, price or IVA box is
    ''' left.
    ''' </summary>
    Function buscoProducto(ByVal numero As String, ByVal tipo As Short) As Boolean
        If tipo = 1 Then
            criterio = "Select * from CARGOS where ID=" & CStr(CLng(numero))
        Else
            criterio = "Select * from cargos where codigo='" & textoSQL(numero) & "'"
        End If
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            With dbDataSet.Tables(0)
                Me.txtCodigo.Text = .Rows(0).Item("codigo")
                Me.txtDes.Text = .Rows(0).Item("Nombre")
                Me.txtPrecio.Text = .Rows(0).Item("PRECIO")
                Me.txtIVA.Text = .Rows(0).Item("IVA")
                Me.txtQty.Text = 1
                Me.txtQty.Focus()
            End With
            Return True
        Else
            MessageBox.Show(lanDs.Tables(0).Rows(94).Item(idioma))
            Return False          'no se ha encontrado el cargo
        End If
    End Function

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only empty boxes are rejected; the zeros written after a save pass this check.
        If Len(txtPrecio.Text) > 0 And Len(txtQty.Text) <> 0 And Len(txtImporte.Text) <> 0 Then  'hay datos
            Me.cabModificada = True
            Dim nuevoRegistro As DataRow
            Dim numLinea As Integer

            criterio = "SELECT * FROM LinFras WHERE (NumFra='" & textoSQL(DatoAMostrar) & "' And textoserie = '" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ") order by numlinea asc"
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count = 0 Then
                numLinea = 10
            Else
                numLinea = dbDataSet.Tables(0).Rows(dbDataSet.Tables(0).Rows.Count - 1).Item("Numlinea") + 10
            End If
            ' NewRow on the LinFras result gives a row with that table's columns.
            nuevoRegistro = dbDataSet.Tables(0).NewRow
            nuevoRegistro.Item("NumFra") = DatoAMostrar
            nuevoRegistro.Item("textoserie") = SerieAMostrar
            nuevoRegistro.Item("tipodoc") = tipoDoc
            nuevoRegistro.Item("descripcion") = txtDes.Text
            nuevoRegistro.Item("cantidad") = StrToDouble(txtQty.Text)
            nuevoRegistro.Item("precio") = StrToDouble(txtPrecio.Text)
            ' Importe has no VAT: quantity 2 at price 10 gives 20, while txtImporte at 21 percent
            ' IVA holds 10 × 2 × 1.21 = 24.2.
            nuevoRegistro.Item("Importe") = StrToDouble(txtQty.Text) * StrToDouble(txtPrecio.Text)
            nuevoRegistro.Item("IVA") = StrToDouble(txtIVA.Text)
            ' Importeiva is taken from txtImporte, as loaded with the line or last computed by a
            ' Validated handler, not recomputed from the values stored above.
            nuevoRegistro.Item("Importeiva") = StrToDouble(txtImporte.Text)
            If modificando = False Then   'nueva linea
                nuevoRegistro.Item("Numlinea") = numLinea
                ' guardar_datos gets a query over the whole table to add a row, and for MODIFICA
                ' the query of the single line lineaMod.
                guardar_datos(nuevoRegistro, ruta, "SELECT * FROM LinFras", "NUEVO")
            Else      'estas modificando
                nuevoRegistro.Item("Numlinea") = Me.lineaMod
                criterio = "SELECT * FROM LinFras WHERE (NumFra='" & textoSQL(DatoAMostrar) & "' And textoserie = '" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & " and NumLinea=" & CStr(Me.lineaMod) & ")"
                guardar_datos(nuevoRegistro, ruta, criterio, "MODIFICA")
            End If
            ' Reloads the grid, txtImpTotal and the header totals, then empties the boxes and
            ' leaves edit mode.
            Me.recargalista(CShort(Me.DatoAMostrar), Me.SerieAMostrar, Me.tipoDoc)
            Me.txtCodigo.Text = ""
            Me.txtDes.Text = ""
            Me.txtPrecio.Text = 0
            Me.txtQty.Text = 0
            Me.txtIVA.Text = 0
            Me.txtImporte.Text = 0
            Me.modificando = False
            cmdRemove.Visible = False
        Else          'no hay datos
            MessageBox.Show(lanDs.Tables(0).Rows(92).Item(idioma))
        End If
    End Sub
    ''' <summary>
    ''' fra is printed with CStr, so a stored number must be written the way CStr prints a Short:
    ''' "0125" in DatoAMostrar matches the other queries but becomes "125" here.
    ''' </summary>
    Public Sub recargalista(ByVal fra As Short, ByVal serie As String, ByVal tipo As Short)
        ' Unbound first so that, with no lines left, the grid shows nothing instead of the
        ' previous rows.
        DGLineas.DataSource = Nothing
        criterio = "SELECT * FROM LinFras WHERE (NumFra='" & CStr(fra) & "' And textoserie = '" & textoSQL(serie) & "' and tipodoc=" & CStr(tipo) & ") ORDER BY NumLinea ASC"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            DGLineas.DataSource = dbDataSet.Tables(0)
        End If
        ' calculaImporte runs another query into dbDataSet and its sum of ImporteIVA goes into
        ' txtImpTotal. The header update then uses TOTAL, which gives 0 over no lines; a single
        ' line with Importe 20 and ImporteIVA 24.2 sets Importe 20, IVA 4.2 and ImporteIVAincl
        ' 24.2.
        Me.txtImpTotal.Text = calculaImporte(CStr(fra))
        ' The header keeps the totals of its saved lines: base, VAT and with VAT.
        Ejecomand("WITH l AS (SELECT * FROM LinFras WHERE NumFra=? AND TextoSerie=? AND TipoDoc=?) UPDATE CabFras SET Importe=(SELECT TOTAL(Importe) FROM l), " & _
                  "IVA=(SELECT TOTAL(ImporteIVA-Importe) FROM l), ImporteIVAincl=(SELECT TOTAL(ImporteIVA) FROM l) WHERE Numero=? AND TextoSerie=? AND TipoDoc=?", fra, serie, tipo, fra, serie, tipo)
    End Sub

    ''' <summary>
    ''' Non-numeric text shows a message, puts focus back and leaves txtImporte as it was. Otherwise
    ''' txtImporte = price × quantity × (1 + IVA/100): 10, 2 and 21 give 24.2; the quantity and IVA
    ''' handlers use the same formula, so leaving any of the three boxes recomputes it.
    ''' </summary>
    Private Sub txtPrecio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.Validated
        If Not IsNumeric(txtPrecio.Text) Then
            'Caja de mensaje
            MessageBox.Show(lanDs.Tables(0).Rows(95).Item(idioma))
            Me.txtPrecio.Focus()
        Else
            Me.txtImporte.Text = StrToDouble(txtPrecio.Text) * StrToDouble(txtQty.Text) * (1 + StrToDouble(txtIVA.Text) / 100)
        End If
    End Sub

    ''' <summary>
    ''' Same check and formula as txtPrecio_Validated, with its own lanDs message row.
    ''' </summary>
    Private Sub txtQty_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.Validated
        If Not IsNumeric(txtQty.Text) Then
            'Caja de mensaje
            MessageBox.Show(lanDs.Tables(0).Rows(93).Item(idioma))
            Me.txtQty.Focus()
        Else
            Me.txtImporte.Text = StrToDouble(txtPrecio.Text) * StrToDouble(txtQty.Text) * (1 + StrToDouble(txtIVA.Text) / 100)
        End If
    End Sub

    Private Sub txtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged

    End Sub

    Private Sub txtIVA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIVA.TextChanged

    End Sub

    ''' <summary>
    ''' Same check and formula again, so a changed rate updates txtImporte as soon as the box is
    ''' left.
    ''' </summary>
    Private Sub txtIVA_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIVA.Validated
        If Not IsNumeric(txtIVA.Text) Then
            'Caja de mensaje
            MessageBox.Show(lanDs.Tables(0).Rows(93).Item(idioma))
            Me.txtIVA.Focus()
        Else
            Me.txtImporte.Text = StrToDouble(txtPrecio.Text) * StrToDouble(txtQty.Text) * (1 + StrToDouble(txtIVA.Text) / 100)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the line loaded by the last double-click, lineaMod; the button is shown only in that
    ''' state.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Me.cabModificada = True
        criterio = "DELETE * FROM LinFras WHERE (NumFra='" & textoSQL(DatoAMostrar) & "' And textoserie = '" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & " and NumLinea=" & CStr(Me.lineaMod) & ")"
        borrar_datos(ruta, criterio)
        ' Reloading after the delete rewrites the header totals without the removed line, then the
        ' boxes are emptied and edit mode is left.
        Me.recargalista(CShort(Me.DatoAMostrar), Me.SerieAMostrar, Me.tipoDoc)
        Me.txtCodigo.Text = ""
        Me.txtDes.Text = ""
        Me.txtPrecio.Text = 0
        Me.txtQty.Text = 0
        Me.txtIVA.Text = 0
        Me.txtImporte.Text = 0
        Me.modificando = False
        Me.cmdRemove.Visible = False
    End Sub

    Private Sub txtFecha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFecha.TextChanged

    End Sub

    ''' <summary>
    ''' Each header box only marks the header as modified when left; its value is read from the box
    ''' when cmdOk or cmdAdd saves.
    ''' </summary>
    Private Sub txtFecha_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha.Validated
        Me.cabModificada = True
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged

    End Sub

    Private Sub txtNombre_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.Validated
        Me.cabModificada = True
    End Sub

    Private Sub txtDireccion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccion.TextChanged

    End Sub

    Private Sub txtDireccion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDireccion.Validated
        Me.cabModificada = True
    End Sub

    Private Sub txtCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCP.TextChanged

    End Sub

    Private Sub txtCP_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCP.Validated
        Me.cabModificada = True
    End Sub

    Private Sub txtPoblacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPoblacion.TextChanged

    End Sub

    Private Sub txtPoblacion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoblacion.Validated
        Me.cabModificada = True
    End Sub

    Private Sub txtPais_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPais.TextChanged

    End Sub

    Private Sub txtPais_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPais.Validated
        Me.cabModificada = True
    End Sub

    Private Sub frmdoc_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' tipoLista is shared with the list dialogs, which this form also sets to 4 and 5 before
    ''' opening them. This handler also runs after btnFacturar, while tipoDoc is still 1.
    ''' </summary>
    Private Sub frmdoc_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.tipoDoc = 0 Then 'parala lista de facturas
            tipoLista = 10
        ElseIf Me.tipoDoc = 1 Then 'oferta
            tipoLista = 12
        Else
            tipoLista = 0
        End If

    End Sub

    ''' <summary>
    ''' Shown only for types other than 0, by rellenaidioma.
    ''' </summary>
    Private Sub btnFacturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFacturar.Click
        'levanta una ventana donde eligen la serie a asignar a la factura
        Dim numFactura As String
        Dim serie As String
        Dim claseSerie As frmSerie
        criterio = "SELECT * FROM CabFras where (numero='" & textoSQL(Me.DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
        actualiza(criterio)
        ' A quote has no header row until a customer has been entered or searched or the header
        ' saved, so one with no header row cannot be invoiced.
        If dbDataSet.Tables(0).Rows.Count = 0 Then
            MessageBox.Show("La Oferta no se ha guardado", "Atencion", MessageBoxButtons.OK)
        Else
            'hay que llamar a la clase serie para seleccionar una serie para la fra
            'despues buscar cual es el siguiente numero de factura para esa serie
            'y por ultimo actualizar los datos de la fra (numero y serie, tipodoc y numeroserie)
            ' The header takes the totals of its lines, also those added before its customer.
            Me.recargalista(CShort(Me.DatoAMostrar), Me.SerieAMostrar, Me.tipoDoc)
            claseSerie = New frmSerie
            claseSerie.ShowDialog()
            ' tipoSerie is read after frmSerie closes; -1 stops here with the quote kept, although
            ' recargalista has already rewritten its totals.
            If tipoSerie = -1 Then Exit Sub

            ' The series and the next invoice number are looked up only after a series has been
            ' chosen.
            serie = buscaSerie()
            numFactura = CStr(buscaNumFactura())

            ' Header and lines are moved using the same old keys, DatoAMostrar, SerieAMostrar and
            ' tipoDoc, so both updates must run before anything changes those fields; both set
            ' tipodoc and numserie to 0.
            criterio = "UPDATE CabFras SET Numero=" & numFactura & ", textoserie='" & textoSQL(serie) & "', numserie=0, tipodoc=0 WHERE (numero='" & textoSQL(DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
            Ejecomand(criterio)
            criterio = "UPDATE LinFras SET NumFra=" & numFactura & ", textoserie='" & textoSQL(serie) & "', numserie=0, tipodoc=0 WHERE (numfra='" & textoSQL(DatoAMostrar) & "' and textoserie='" & textoSQL(Me.SerieAMostrar) & "' and tipodoc=" & CStr(Me.tipoDoc) & ")"
            Ejecomand(criterio)
            ' The invoice counter is advanced only after both rows use the number, so the next
            ' invoice gets the following one.
            incNumFra()
            Me.Hide()
            Me.Close()
        End If
    End Sub

    Private Sub txtQty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQty.TextChanged

    End Sub
End Class
