' Lists the reservations that are in house today and not yet invoiced, lets the user tick several
' of them, and bills the ticked ones under one invoice number. cargadatos builds a local table
' whose column names are captions read from lanDs. Both invoice buttons filter that table by the
' tick column and require at least two ticked rows with the same client id. They then ask for a
' series through frmSerie, stamp each reservation and call GeneraFacturaAgrupada for it. Queries
' go through the shared criterio and dbDataSet, so each query replaces the previous result, and
' importe, ImpIVA and NumTotalFilas are shared between the buttons and GeneraFacturaAgrupada.
Option Strict Off
Option Explicit On

Public Class frmAgrupa

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Handles cmdCancel: the form goes away without stamping any reservation or writing any
    ''' invoice.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Holds the one table bound to dg1; the invoice buttons check ds.Tables.Count before filtering
    ''' it, because no table is added when nothing is in house.
    ''' </summary>
    Dim ds As New DataSet
    Dim importe As Double
    Dim ImpIVA As Double
    ''' <summary>
    ''' These four captions double as column names in ds, so every later lookup must use the same
    ''' variables rather than fixed names.
    ''' </summary>
    Dim txtReserva As String
    Dim txtHabita As String
    Dim txtDNI As String
    Dim txtAgrupar As String
    Private Sub frmAgrupa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window title is row 180 of the language table, in the column chosen by idioma.
        Me.Text = lanDs.Tables(0).Rows(180).Item(idioma)
        cargadatos()
    End Sub
    Sub cargadatos()
        txtReserva = lanDs.Tables(0).Rows(9).Item(idioma)
        txtHabita = lanDs.Tables(0).Rows(2).Item(idioma)
        txtDNI = lanDs.Tables(0).Rows(62).Item(idioma)
        txtAgrupar = lanDs.Tables(0).Rows(260).Item(idioma)

        ' Jet date literals between # are read month first, hence MM/dd/yy whatever the desktop
        ' culture; the slashes are escaped, or the culture's date separator would replace them.
        Dim hoy As String = Format(Today, "MM\/dd\/yy")
        Dim i As Short
        Dim myrow As DataRow
        ' Selects stays that have started by today, end today or later, and are not yet invoiced,
        ' so a guest leaving today is still listed.
        criterio = "SELECT * FROM Reservas WHERE (fechain<=#" & hoy & "#) and (fechaout>=#" & hoy & "#) and facturada=false"
        actualiza(criterio)
        ' With no such reservations, no table is created and the grid stays unbound.
        If dbDataSet.Tables(0).Rows.Count > 0 Then

            ds.Tables.Add("Agrupa")
            ds.Tables(0).Columns.Add(txtReserva)
            ds.Tables(0).Columns.Add(txtHabita)
            ds.Tables(0).Columns.Add(txtDNI)
            ' The Boolean type gives the tick column true or false values, which the "=TRUE" row
            ' filter in the click handlers depends on.
            ds.Tables(0).Columns.Add(txtAgrupar, Type.GetType("System.Boolean"))

            ds.AcceptChanges()
            For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
                myrow = ds.Tables(0).NewRow
                myrow.Item(txtReserva) = dbDataSet.Tables(0).Rows(i).Item("id")
                myrow.Item(txtHabita) = dbDataSet.Tables(0).Rows(i).Item("NumHab")
                myrow.Item(txtDNI) = dbDataSet.Tables(0).Rows(i).Item("IDCLIENTE")
                ' Every row starts unticked, so nothing is grouped until the user chooses.
                myrow.Item(txtAgrupar) = False
                ds.Tables(0).Rows.Add(myrow)
                ' Accepting after each add leaves every row Unchanged, so only the user's later
                ' ticks show as edits.
                ds.AcceptChanges()
            Next
            dg1.DataSource = ds.Tables(0)
        End If
    End Sub
    Dim configurada As Boolean = False
    ''' <summary>
    ''' Builds a grid style for the table named tabla with four fixed-width columns, where only the
    ''' Agrupar column can be edited; headers are hidden, so the captions set here are not shown.
    ''' </summary>
    Public Sub cfgLista(ByVal tabla As String)
        Dim myCol As DataGridTextBoxColumn
        Dim ts1 As New DataGridTableStyle
        ts1.MappingName = tabla
        ts1.RowHeadersVisible = False
        ts1.ColumnHeadersVisible = False
        myCol = New DataGridTextBoxColumn
        myCol.MappingName = "Reserva"
        myCol.HeaderText = lanDs.Tables(0).Rows(9).Item(idioma)
        myCol.Width = 60
        myCol.ReadOnly = True
        ts1.GridColumnStyles.Add(myCol)

        myCol = New DataGridTextBoxColumn
        myCol.MappingName = "Habitacion"
        myCol.HeaderText = lanDs.Tables(0).Rows(2).Item(idioma)
        myCol.Width = 70
        myCol.ReadOnly = True
        ts1.GridColumnStyles.Add(myCol)

        myCol = New DataGridTextBoxColumn
        myCol.MappingName = "CIF"
        myCol.HeaderText = lanDs.Tables(0).Rows(19).Item(idioma)
        myCol.Width = 80
        myCol.ReadOnly = True
        ts1.GridColumnStyles.Add(myCol)

        myCol = New DataGridTextBoxColumn
        myCol.MappingName = "Agrupar"
        myCol.HeaderText = lanDs.Tables(0).Rows(62).Item(idioma)
        myCol.Width = 50
        ts1.GridColumnStyles.Add(myCol)
        ' configurada records that the style has been added to dg1.
        configurada = True
        dg1.TableStyles.Add(ts1)
    End Sub
    ''' <summary>
    ''' Looks up columns by the captions loaded in cargadatos, as cmdOk_Click does.
    ''' </summary>
    Private Sub btnAgrupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgrupa.Click
        Dim dv As New DataView, i As Short
        Dim cif As String, serie As frmSerie
        Dim numFra, textoserie As String
        If ds.Tables.Count > 0 Then dv.Table = ds.Tables(0)
        ' The filter names the tick column by its translated caption, the same string cargadatos
        ' used to create it.
        criterio = txtAgrupar & "=TRUE"
        dv.RowFilter = criterio
        ' At least two ticked rows are needed; with only one ticked, the handler shows the "no
        ' reservations" message and does nothing else.
        If dv.Count > 1 Then
            ' The first ticked row's client id is the reference, and any other id stops the whole
            ' group before anything is written.
            cif = dv(0).Item(txtDNI)
            For i = 0 To dv.Count - 1
                If dv(i).Item(txtDNI) <> cif Then
                    MessageBox.Show("No se pueden facturar agrupadamente, reservas del distintos CIF", "Atencion", MessageBoxButtons.OK)
                    Exit Sub
                End If
            Next
            serie = New frmSerie
            serie.ShowDialog()
            ' A tipoSerie of -1 after the dialog closes stops here, before any reservation is
            ' stamped.
            If tipoSerie = -1 Then Exit Sub
            textoserie = buscaSerie()
            ' One number is taken for the whole group, so every ticked reservation gets the same
            ' factura value.
            numFra = CStr(buscaNumFactura)

            importe = 0
            ImpIVA = 0
            NumTotalFilas = 0
            For i = 0 To dv.Count - 1
                ' The stamp must be written before GeneraFacturaAgrupada runs, since that function
                ' reads factura, textoSerie and numSerie back from the reservation row.
                criterio = "UPDATE reservas SET facturada=TRUE, factura=" & numFra & ",textoserie='" & Replace(textoserie, "'", "''") & "', numSerie=" & CStr(tiposerie) & " WHERE ID=" & dv(i).Item(txtReserva)
                Ejecomand(criterio)
                GeneraFacturaAgrupada((dv(i).Item(txtReserva)))

            Next
            ' The PDF is produced once, after every stay has added its lines and totals. Unlike
            ' cmdOk_Click, this handler has no demo check and leaves the form open.
            generaFraPDF(numFra, 0, textoserie)
        Else
            MessageBox.Show("No hay reservas para facturar", "Atencion", MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Adds the extra-charge lines of one reservation to the invoice already stamped on it. It sets
    ''' importe to this stay's amount, adds to ImpIVA and NumTotalFilas, and writes the invoice
    ''' header, or adds this stay to its totals when an earlier stay of the group has written it.
    ''' </summary>
    Function GeneraFacturaAgrupada(ByVal reserva As String)
        Dim dsTotReserva, dsLineasHab As DataSet
        Dim i As Short
        Dim CodContrato As String
        Dim Habitacion As String
        Dim myrow As DataRow
        Dim importeiva As Double
        Dim Fecha As Date

        criterio = "SELECT * FROM RESERVAS WHERE ID=" & reserva
        actualiza(criterio)

        ' The contract code is looked up while dbDataSet still holds the reservation row.
        codContrato = buscaCodContrato(dbDataSet.Tables(0).Rows(0).Item("contrato"))

        Dim numfra, TextoSerieR, idCliente, NomHuesped, ApeHuesped As String
        Dim DirHuesped, pobHuesped, cpHuesped, estHuesped, telHuesped As String
        Dim regimen As String
        Dim SerieR As Short, dto As Double
        Dim DiasTotReserva As Short


        ' Every reservation field is copied into a local before the next query, because that query
        ' overwrites dbDataSet.
        numfra = dbDataSet.Tables(0).Rows(0).Item("factura")
        TextoSerieR = dbDataSet.Tables(0).Rows(0).Item("textoSerie")
        Habitacion = dbDataSet.Tables(0).Rows(0).Item("NumHab")
        idCliente = dbDataSet.Tables(0).Rows(0).Item("idcliente")
        dto = dbDataSet.Tables(0).Rows(0).Item("descuento")
        ' Counts whole days between check-in and check-out, for example 4 when check-out is four
        ' days after check-in.
        DiasTotReserva = DateDiff(DateInterval.Day, dbDataSet.Tables(0).Rows(0).Item("fechain"), dbDataSet.Tables(0).Rows(0).Item("fechaout"))
        SerieR = dbDataSet.Tables(0).Rows(0).Item("numSerie")
        Fecha = dbDataSet.Tables(0).Rows(0).Item("fechain")
        regimen = dbDataSet.Tables(0).Rows(0).Item("regimen")

        criterio = "SELECT * FROM LinFras WHERE Numfra='" & numfra & "'"
        actualiza(criterio)
        ' Clone copies only the LinFras schema, so calculaPrecioHab receives an empty table of
        ' that shape.
        dsLineasHab = dbDataSet.Clone
        importe = calculaPrecioHab(dsLineasHab, Habitacion, DiasTotReserva, Fecha, codContrato, regimen, numfra, True, TextoSerieR)
        If SerieR = 0 Then
            ' Only series 0 carries VAT. With ivageneral set to 10 and a room amount of 200,
            ' ImpIVA grows by 20.
            ImpIVA = ImpIVA + Lee_cfg("ivageneral") / 100 * (importe)
        Else
            ImpIVA = ImpIVA + 0
        End If

        criterio = "SELECT * FROM clientes where CIF='" & Replace(idCliente, "'", "''") & "'"
        actualiza(criterio)
        NomHuesped = dbDataSet.Tables(0).Rows(0).Item("Nombre")
        ApeHuesped = dbDataSet.Tables(0).Rows(0).Item("Apellidos")
        DirHuesped = dbDataSet.Tables(0).Rows(0).Item("direccion")
        pobHuesped = dbDataSet.Tables(0).Rows(0).Item("Poblacion")
        cpHuesped = dbDataSet.Tables(0).Rows(0).Item("cp")
        estHuesped = dbDataSet.Tables(0).Rows(0).Item("estado")
        telHuesped = dbDataSet.Tables(0).Rows(0).Item("telefono")

        criterio = "SELECT * FROM LinFras WHERE Numfra='" & NumFra & "' and textoserie='" & Replace(TextoSerieR, "'", "''") & "'"
        actualiza(criterio)
        ' Copy keeps the schema and rows; the copy serves only as a source of LinFras-shaped new
        ' rows, which are saved one by one through guardar_datos rather than added to it.
        dsTotReserva = dbDataSet.Copy
        'Recorremos la linea de las reservas que se hayan hecho a cuesta

        criterio = "SELECT * FROM lineasCargo WHERE reserva=" & reserva
        ' actualizaTmp fills dsTmp, leaving the invoice queries in dbDataSet untouched.
        actualizaTmp(criterio)
        For i = 0 To dsTmp.Tables(0).Rows.Count - 1
            myrow = dsTotReserva.Tables(0).NewRow
            ' Line numbers run on across the whole invoice in steps of 10: a first stay with two
            ' charges gets 10 and 20, and a second stay's single charge gets 30.
            NumTotalFilas = NumTotalFilas + 10
            myrow.Item("NumFra") = numfra
            myrow.Item("textoserie") = TextoSerieR
            myrow.Item("numserie") = SerieR
            myrow.Item("TipoDoc") = 0
            myrow.Item("Numlinea") = NumTotalFilas
            myrow.Item("Descripcion") = dsTmp.Tables(0).Rows(i).Item("Descripcion")
            myrow.Item("Cantidad") = dsTmp.Tables(0).Rows(i).Item("cantidad")
            myrow.Item("Precio") = dsTmp.Tables(0).Rows(i).Item("precio")
            myrow.Item("Importe") = dsTmp.Tables(0).Rows(i).Item("precio") * dsTmp.Tables(0).Rows(i).Item("cantidad")
            ' importe already holds the room amount from calculaPrecioHab, and each charge is
            ' added to it.
            importe = importe + dsTmp.Tables(0).Rows(i).Item("precio") * dsTmp.Tables(0).Rows(i).Item("cantidad")
            If SerieR = 0 Then
                myrow.Item("IVA") = dsTmp.Tables(0).Rows(i).Item("iva")
                ' For a charge with price 5, quantity 3 and VAT 10, the VAT is 15 × 0.10 = 1.5.
                importeiva = (dsTmp.Tables(0).Rows(i).Item("precio") * dsTmp.Tables(0).Rows(i).Item("cantidad")) * (dsTmp.Tables(0).Rows(i).Item("iva") / 100)
                ImpIVA = ImpIVA + importeiva
                myrow.Item("ImporteIVA") = dsTmp.Tables(0).Rows(i).Item("importe")
            Else
                ' Outside series 0, charge lines carry no VAT and nothing is added to ImpIVA.
                myrow.Item("IVA") = 0
                importeiva = 0
                ImpIVA = ImpIVA + importeiva
                myrow.Item("ImporteIVA") = dsTmp.Tables(0).Rows(i).Item("precio") * dsTmp.Tables(0).Rows(i).Item("cantidad")
            End If
            guardar_datos(myrow, ruta, "SELECT * FROM LinFras", "NUEVO")

        Next

        '************insertar CABECERA
        criterio = "SELECT * FROM cabFras WHERE Numero='" & numfra & "' and textoserie='" & Replace(TextoSerieR, "'", "''") & "'"
        ' The header is looked up by number and series text, the same key used for the invoice
        ' lines.
        actualiza(criterio)
        ' Once the first reservation of a group has written the header, later ones find it and
        ' add this stay to its totals, so incNumFra runs once per invoice.
        If dbDataSet.Tables(0).Rows.Count = 0 Then
            myrow = dbDataSet.Tables(0).NewRow
            myrow.Item("Numero") = numfra
            myrow.Item("textoserie") = TextoSerieR
            myrow.Item("numserie") = SerieR
            myrow.Item("TipoDoc") = 0
            myrow.Item("Fecha") = DateTime.Today.ToShortDateString
            myrow.Item("CIFhuesped") = idCliente
            myrow.Item("NomHuesped") = NomHuesped & " " & ApeHuesped
            myrow.Item("dirhuesped") = DirHuesped
            myrow.Item("pobHuesped") = pobHuesped
            myrow.Item("cpHuesped") = cpHuesped
            myrow.Item("estadohuesped") = estHuesped
            myrow.Item("telhuesped") = telHuesped
            ' Importe is this stay's amount only, while iva takes ImpIVA, which at this point
            ' holds the running VAT of every stay handled so far.
            myrow.Item("Importe") = importe

            If SerieR = 0 Then
                myrow.Item("iva") = ImpIVA
                myrow.Item("ImporteIVAincl") = importe + ImpIVA
            Else
                myrow.Item("iva") = 0
                myrow.Item("importeivaincl") = importe

            End If
            guardar_datos(myrow, ruta, "SELECT * FROM CABFRAS", "NUEVO")
            ' incNumFra runs only on this branch, right after the header is saved.
            incNumFra()
        Else
            ' The ? placeholders are filled by position: importe, ImpIVA, importe, ImpIVA, numfra,
            ' TextoSerieR. IVA is set to the running ImpIVA rather than added to.
            Ejecomand("UPDATE CabFras SET Importe=Importe+?, IVA=?, ImporteIVAincl=Importe+?+? WHERE Numero=? AND TextoSerie=?", importe, ImpIVA, importe, ImpIVA, numfra, TextoSerieR)
        End If
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' In demo mode the handler stops before any invoice is written.
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        Dim dv As New DataView, i As Short
        Dim cif As String, serie As frmSerie
        Dim numFra, textoserie As String
        If ds.Tables.Count > 0 Then dv.Table = ds.Tables(0)
        criterio = txtAgrupar & "=TRUE"
        dv.RowFilter = criterio
        If dv.Count > 1 Then
            cif = dv(0).Item(txtDNI)
            For i = 0 To dv.Count - 1
                If dv(i).Item(txtDNI) <> cif Then
                    MessageBox.Show("No se pueden facturar agrupadamente, reservas del distintos CIF", "Atencion", MessageBoxButtons.OK)
                    Exit Sub
                End If
            Next
            serie = New frmSerie
            serie.ShowDialog()
            If tipoSerie = -1 Then Exit Sub
            textoserie = buscaSerie()
            numFra = CStr(buscaNumFactura)

            ' ImpIVA and NumTotalFilas are form-wide running totals that GeneraFacturaAgrupada
            ' adds to, so they are reset once per invoice, not once per stay; importe holds one
            ' stay's amount, which it adds to the header's.
            importe = 0
            ImpIVA = 0
            NumTotalFilas = 0
            For i = 0 To dv.Count - 1
                ' As in btnAgrupa_Click, each reservation is stamped before its lines are
                ' generated, because GeneraFacturaAgrupada reads the stamp back.
                criterio = "UPDATE reservas SET facturada=TRUE, factura=" & numFra & ",textoserie='" & Replace(textoserie, "'", "''") & "', numSerie=" & CStr(tiposerie) & " WHERE ID=" & dv(i).Item(txtReserva)
                Ejecomand(criterio)
                GeneraFacturaAgrupada((dv(i).Item(txtReserva)))

            Next
            generaFraPDF(numFra, 0, textoserie)
            ' The form closes only after a successful grouped invoice; the error paths leave it
            ' open so the ticks can be changed.
            Me.Hide()
            Me.Close()
        Else
            MessageBox.Show("No hay reservas para facturar", "Atencion", MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub
End Class
