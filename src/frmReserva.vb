Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.IO.Directory
Imports System.IO.File
Public Class frmReserva

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tells calendario_DateSelected which date the shared calendar is choosing: cmCalendario_Click
    ''' sets 1 (check-in), Button4_Click sets 2 (check-out); any value other than 1 is treated as
    ''' check-out.
    ''' </summary>
    Public llamadaCalendario As Short
    ''' <summary>
    ''' Result of the last client lookup started from the CIF box or the search list; set by
    ''' txtCIF_Validated and cmdBuscar_Click.
    ''' </summary>
    Public ClienteEncontrado As Boolean

    '  Variables para saber donde original y que lineas hay que borrar y donde meter las nuevas lineas de dias
    Public fechaInTmp, fechaOutTmp As DateTime
    ''' <summary>
    ''' Set by cargaDatos only when an existing reservation is loaded, together with fechaInTmp and
    ''' fechaOutTmp; Button3_Click uses the stored dates to delete the old days and to put them back
    ''' if the new range cannot be reserved.
    ''' </summary>
    Public IDCustTmp, ObsTmp As String
    ''' <summary>
    ''' Room shown once an existing reservation is loaded, taken after any room-change adjustment in
    ''' cargaDatos.
    ''' </summary>
    Public numHabTmp As String

    ''' <summary>
    ''' Invoice number taken by cmdFactura_Click from buscaNumFactura and read by generaFactura for
    ''' every line and header it writes, so it must be set before generaFactura runs.
    ''' </summary>
    Public numFactura As String
    ''' <summary>
    ''' Albarán number, set only on the grouped-payment path of cmdFactura_Click; generaFactura uses
    ''' it when called with completa False.
    ''' </summary>
    Public numAlbaran As String
    Public generaAlbaran As Boolean = False

    ''' <summary>
    ''' Turned True by the TextChanged and SelectedIndexChanged handlers of the client fields and
    ''' reset to False once the form has loaded; when an existing reservation is saved, it decides
    ''' whether the stored client row is rewritten with crearCliente(1).
    ''' </summary>
    Public ClienteMod As Boolean = False
    ''' <summary>
    ''' While left at -1, cargaDatos finds the reservation from FechaReserva and HabitacionSelec;
    ''' any other value is used directly as the reservation ID to load.
    ''' </summary>
    Public ReservaHeredada As Long = -1

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Closes the form, but first handles traveller parts written for a reservation number that was
    ''' never saved. If PartesViajeros has rows for lblReserva and Reservas has no row with that ID,
    ''' the user is asked: OK deletes those parts and closes, Cancel keeps the form open. In every
    ''' other case the form just closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim criterio As String
        criterio = "SELECT * FROM PartesViajeros WHERE Reserva='" & Me.lblReserva.Text & "'"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            criterio = "SELECT * FROM Reservas WHERE ID=" & Me.lblReserva.Text
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count = 0 Then
                If MessageBox.Show(lanDs.Tables(0).Rows(174).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    ' Only reached when the reservation row is missing, so the parts deleted here
                    ' cannot belong to a stored reservation.
                    criterio = "DELETE * FROM partesviajeros WHERE reserva='" & Me.lblReserva.Text & "'"
                    borrar_datos(ruta, criterio)
                    Me.Hide()
                    Me.Close()
                End If
            Else
                Me.Hide()
                Me.Close()
            End If
        Else
            Me.Hide()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared calendar in check-in mode, starting on the current check-in date;
    ''' txtFechaIn must hold a valid date or CDate throws.
    ''' </summary>
    Private Sub cmCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCalendario.Click
        llamadaCalendario = 1
        Me.calendario.Visible = True
        Me.calendario.SelectionStart = CDate(txtFechaIn.Text)
        ' One day at a time, so SelectionStart is the chosen date.
        Me.calendario.MaxSelectionCount = 1

    End Sub

    ''' <summary>
    ''' Mode 1 moves check-in and keeps the stay length: check-in 10/05 with txtEstancia 3 gives
    ''' check-out 13/05. Any other mode keeps check-in and recomputes the stay from the picked
    ''' check-out.
    ''' </summary>
    Private Sub calendario_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calendario.DateSelected
        If llamadaCalendario = 1 Then
            txtFechaIn.Text = Me.calendario.SelectionStart
            txtFechaOut.Text = CDate(txtFechaIn.Text).AddDays(CDbl(txtEstancia.Text))
        Else
            '   Compruebo que la fecha de salida sea mayor que entrada
            If DateDiff(DateInterval.Day, CDate(txtFechaIn.Text), Me.calendario.SelectionStart) <= 0 Then
                ' A picked day equal to or before check-in gives a difference of 0 or less, so
                ' nothing changes: with check-in 10/05, picking 10/05 is rejected.
                MessageBox.Show(lanDs.Tables(0).Rows(104).Item(idioma))
            Else
                ' The stay is whole days between the dates: 10/05 to 14/05 gives 4.
                txtEstancia.Text = DateDiff(DateInterval.Day, CDate(txtFechaIn.Text), Me.calendario.SelectionStart)
                txtFechaOut.Text = Me.calendario.SelectionStart
            End If
        End If

        ' Hidden in both modes, so each button press opens it afresh.
        Me.calendario.Visible = False
    End Sub

    ''' <summary>
    ''' Check-out counterpart of cmCalendario_Click; starts the calendar on the current check-out
    ''' date and sets mode 2.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        llamadaCalendario = 2
        Me.calendario.Visible = True
        Me.calendario.SelectionStart = CDate(txtFechaOut.Text)
        Me.calendario.MaxSelectionCount = 1

    End Sub

    ''' <summary>
    ''' Captions must be filled before cargaDatos, because RellenaIdioma clears lblReserva and
    ''' cargaDatos reads that empty text to decide that a new reservation number is needed.
    ''' </summary>
    Private Sub frmReserva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
        ' Lo que cargaDatos pone en la ficha no es un cambio del cliente.
        ClienteMod = False
    End Sub
    ''' <summary>
    ''' Sets every caption from lanDs, picking the column named by idioma; rows are looked up by
    ''' fixed index, so the row order of the language table must not change.
    ''' </summary>
    Public Sub RellenaIdioma()
        Me.lblNumHab.Text = lanDs.Tables(0).Rows(58).Item(idioma)
        Me.lblTipoHab.Text = lanDs.Tables(0).Rows(3).Item(idioma)
        Me.lblFechaIn.Text = lanDs.Tables(0).Rows(59).Item(idioma)
        Me.lblFechaOut.Text = lanDs.Tables(0).Rows(60).Item(idioma)
        Me.lblEstancia.Text = lanDs.Tables(0).Rows(61).Item(idioma)
        Me.lblCIF.Text = lanDs.Tables(0).Rows(62).Item(idioma)
        Me.lblnombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        Me.lblApellidos.Text = lanDs.Tables(0).Rows(63).Item(idioma)
        Me.lbldireccion.Text = lanDs.Tables(0).Rows(21).Item(idioma)
        Me.lblPoblacion.Text = lanDs.Tables(0).Rows(22).Item(idioma)
        Me.lblProvincia.Text = lanDs.Tables(0).Rows(136).Item(idioma)

        Me.lblPais.Text = lanDs.Tables(0).Rows(23).Item(idioma)
        Me.lbltelefono.Text = lanDs.Tables(0).Rows(64).Item(idioma)
        Me.lblemail.Text = lanDs.Tables(0).Rows(25).Item(idioma)
        Me.lblDto.Text = lanDs.Tables(0).Rows(65).Item(idioma)
        Me.lblObservaciones.Text = lanDs.Tables(0).Rows(66).Item(idioma)
        Me.lblTipocli.Text = lanDs.Tables(0).Rows(4).Item(idioma)
        ' Blanking the reservation number is what makes cargaDatos assign a fresh one to a new
        ' reservation.
        Me.lblReserva.Text = ""
        Me.chkFacturado.Text = lanDs.Tables(0).Rows(67).Item(idioma)
        Me.Text = lanDs.Tables(0).Rows(9).Item(idioma)
        Me.lblAdultos.Text = lanDs.Tables(0).Rows(146).Item(idioma)
        Me.lblNinos.Text = lanDs.Tables(0).Rows(147).Item(idioma)
        Me.lblContrato.Text = lanDs.Tables(0).Rows(148).Item(idioma)
        Me.lblRegimen.Text = lanDs.Tables(0).Rows(153).Item(idioma)


    End Sub

    ''' <summary>
    ''' Fills the combos from the database, then the fields: defaults for a new reservation
    ''' (NuevaReserva) or the stored values of an existing one. Each actualiza call is followed by
    ''' reads of dbDataSet.Tables(0), and every block reads the result of the query just before it,
    ''' so the order of the queries matters.
    ''' </summary>
    Public Sub cargaDatos()
        Dim nHab, tipClie1, i, ii As Short
        Dim recReserva As Long
        Dim descuento As Double
        Dim obs As String
        ' The card button is available only when xgesthotel is set.
        Me.btnCard.Enabled = xgesthotel

        criterio = "SELECT * FROM HABITACION"
        actualiza(criterio)
        For nHab = 0 To dbDataSet.Tables(0).Rows.Count - 1
            cmbNumHab.Items.Add(dbDataSet.Tables(0).Rows(nHab).Item("Numero"))
        Next
        ' Preselects the room the caller chose through HabitacionSelec.
        cmbNumHab.Text = HabitacionSelec
        criterio = "SELECT * FROM TIPOCLI"
        actualiza(criterio)
        ' Types are added in table order. The stored tipocli of a client is an index into this
        ' list (see buscocliente and crearCliente), so this order must stay the same as when
        ' clients were saved.
        For tipClie1 = 0 To dbDataSet.Tables(0).Rows.Count - 1
            cmbTipoCli.Items.Add(dbDataSet.Tables(0).Rows(tipClie1).Item("Descripcion"))
        Next

        '   Carga de contratos
        criterio = "SELECT * FROM Contratos"
        actualiza(criterio)

        If dbDataSet.Tables(0).Rows.Count > 0 Then
            ' hay contratos ya definidos

            For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
                cbContrato.Items.Add(dbDataSet.Tables(0).Rows(i).Item("NOMBRE"))
            Next
            ' Defaults to the first contract; an existing reservation overwrites this further
            ' down.
            cbContrato.Text = cbContrato.Items(0)
        Else
            ' No hay contratos hay que avisar
            MessageBox.Show(lanDs.Tables(0).Rows(263).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            ' With no contracts the rest of the loading is skipped: no regimes, countries,
            ' provinces or reservation data are loaded.
            Exit Sub
        End If

        '   Carga de Regímenes de pensión
        criterio = "SELECT * FROM regimen"
        actualiza(criterio)

        If dbDataSet.Tables(0).Rows.Count > 0 Then
            ' hay regímenes

            For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
                ' The regime combo lists IDs, and that ID text is what gets stored in Reservas and
                ' DiasReservados.
                cbRegimen.Items.Add(dbDataSet.Tables(0).Rows(i).Item("ID"))
            Next

        End If

        ' Runs before the loops below, which read country and province names from table 1 of
        ' dsINEPais and dsINEProv.
        cargaDatosINE()

        ' Carga combos de INE
        For ii = 0 To dsINEPais.Tables(1).Rows.Count - 1
            cmbPais.Items.Add(dsINEPais.Tables(1).Rows(ii).Item("Nom_PAIS"))
        Next

        For ii = 0 To dsINEProv.Tables(1).Rows.Count - 1
            cmbProv.Items.Add(dsINEProv.Tables(1).Rows(ii).Item("NOM_PROVINCIA_ISLA"))
        Next

        If cmbNumHab.Text <> "" Then
            criterio = "SELECT * FROM HABITACION WHERE NUMERO='" & cmbNumHab.Text & "'"
            actualiza(criterio)
            ' Rows(0) requires the room in HabitacionSelec to exist in HABITACION.
            txtTipo.Text = buscaTipoHab(dbDataSet.Tables(0).Rows(0).Item("TipoHab"))
        End If

        If NuevaReserva Then
            chkFacturado.Checked = False
            ' A check-in already set by the caller is kept; otherwise the stay starts today and
            ' lasts 7 nights.
            If txtFechaIn.Text = "" Then
                txtFechaIn.Text = Today.ToShortDateString
                txtEstancia.Text = 7
                txtFechaOut.Text = Today.AddDays(7)
            End If
            ' Coming from Load this is always empty after RellenaIdioma. The stay is therefore
            ' reset to 7 nights from the current check-in (01/06 gives 08/06), and a new number
            ' comes from buscaNumReserva. The invoice fields start as '-' and 0.
            If lblReserva.Text = "" Then
                txtEstancia.Text = 7
                txtFechaOut.Text = CDate(txtFechaIn.Text).AddDays(7)
                lblReserva.Text = buscaNumReserva()
                txtFechaReserva.Text = Today.ToShortDateString
                txtFra.Text = "-"
                txtSerie.Text = "-"
                txtNumSerie.Text = 0
            End If
            ' New reservations start with one adult and no children; cmdFicha later compares the
            ' adult count with the number of traveller parts.
            txtAdulto.Text = 1
            txtNino.Text = 0
        Else

            If ReservaHeredada = -1 Then
                ' Looked up by the date and room the caller selected.
                recReserva = buscarReserva(FechaReserva, HabitacionSelec)
            Else
                recReserva = ReservaHeredada
            End If

            criterio = "SELECT * FROM Reservas WHERE id=" & CStr(recReserva)
            actualiza(criterio)
            ' If no row matches, the form stays with its combos filled and its reservation fields
            ' empty.
            If dbDataSet.Tables(0).Rows.Count > 0 Then
                txtFechaIn.Text = dbDataSet.Tables(0).Rows(0).Item("FechaIn")
                txtFechaReserva.Text = dbDataSet.Tables(0).Rows(0).Item("FechaReserva")
                txtFechaOut.Text = dbDataSet.Tables(0).Rows(0).Item("fechaout")
                ' The stay is derived, not stored: FechaIn 01/06 and fechaout 05/06 give 4.
                txtEstancia.Text = DateDiff(DateInterval.Day, CDate(txtFechaIn.Text), CDate(txtFechaOut.Text))
                txtCIF.Text = dbDataSet.Tables(0).Rows(0).Item("IDCLIENTE")
                lblReserva.Text = dbDataSet.Tables(0).Rows(0).Item("ID")
                txtFra.Text = dbDataSet.Tables(0).Rows(0).Item("factura")
                txtAdulto.Text = dbDataSet.Tables(0).Rows(0).Item("NumAdultos")
                txtNino.Text = dbDataSet.Tables(0).Rows(0).Item("NumNinos")
                If IsDBNull(dbDataSet.Tables(0).Rows(0).Item("regimen")) Then
                    cbRegimen.Text = ""
                Else
                    cbRegimen.Text = dbDataSet.Tables(0).Rows(0).Item("regimen")
                End If

                If IsDBNull(dbDataSet.Tables(0).Rows(0).Item("contrato")) Then
                    cbContrato.Text = ""
                Else
                    cbContrato.Text = dbDataSet.Tables(0).Rows(0).Item("contrato")
                End If

                txtAlb.Text = compruebaNull(dbDataSet.Tables(0).Rows(0).Item("Albaran"))


                ' Facturada drives chkFacturado, which later blocks edits, new charges and
                ' deletion, and switches the invoice button to reprinting.
                If dbDataSet.Tables(0).Rows(0).Item("Facturada") = True Then
                    chkFacturado.Checked = True
                Else
                    chkFacturado.Checked = False
                End If
                ' Observations and discount are read before buscocliente because filling in the
                ' client overwrites txtObservaciones with the client's notes and txtDto with the
                ' client-type discount; both are put back right after.
                obs = CStr(dbDataSet.Tables(0).Rows(0).Item("Observaciones"))
                descuento = CDbl(dbDataSet.Tables(0).Rows(0).Item("Descuento"))
                ' The result is ignored; the call is made only to fill in the client fields. It
                ' queries through actualizaTmp and dsTmp, and the lines below go on reading the
                ' reservation from dbDataSet.
                If buscocliente(txtCIF.Text, 2, True) Then
                End If
                txtObservaciones.Text = obs
                txtDto.Text = descuento
                ' Guarda de la variables por si se modifican
                Me.fechaInTmp = txtFechaIn.Text
                Me.fechaOutTmp = txtFechaOut.Text
                Me.IDCustTmp = txtCIF.Text
                Me.ObsTmp = txtObservaciones.Text
                txtSerie.Text = dbDataSet.Tables(0).Rows(0).Item("textoSerie")
                txtNumSerie.Text = dbDataSet.Tables(0).Rows(0).Item("numSerie")

                ' After a room change, the stored NumHab is the current room and HabAnterior the
                ' previous one. fechaCambio is the date from which rellenaDiasReservados and
                ' borrar_dias_reservados count the current room's days.
                If CBool(dbDataSet.Tables(0).Rows(0).Item("CambioHab")) Then
                    Me.ImgAnterior.Visible = True
                    Me.txtAnterior.Text = dbDataSet.Tables(0).Rows(0).Item("HabAnterior")
                    Me.lblAnterior.Text = lanDs.Tables(0).Rows(238).Item(idioma)
                    Me.txtAnterior.Visible = True
                    Me.lblAnterior.Visible = True
                    Me.txtFechaCambio.Text = dbDataSet.Tables(0).Rows(0).Item("fechaCambio")
                    cmbNumHab.Text = dbDataSet.Tables(0).Rows(0).Item("NumHab")
                End If

                Me.numHabTmp = cmbNumHab.Text
                ' The room of a saved reservation cannot be changed on this form.
                cmbNumHab.Enabled = False


                ' Determino si hay emails en ese registro
                criterio = "SELECT * FROM Mensajes WHERE reserva='" & Me.lblReserva.Text & "'"
                actualiza(criterio)
                ' The mail button is enabled only when messages exist for this reservation.
                If dbDataSet.Tables(0).Rows.Count > 0 Then
                    btnMail.Enabled = True
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' On leaving the stay box, a numeric stay recomputes check-out: check-in 10/05 with 3 gives
    ''' 13/05. Non-numeric text shows a message and puts the focus back.
    ''' </summary>
    Private Sub txtEstancia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstancia.LostFocus

        If Not IsNumeric(txtEstancia.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(108).Item(idioma))
            txtEstancia.Focus()
            Exit Sub

        Else
            txtFechaOut.Text = CDate(txtFechaIn.Text).AddDays(CDbl(txtEstancia.Text))

        End If


    End Sub

    ''' <summary>
    ''' Shows the type of the picked room; the lookup uses SelectedItem, so it follows picks from
    ''' the list.
    ''' </summary>
    Private Sub cmbNumHab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNumHab.SelectedIndexChanged

        criterio = "SELECT * FROM HABITACION WHERE NUMERO='" & cmbNumHab.SelectedItem & "'"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count = 0 Then
            MessageBox.Show(lanDs.Tables(0).Rows(91).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        Else
            txtTipo.Text = buscaTipoHab(dbDataSet.Tables(0).Rows(0).Item("TipoHab"))
        End If
    End Sub

    ''' <summary>
    ''' DatoBusqueda is cleared before the list dialog, so if it is still empty afterwards nothing
    ''' was chosen. The chosen entry is ';'-separated, and its second field is taken as the CIF.
    ''' </summary>
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim Datos() As String

        Dim frmLista As New frmListaTipo

        tipoLista = 4
        DatoBusqueda = ""
        frmLista.ShowDialog()
        If Len(DatoBusqueda) > 0 Then
            Datos = Split(DatoBusqueda, ";")
            Me.ClienteEncontrado = buscocliente(Datos(1), 2, True)
        End If
    End Sub

    ''' <summary>
    ''' Changing the client type replaces the discount with that type's default.
    ''' </summary>
    Private Sub cmbTipoCli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoCli.SelectedIndexChanged
        txtDto.Text = buscaDtoPorTipo(cmbTipoCli.Text)
    End Sub

    ''' <summary>
    ''' Normalises the CIF (upper case, then ConvierteNIF) and looks the client up once it is longer
    ''' than 3 characters. A CIF that is not found resets the type to the first entry and the
    ''' discount to 0, leaving the typed name and address in place.
    ''' </summary>
    Private Sub txtCIF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCIF.Validated

        ' Validación del NIF, sólo si es tipo NIF
        txtCIF.Text = UCase(txtCIF.Text)
        txtCIF.Text = ConvierteNIF(txtCIF.Text)

        If Len(txtCIF.Text) > 3 Then
            Me.ClienteEncontrado = buscocliente(txtCIF.Text, 2)
            If Not Me.ClienteEncontrado Then
                cmbTipoCli.Text = cmbTipoCli.Items(0)
                txtDto.Text = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' tipo 1 searches by numeric id, any other value by CIF with single quotes doubled. With
    ''' rellenar True the client's data is copied into the form, and each assignment fires the
    ''' TextChanged handlers, so ClienteMod becomes True. Returns whether a row was found.
    ''' </summary>
    Public Function buscocliente(ByVal numero As String, ByVal tipo As Short, Optional ByVal rellenar As Boolean = True) As Boolean

        If tipo = 1 Then
            criterio = "Select * from clientes where id=" & numero
        Else
            criterio = "Select * from clientes where cif='" & VB.Replace(numero, "'", "''") & "'"
        End If

        actualizaTmp(criterio)

        ' Any non-zero row count counts as True.
        If dsTmp.Tables(0).Rows.Count Then

            If rellenar Then

                txtCIF.Text = dsTmp.Tables(0).Rows(0).Item("cif")
                txtNombre.Text = dsTmp.Tables(0).Rows(0).Item("nombre")
                txtApellidos.Text = dsTmp.Tables(0).Rows(0).Item("apellidos")
                txtapellidos2.Text = dsTmp.Tables(0).Rows(0).Item("apellidos2")
                txtDireccion.Text = dsTmp.Tables(0).Rows(0).Item("direccion")
                txtPoblacion.Text = dsTmp.Tables(0).Rows(0).Item("poblacion")
                txtCP.Text = dsTmp.Tables(0).Rows(0).Item("cp")
                cmbPais.Text = dsTmp.Tables(0).Rows(0).Item("estado")
                txtTlf.Text = dsTmp.Tables(0).Rows(0).Item("telefono")
                txtMovil.Text = dsTmp.Tables(0).Rows(0).Item("movil")
                txtEmail.Text = dsTmp.Tables(0).Rows(0).Item("email")
                txtObservaciones.Text = dsTmp.Tables(0).Rows(0).Item("observaciones")
                '   trato los provincias
                If IsDBNull(dsTmp.Tables(0).Rows(0).Item("Provincia")) Then
                    cmbProv.Text = "-"
                Else
                    cmbProv.Text = dsTmp.Tables(0).Rows(0).Item("Provincia")
                End If

                If IsDBNull(dsTmp.Tables(0).Rows(0).Item("comunidad")) Then
                    txtComunidad.Text = "-"
                Else
                    txtComunidad.Text = dsTmp.Tables(0).Rows(0).Item("comunidad")
                End If

                If IsDBNull(dsTmp.Tables(0).Rows(0).Item("codpais")) Then
                    txtCodPais.Text = "-"
                Else
                    txtCodPais.Text = dsTmp.Tables(0).Rows(0).Item("codpais")
                End If

                If IsDBNull(dsTmp.Tables(0).Rows(0).Item("codprovincia")) Then
                    txtCodProv.Text = "-"

                Else
                    txtCodProv.Text = dsTmp.Tables(0).Rows(0).Item("codprovincia")
                End If

                ' tipocli is an index into cmbTipoCli.Items, matching what crearCliente stores
                ' from SelectedIndex; an index past the end of the list throws.
                Me.cmbTipoCli.Text = cmbTipoCli.Items(dsTmp.Tables(0).Rows(0).Item("tipocli"))
                ' The discount shown becomes the default of the type, not a value kept for the
                ' client.
                txtDto.Text = buscaDtoPorTipo(cmbTipoCli.Text)
            End If
            buscocliente = True
        Else
            buscocliente = False
        End If
    End Function



    ''' <summary>
    ''' Save button. A new reservation reserves its days first and only then writes the client and
    ''' the Reservas row; an existing one swaps its old days for the new range and rewrites its row.
    ''' In both paths, a range that cannot be reserved shows a message and leaves the form open.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If NuevaReserva Then
            ' Añadir
            '   Compruebo si todos los campos estan rellenos
            If Not compruebaCamposreserva(Me) Then
                MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub
            End If
            '   Con un número que ya tiene otra reserva no se guardan días ni cliente; el contador pasa al siguiente
            criterio = "SELECT * FROM Reservas WHERE ID=?"
            actualiza(criterio, CLng(lblReserva.Text))
            If dbDataSet.Tables(0).Rows.Count > 0 Then
                incNumReserva()
                MessageBox.Show(lanDs.Tables(0).Rows(109).Item(idioma), lanDs.Tables(0).Rows(8).Item(idioma), MessageBoxButtons.OK)
                Me.Hide()
                Me.Close()
                Exit Sub
            End If
            ' Days are written before the reservation row; if any night in the range is held by
            ' another active reservation, nothing is written.
            If rellenaDiasReservados(cmbNumHab.Text, CDate(txtFechaIn.Text), CShort(txtEstancia.Text), CLng(lblReserva.Text), cbRegimen.Text) Then
                '   Miro si ese cliente existe, sino crearlo; los partes de viajeros pueden haberlo creado ya
                If Not buscocliente(txtCIF.Text, 2, False) Then
                    Call crearCliente(0)
                End If
                ' The counter advances as soon as the days are stored, whatever happens with the
                ' row below.
                incNumReserva()
                ' Existence is checked again before the insert; if a row with this ID exists by
                ' now, only the message is shown and the days written above stay.
                criterio = "SELECT * FROM Reservas WHERE ID=" & CLng(Me.lblReserva.Text)
                actualiza(criterio)
                If dbDataSet.Tables(0).Rows.Count > 0 Then
                    MessageBox.Show(lanDs.Tables(0).Rows(109).Item(idioma), lanDs.Tables(0).Rows(8).Item(idioma), MessageBoxButtons.OK)
                Else
                    ' The new row is built on the Reservas schema returned by the query above; its
                    ' invoice fields start as '-' and 0.
                    Dim rsv As DataRow
                    rsv = dbDataSet.Tables(0).NewRow
                    rsv.Item("ID") = lblReserva.Text
                    rsv.Item("numhab") = cmbNumHab.Text
                    rsv.Item("fechaReserva") = txtFechaReserva.Text
                    rsv.Item("FechaIn") = txtFechaIn.Text
                    rsv.Item("FechaOut") = txtFechaOut.Text
                    rsv.Item("facturada") = False
                    rsv.Item("factura") = "-"
                    rsv.Item("textoserie") = "-"
                    rsv.Item("numserie") = 0
                    rsv.Item("IDCliente") = txtCIF.Text
                    rsv.Item("Descuento") = txtDto.Text
                    rsv.Item("NumAdultos") = txtAdulto.Text
                    rsv.Item("NumNinos") = txtNino.Text
                    rsv.Item("Observaciones") = txtObservaciones.Text

                    rsv.Item("regimen") = cbRegimen.Text
                    rsv.Item("contrato") = cbContrato.Text

                    guardar_datos(rsv, ruta, "SELECT * FROM Reservas", "NUEVO")
                End If

                Me.Hide()
                Me.Close()

            Else
                MessageBox.Show(lanDs.Tables(0).Rows(110).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub
            End If

        Else
            ' Modificar
            '   Compruebo si todos los campos estan rellenos
            If Not compruebaCamposreserva(Me) Then
                MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Invoiced reservations cannot be edited here.
            If chkFacturado.Checked Then
                MessageBox.Show(lanDs.Tables(0).Rows(182).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub

            End If

            '   Compruebo que fechas han cambiado
            If fechaInTmp <> CDate(txtFechaIn.Text) Then
                ' Only a changed check-in is checked: keeping a past check-in is allowed, moving
                ' it to a past date is not. The same rule applies to check-out below.
                If CDate(txtFechaIn.Text) < Today Then
                    MessageBox.Show(lanDs.Tables(0).Rows(111).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                    txtFechaIn.Focus()
                    Exit Sub
                End If
            End If

            If fechaOutTmp <> CDate(txtFechaOut.Text) Then
                If CDate(txtFechaOut.Text) < Today Then
                    MessageBox.Show(lanDs.Tables(0).Rows(112).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                    txtFechaOut.Focus()
                    Exit Sub
                End If
            End If

            ' borro todos los dias que estaban antes
            borrar_dias_reservados(cmbNumHab.Text, fechaInTmp, fechaOutTmp, CLng(lblReserva.Text))

            '   pongo los nuevos dias
            If rellenaDiasReservados(cmbNumHab.Text, CDate(txtFechaIn.Text), CShort(txtEstancia.Text), CLng(lblReserva.Text), cbRegimen.Text) Then
                '   Resto de datos
                criterio = "SELECT * FROM Reservas WHERE ID=" & CLng(Me.lblReserva.Text)
                ' The query supplies the Reservas schema; a new row carrying the same ID is handed
                ' to guardar_datos as MODIFICA, with a WHERE on that ID.
                actualiza(criterio)

                Dim rsv As DataRow
                rsv = dbDataSet.Tables(0).NewRow
                rsv.Item("ID") = lblReserva.Text
                rsv.Item("numhab") = cmbNumHab.Text
                rsv.Item("fechaReserva") = txtFechaReserva.Text
                rsv.Item("FechaIn") = txtFechaIn.Text
                rsv.Item("FechaOut") = txtFechaOut.Text
                rsv.Item("facturada") = Me.chkFacturado.Checked
                rsv.Item("factura") = txtFra.Text
                rsv.Item("textoserie") = txtSerie.Text
                rsv.Item("numserie") = txtNumSerie.Text
                rsv.Item("IDCliente") = txtCIF.Text
                rsv.Item("Descuento") = txtDto.Text
                rsv.Item("NumAdultos") = txtAdulto.Text
                rsv.Item("Numninos") = txtNino.Text
                rsv.Item("Regimen") = cbRegimen.Text
                rsv.Item("contrato") = cbContrato.Text

                rsv.Item("Facturada") = Me.chkFacturado.Checked
                rsv.Item("Observaciones") = txtObservaciones.Text
                rsv.Item("descuento") = txtDto.Text

                ' Room-change data is written back only while the previous-room marker is visible.
                If Me.ImgAnterior.Visible = True Then
                    rsv.Item("cambiohab") = True
                    rsv.Item("habanterior") = Me.txtAnterior.Text
                    rsv.Item("FechaCambio") = Me.txtFechaCambio.Text
                End If

                guardar_datos(rsv, ruta, "SELECT * FROM Reservas where ID=" & lblReserva.Text, "MODIFICA")
                ' The client is created if missing, or rewritten only when ClienteMod shows that a
                ' client field was edited after loading.
                If Not buscocliente(txtCIF.Text, 2, False) Then
                    Call crearCliente(0)
                Else
                    If Me.ClienteMod Then
                        Call crearCliente(1)
                    End If
                End If

                Me.Hide()
                Me.Close()
            Else
                '   vuelvo a poner los dias que estaban antes
                rellenaDiasReservados(cmbNumHab.Text, fechaInTmp, DateDiff(DateInterval.Day, fechaInTmp, fechaOutTmp), CLng(lblReserva.Text), cbRegimen.Text)
                ' Reached after the old range has been put back: days are refilled from fechaInTmp
                ' for the stored stay length, so 01/06 to 05/06 refills 4 days.
                MessageBox.Show(lanDs.Tables(0).Rows(110).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks the room as occupied for each night of a stay, returning False without writing when
    ''' any of those nights is already held by another reservation with estado 1. The range is
    ''' half-open: fechaIn 01/06 with dias 3 checks and writes 01/06, 02/06 and 03/06, not the
    ''' check-out day.
    ''' </summary>
    Public Function rellenaDiasReservados(ByVal habitacion As String, ByVal fechaIn As Date, ByVal dias As Short, ByVal reserva As Long, ByVal Regimen As String) As Boolean

        Dim rDias As DataRow
        Dim ds As DataSet
        Dim j As Short
        Dim f As DateTime
        Dim ffinal As DateTime
        Dim destino As String
        Dim finicio As String

        f = fechaIn
        ffinal = f.AddDays(dias)

        ' After a room change, only the days from the change date belong to this room: a stay from
        ' 01/06 to 05/06 with a change on 03/06 gives f 03/06 and dias 2, so rows are written for
        ' 03/06 and 04/06.
        If Me.ImgAnterior.Visible = True Then
            f = CDate(Me.txtFechaCambio.Text)
        End If

        dias = DateDiff(DateInterval.Day, f, ffinal)


        ' MM/dd/yy with escaped slashes, so the # date literals always read month first with '/'
        ' separators, whatever the culture.
        finicio = VB.Format(f, "MM\/dd\/yy")
        destino = VB.Format(ffinal, "MM\/dd\/yy")

        'Formato correcto para la consulta de selected date

        criterio = "SELECT * FROM DiasReservados WHERE (diareservado>=#" & finicio & "# and diareservado<#" & destino & "#) and habitacion='" & habitacion & "' and NumReserva<>" & reserva & " AND estado=1"
        ' The reservation itself is excluded (NumReserva<>reserva), so saving the same dates again
        ' does not clash with its own days; days whose estado is not 1 are ignored.
        actualiza(criterio)

        If dbDataSet.Tables(0).Rows.Count > 0 Then
            rellenaDiasReservados = False
            Exit Function
        End If

        ' Clone copies only the DiasReservados schema, so ds holds just the new rows.
        ds = dbDataSet.Clone

        For j = 0 To dias - 1
            rDias = ds.Tables(0).NewRow
            rDias.Item("Habitacion") = habitacion
            rDias.Item("diaReservado") = f.AddDays(j)
            rDias.Item("NumReserva") = reserva
            rDias.Item("Regimen") = Regimen
            rDias.Item("estado") = 1
            ds.Tables(0).Rows.Add(rDias)
            ds.AcceptChanges()
        Next

        criterio = "SELECT * FROM DiasReservados"
        guardar_ds(ds, ruta, criterio, "NUEVO")
        rellenaDiasReservados = todoOk

    End Function

    ''' <summary>
    ''' Any change to the CIF marks the client as modified.
    ''' </summary>
    Private Sub txtCIF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCIF.TextChanged
        Me.ClienteMod = True
    End Sub

    ''' <summary>
    ''' Deletes this reservation's estado-1 days for a room, from fechaIn (or from the room-change
    ''' date while that marker is visible) through fechaOut, both ends included. Days of other
    ''' reservations and days with any other estado are left untouched.
    ''' </summary>
    Public Function borrar_dias_reservados(ByVal habitacion As String, ByVal fechaIn As Date, ByVal fechaOut As Date, ByVal reserva As Long)

        'Borrar

        Dim f As DateTime
        Dim ffinal As DateTime

        f = fechaIn
        If Me.ImgAnterior.Visible = True Then
            'Busco la fecha del cambio de habitación
            f = CDate(Me.txtFechaCambio.Text)
        End If

        ffinal = fechaOut

        Dim finicio As String
        Dim destino As String


        finicio = VB.Format(f, "MM\/dd\/yy")
        destino = VB.Format(ffinal, "MM\/dd\/yy")

        'Formato correcto para la consulta de selected date
        criterio = "DELETE * FROM DiasReservados WHERE (diareservado>=#" & finicio & "# and diareservado<=#" & destino & "#) and habitacion='" & habitacion & "' and NumReserva=" & reserva & " AND estado=1"

        borrar_datos(ruta, criterio)


    End Function

    ''' <summary>
    ''' Prints the guest record of a saved reservation, but only once the number of traveller parts
    ''' equals the adult count; a new reservation only gets a message.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFicha.Click
        If Not NuevaReserva Then
            If Val(txtAdulto.Text) <> numPartes(Me.lblReserva.Text) Then
                MessageBox.Show(lanDs.Tables(0).Rows(175).Item(idioma))
                Exit Sub
            End If
            generaFichaPDF(CLng(lblReserva.Text))
        Else
            MessageBox.Show(lanDs.Tables(0).Rows(129).Item(idioma))
        End If
    End Sub

    ''' <summary>
    ''' Counts the PartesViajeros rows for the reservation number shown in lblReserva.
    ''' </summary>
    Public Function numPartes(ByVal reserva As String) As Short

        criterio = "SELECT * FROM PartesViajeros WHERE Reserva='" & Me.lblReserva.Text & "'"
        actualiza(criterio)
        numPartes = dbDataSet.Tables(0).Rows.Count

    End Function

    ''' <summary>
    ''' Opens the charge form tied to this room and reservation, with today's date and with the room
    ''' and date locked; refused when the reservation is invoiced.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If chkFacturado.Checked = False Then
            Dim frmCargo As New frmCargos
            borraFicha(frmCargo)
            frmCargo.txtHab.Text = Me.cmbNumHab.Text
            frmCargo.txtHab.Enabled = False
            frmCargo.txtFecha.Text = Today.ToShortDateString
            frmCargo.txtFecha.Enabled = False
            frmCargo.rsv = CLng(Me.lblReserva.Text)
            frmCargo.lblRsv.Text = Me.lblReserva.Text
            frmCargo.txtCodigo.Focus()
            frmCargo.ShowDialog()
        Else
            MessageBox.Show(lanDs.Tables(0).Rows(113).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
        End If


    End Sub


    ''' <summary>
    ''' Invoice button. If PagaCliente returns True, the whole stay is invoiced, room and charges on
    ''' one invoice. If it returns False, for a contract with grouped payment, the room goes on an
    ''' albarán and any charges on a separate invoice. An already invoiced reservation is only
    ''' reprinted from txtFra and txtSerie.
    ''' </summary>
    Private Sub cmdFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFactura.Click
        Dim frmSerie As New frmSerie
        Dim rsv As DataRow
        Dim textoSerie As String

        Dim codContrato As String

        If NuevaReserva Then
            MessageBox.Show(lanDs.Tables(0).Rows(129).Item(idioma))
            Exit Sub
        End If

        If Me.PagaCliente(cbContrato.Text) Then

            If chkFacturado.Checked = False Then
                '   Busco serie para guardar en reserva
                frmSerie.ShowDialog()
                ' frmSerie reports the chosen series through tipoSerie; -1 means the dialog was
                ' closed without a choice.
                If tipoSerie = -1 Then
                    '   no ha seleccionado nada
                    Exit Sub
                End If
                textoSerie = buscaSerie()
                numFactura = CStr(buscaNumFactura)


                ' The row is read again so untouched fields are copied from the database rather
                ' than from the form.
                criterio = "SELECT * FROM reservas where id=" & lblReserva.Text
                actualiza(criterio)

                ' A new row with the same ID is sent as MODIFICA; facturada, the invoice number
                ' and the series text and number are the only values that change.
                rsv = dbDataSet.Tables(0).NewRow
                rsv.Item("ID") = dbDataSet.Tables(0).Rows(0).Item("id")
                rsv.Item("numhab") = dbDataSet.Tables(0).Rows(0).Item("numHab")
                rsv.Item("fechaReserva") = dbDataSet.Tables(0).Rows(0).Item("FechaReserva")
                rsv.Item("FechaIn") = dbDataSet.Tables(0).Rows(0).Item("FechaIn")
                rsv.Item("FechaOut") = dbDataSet.Tables(0).Rows(0).Item("FechaOut")
                rsv.Item("facturada") = True
                rsv.Item("factura") = Me.numFactura
                rsv.Item("IDCliente") = dbDataSet.Tables(0).Rows(0).Item("idcliente")
                rsv.Item("Descuento") = dbDataSet.Tables(0).Rows(0).Item("descuento")
                rsv.Item("Observaciones") = dbDataSet.Tables(0).Rows(0).Item("observaciones")
                rsv.Item("NumAdultos") = dbDataSet.Tables(0).Rows(0).Item("NumAdultos")
                rsv.Item("NumNinos") = dbDataSet.Tables(0).Rows(0).Item("NumNinos")
                rsv.Item("regimen") = dbDataSet.Tables(0).Rows(0).Item("regimen")
                rsv.Item("contrato") = dbDataSet.Tables(0).Rows(0).Item("Contrato")
                rsv.Item("textoserie") = textoSerie
                rsv.Item("NumSerie") = tipoSerie
                'guardo el resto de campos sin modificar y la factura y que está facturada
                guardar_datos(rsv, ruta, "SELECT * FROM Reservas where id=" & Me.lblReserva.Text, "MODIFICA")

                ' Actualizo el estado de facturada, pasa a ser siempre facturada
                Me.chkFacturado.Checked = True
                ' Actualizo el número de factura
                Me.txtFra.Text = numFactura
                Me.txtSerie.Text = textoSerie


                'Generamos todas las líneas de la factura necesarias
                generaFactura(CLng(lblReserva.Text), True)

            Else
                'Si ya esta facturada la reimprimimos.
                generaFraPDF(Me.txtFra.Text, 0, Me.txtSerie.Text)

            End If
        Else
            'Paga cada día

            If chkFacturado.Checked = False Then
                '   Busco serie para guardar en reserva
                frmSerie.ShowDialog()
                If tipoSerie = -1 Then
                    '   no ha seleccionado nada
                    Exit Sub
                End If
                textoSerie = buscaSerie()
                numFactura = CStr(buscaNumFactura)
                numAlbaran = CStr(buscaNumAlbaran)

                criterio = "SELECT * FROM reservas where id=" & lblReserva.Text
                actualiza(criterio)
                ' On this path the reservation's factura field holds the contract code instead of
                ' an invoice number, and the albarán number goes into albaran; generaFactura later
                ' replaces factura with the invoice number if there are charges.
                codContrato = buscaCodContrato(dbDataSet.Tables(0).Rows(0).Item("contrato"))

                ' Here the fetched row itself is edited and saved, while the single-invoice path
                ' builds a new row.
                rsv = dbDataSet.Tables(0).Rows(0)
                rsv.Item("facturada") = True
                rsv.Item("factura") = codContrato
                rsv.Item("albaran") = Me.numAlbaran
                rsv.Item("textoserie") = textoSerie
                rsv.Item("NumSerie") = tipoSerie

                'guardo el resto de campos sin modificar y la factura y que está facturada
                guardar_datos(rsv, ruta, "SELECT * FROM Reservas where id=" & Me.lblReserva.Text, "MODIFICA")

                ' Actualizo el estado de facturada, pasa a ser siempre facturada
                Me.chkFacturado.Checked = True
                ' Actualizo el número de factura
                Me.txtFra.Text = codContrato
                Me.txtAlb.Text = Me.numAlbaran
                Me.txtSerie.Text = textoSerie


                'Generamos todas las líneas de la factura necesarias
                generaFactura(CLng(lblReserva.Text), False)

            Else
                'Si ya esta facturada la reimprimimos.
                generaFraPDF(Me.txtFra.Text, 0, Me.txtSerie.Text)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns False when the first Contratos row for the contract's code has PagoAgrupado True,
    ''' and True when it has PagoAgrupado False. With no such row the loop does not run, dbDataSet
    ''' is set to Nothing and the function returns the default False.
    ''' </summary>
    Public Function PagaCliente(ByVal contrato As String) As Boolean
        Dim codContrato As String


        codContrato = buscaCodContrato(contrato)
        criterio = "SELECT * FROM CONTRATOS WHERE codigo='" & codContrato & "'"

        actualiza(criterio)

        Dim i As Short

        For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
            If dbDataSet.Tables(0).Rows(0).Item("PagoAgrupado") = True Then
                Return False
            Else
                Return True
            End If
        Next
        dbDataSet = Nothing

    End Function

    '   Compruebo si ya hay facturas, sino existe o no existe lineafra ni cabfra:albaran
    Public Sub generaFactura(ByVal reserva As Long, ByVal completa As Boolean)
        ' Writes the invoice and albarán rows for a reservation. dbDataSet must hold the
        ' reservation row on entry, as cmdFactura_Click leaves it, because the payer code is read
        ' from it before any query. With completa True the room and the charges all go on
        ' numFactura; with False the room goes on numAlbaran and the charges on numFactura.
        Dim contador As Short
        Dim dias As Short
        Dim ivaGen As Double
        Dim numLi As Short
        Dim cifCliente As String
        Dim ds, dsAlb As DataSet
        Dim importeIVA As Double
        Dim sNom, sApe As String
        Dim sDir, sPob, sCP, sEst, sTlf As String
        Dim quienPaga As String
        Dim descuento As Double

        'compruebo si ya existe la factura
        quienPaga = buscaCodContrato(dbDataSet.Tables(0).Rows(0).Item("contrato"))
        ' These queries are run to take the LinFras and LinAlb schemas through Clone for
        ' calculaPrecioHab.
        criterio = "SELECT * FROM LinFras WHERE Numfra='" & Me.numFactura & "'"
        actualiza(criterio)
        ' creo el ds para las líneas de la factura
        ds = dbDataSet.Clone
        If Not completa Then
            'creo el ds para las líneas del albarán
            criterio = "SELECT * FROM LinAlb WHERE NumFra='" & Me.numFactura & "'"
            actualiza(criterio)
            dsAlb = dbDataSet.Clone
        End If

        criterio = "SELECT * FROM reservas where id=" & CStr(reserva)
        actualiza(criterio)

        Dim hab As String
        hab = dbDataSet.Tables(0).Rows(0).Item("NumHab")
        cifCliente = dbDataSet.Tables(0).Rows(0).Item("idcliente")
        descuento = CDbl(dbDataSet.Tables(0).Rows(0).Item("descuento"))
        ' The nights billed come from the stored dates: 01/06 to 05/06 gives 4.
        dias = DateDiff(DateInterval.Day, CDate(dbDataSet.Tables(0).Rows(0).Item("fechain")), CDate(dbDataSet.Tables(0).Rows(0).Item("fechaout")))

        Dim textoSerie As String
        Dim NumSerie As Short
        ' cmdFactura_Click has just stored the series text and number, so they are read back from
        ' the database row.
        textoSerie = CStr(dbDataSet.Tables(0).Rows(0).Item("textoserie"))
        NumSerie = CShort(dbDataSet.Tables(0).Rows(0).Item("numSerie"))


        Dim row As DataRow


        Dim j As Short
        Dim totalLi As Double
        Dim precio As Double
        Dim precioAlb, ivaAlb As Double

        NumTotalFilas = 0
        ' Room lines are priced into the albarán dataset and number on the grouped path and into
        ' the invoice ones otherwise; precio receives the room total.
        If Not completa Then
            precio = calculaPrecioHab(dsAlb, hab, dias, CDate(dbDataSet.Tables(0).Rows(0).Item("fechain")), quienPaga, dbDataSet.Tables(0).Rows(0).Item("Regimen"), Me.numAlbaran, completa, textoSerie)
        Else
            precio = calculaPrecioHab(ds, hab, dias, CDate(dbDataSet.Tables(0).Rows(0).Item("fechain")), quienPaga, dbDataSet.Tables(0).Rows(0).Item("Regimen"), Me.numFactura, completa, textoSerie)
        End If
        'calculo el iva
        If NumSerie = 0 Then
            ' Only series 0 carries VAT, at the ivageneral percentage from the configuration: with
            ' 10 and a room total of 500, ivaGen is 0.1 and importeIVA 50. Other series get no
            ' VAT.
            ivaGen = Lee_cfg("ivageneral") / 100
            importeIVA = precio * ivaGen
        Else
            ivaGen = 0
            importeIVA = 0
        End If

        'Calculo los datos del cliente para rellenar la factura o albarán
        criterio = "SELECT * FROM clientes where CIF='" & VB.Replace(cifCliente, "'", "''") & "'"
        ' Client data for the headers; Rows(0) requires the reservation's CIF to exist in
        ' clientes.
        actualiza(criterio)

        sNom = dbDataSet.Tables(0).Rows(0).Item("Nombre")
        sApe = dbDataSet.Tables(0).Rows(0).Item("Apellidos")
        sDir = dbDataSet.Tables(0).Rows(0).Item("direccion")
        sPob = dbDataSet.Tables(0).Rows(0).Item("Poblacion")
        sCP = dbDataSet.Tables(0).Rows(0).Item("cp")
        sEst = dbDataSet.Tables(0).Rows(0).Item("estado")
        sTlf = dbDataSet.Tables(0).Rows(0).Item("telefono")

        ' Charge lines are numbered 110, 120, 130 and on, each 10 above the last.
        numLi = 100
        'recargo el registro de líneas vacío 
        criterio = "SELECT * FROM LinFras WHERE Numfra='" & Me.numFactura & "'"
        actualiza(criterio)
        ds = dbDataSet.Copy

        If Not completa Then

            'recargo el registro de líneas vacío 
            criterio = "SELECT * FROM LinAlb WHERE Numfra='" & Me.numAlbaran & "'"
            actualiza(criterio)
            dsAlb = dbDataSet.Copy
        End If

        ' contador counts the charge lines; on the grouped path an invoice is created only when it
        ' ends above 0.
        contador = 0
        ' El albarán lleva la habitación y la factura solo los cargos.
        If Not completa Then precioAlb = precio : ivaAlb = importeIVA : precio = 0 : importeIVA = 0

        'Busco las lineas de cargo que haya en la reserva
        criterio = "SELECT * FROM lineasCargo WHERE reserva=" & CStr(reserva)
        ' On the grouped path the room price and VAT have moved to precioAlb and ivaAlb, so precio
        ' and importeIVA start at 0 and sum only charges: a room of 300 plus 30 VAT goes to the
        ' albarán while the invoice starts at 0.
        actualizaTmp(criterio)
        For j = 0 To dsTmp.Tables(0).Rows.Count - 1
            contador = contador + 1


            'Guardo todas las líneas en ds

            row = ds.Tables(0).NewRow
            numLi = numLi + 10
            row.Item("NumFra") = Me.numFactura
            row.Item("textoserie") = textoSerie
            row.Item("numserie") = NumSerie
            row.Item("tipodoc") = 0
            row.Item("Numlinea") = numLi
            row.Item("Descripcion") = dsTmp.Tables(0).Rows(j).Item("Descripcion")
            row.Item("Cantidad") = dsTmp.Tables(0).Rows(j).Item("cantidad")
            row.Item("Precio") = dsTmp.Tables(0).Rows(j).Item("precio")
            ' Importe is price times quantity: 12 x 2 = 24.
            row.Item("Importe") = dsTmp.Tables(0).Rows(j).Item("precio") * dsTmp.Tables(0).Rows(j).Item("cantidad")
            'Acumulo la base de la factura de la reserva
            precio = precio + (dsTmp.Tables(0).Rows(j).Item("precio") * dsTmp.Tables(0).Rows(j).Item("cantidad"))
            ' In series 0 the line VAT is importe x iva / 100 (24 at 10% gives 2.4) and is added
            ' to the invoice VAT, while the ImporteIVA column takes the charge's stored importe.
            ' Other series store VAT 0 and the bare amount.
            If NumSerie = 0 Then
                'El cargo tiene iva
                row.Item("IVA") = dsTmp.Tables(0).Rows(j).Item("iva")
                'Calculo el iva de la línea
                totalLi = (dsTmp.Tables(0).Rows(j).Item("precio") * dsTmp.Tables(0).Rows(j).Item("cantidad")) * (dsTmp.Tables(0).Rows(j).Item("iva") / 100)
                'Acumulo el iva de la factura de la reserva
                importeIVA = importeIVA + totalLi
                row.Item("ImporteIVA") = dsTmp.Tables(0).Rows(j).Item("importe")
            Else
                row.Item("IVA") = 0
                totalLi = 0
                importeIVA = importeIVA + totalLi
                row.Item("ImporteIVA") = dsTmp.Tables(0).Rows(j).Item("precio") * dsTmp.Tables(0).Rows(j).Item("cantidad")

            End If


            ' Each line goes to guardar_datos as soon as it is built.
            guardar_datos(row, ruta, "SELECT * FROM LinFras", "NUEVO")

        Next

        ' Grouped path: one albarán header with the room total, its VAT and the total including
        ' VAT, marked not invoiced and grouped under the payer code; then the albarán counter
        ' advances and the document is printed with type 1.
        If Not completa Then
            'Añado la línea de la reserva al albarán
            criterio = "SELECT * FROM cabAlb WHERE Numero='" & Me.numAlbaran & "'"
            actualiza(criterio)

            row = dbDataSet.Tables(0).NewRow
            row.Item("Numero") = Me.numAlbaran
            row.Item("Fecha") = Today.ToShortDateString
            row.Item("CIFhuesped") = cifCliente
            row.Item("NomHuesped") = sNom & " " & sApe
            row.Item("dirhuesped") = sDir
            row.Item("pobHuesped") = sPob
            row.Item("cpHuesped") = sCP
            row.Item("estadohuesped") = sEst
            row.Item("telhuesped") = sTlf
            row.Item("Importe") = precioAlb
            row.Item("iva") = ivaAlb
            row.Item("ImporteIVAincl") = precioAlb + ivaAlb
            row.Item("Facturado") = False
            row.Item("Grupo") = quienPaga
            guardar_datos(row, ruta, "SELECT * FROM CABAlb", "NUEVO")
            ' incremento el contador de albaranes  
            incNumAlb()
            'Imprimimos el albarán.
            generaFraPDF(Me.numAlbaran, 1, textoSerie)
        End If


        ' An invoice header is written for every full invoice, but on the grouped path only when
        ' there were charges; with none, incNumFra is not called and the number is not used.
        If completa Or contador > 0 Then


            'Añado la línea de la reserva a la factura
            criterio = "SELECT * FROM cabFras WHERE Numero='" & Me.numFactura & "'"
            actualiza(criterio)

            row = dbDataSet.Tables(0).NewRow
            row.Item("Numero") = Me.numFactura
            row.Item("textoserie") = textoSerie
            row.Item("TipoDoc") = 0
            row.Item("numserie") = NumSerie
            row.Item("Fecha") = Today.ToShortDateString
            row.Item("CIFhuesped") = cifCliente
            row.Item("NomHuesped") = sNom & " " & sApe
            row.Item("dirhuesped") = sDir
            row.Item("pobHuesped") = sPob
            row.Item("cpHuesped") = sCP
            row.Item("estadohuesped") = sEst
            row.Item("telhuesped") = sTlf
            row.Item("Importe") = precio
            ' Series 0: total = base + VAT, so 24 + 2.4 = 26.4; in other series the total is the
            ' base.
            If NumSerie = 0 Then
                row.Item("iva") = importeIVA
                row.Item("ImporteIVAincl") = precio + importeIVA
            Else
                row.Item("iva") = 0
                row.Item("importeivaincl") = precio
            End If


            guardar_datos(row, ruta, "SELECT * FROM CABFRAS", "NUEVO")
            ' incremento el contador de facturas  
            incNumFra()
            ' imprimo la factura
            generaFraPDF(Me.numFactura, 0, textoSerie)


        End If

        ' Grouped path with charges: the reservation's factura switches from the contract code to
        ' the new invoice number, which reprinting then uses.
        If Not completa And contador > 0 Then
            'Guardo el nuevo número de factura para que no se vuelva a hacer
            criterio = "SELECT * FROM reservas where id=" & Me.lblReserva.Text
            actualiza(criterio)
            row = dbDataSet.Tables(0).Rows(0)
            row.Item("factura") = Me.numFactura
            'guardo el resto de campos sin modificar y la factura y que está facturada
            guardar_datos(row, ruta, "SELECT * FROM Reservas where id=" & Me.lblReserva.Text, "MODIFICA")
            Me.txtFra.Text = Me.numFactura
        End If

    End Sub


    ''' <summary>
    ''' Delete button. Refused when the reservation is invoiced, when the room has charges for it,
    ''' or when check-in is before today; otherwise the reservation row and all its days, whatever
    ''' their room or estado, are deleted and the form closes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        'Primero compruebo que no esta pagada, que no hay lineas de cargo
        'Que no hay lineas de factura

        If chkFacturado.Checked = True Then
            MessageBox.Show(lanDs.Tables(0).Rows(114).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If

        'Si hay cargos no se puede borrar
        criterio = "SELECT * FROM lineasCargo WHERE habitacion='" & cmbNumHab.Text & "' and reserva=" & Me.lblReserva.Text
        actualiza(criterio)

        If dbDataSet.Tables(0).Rows.Count > 0 Then
            MessageBox.Show(lanDs.Tables(0).Rows(115).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If

        'No se pueden borrar reservas pasadas

        If CDate(Me.txtFechaIn.Text) < Today Then
            MessageBox.Show(lanDs.Tables(0).Rows(116).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If


        criterio = "DELETE * FROM RESERVAS WHERE ID=" & Me.lblReserva.Text
        borrar_datos(ruta, criterio)

        criterio = "DELETE * FROM diasreservados WHERE numreserva=" & Me.lblReserva.Text
        borrar_datos(ruta, criterio)
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' tipo 0 adds a client with an ID from BuscaUltimoCliente and fixed defaults for the fields
    ''' the form does not show; any other tipo rewrites the row whose CIF matches txtCIF, keeping
    ''' its ID. Text values pass through novacia.
    ''' </summary>
    Public Sub crearCliente(ByVal tipo As Short)
        Dim nClie As DataRow

        '   Si la reserva es nueva crear una entrada para ese cliente
        '   Si ese cliente existe modificar sus datos con los nuevos.

        If tipo = 0 Then
            criterio = "SELECT * FROM CLIENTES"
        Else
            criterio = "SELECT * FROM CLIENTES WHERE CIF='" & VB.Replace(txtCIF.Text, "'", "''") & "'"
        End If
        ' For tipo 0 the table is loaded only for its schema; for an update Rows(0) must exist,
        ' which the callers check with buscocliente first.
        actualiza(criterio)
        nClie = dbDataSet.Tables(0).NewRow

        'campos generales del cliente
        If tipo = 0 Then
            nClie.Item("id") = BuscaUltimoCliente()
        Else
            nClie.Item("id") = dbDataSet.Tables(0).Rows(0).Item("id")

        End If
        nClie.Item("CIF") = txtCIF.Text
        nClie.Item("Nombre") = novacia(txtNombre.Text)
        nClie.Item("Apellidos") = novacia(txtApellidos.Text)
        nClie.Item("apellidos2") = novacia(txtapellidos2.Text)
        nClie.Item("Direccion") = novacia(txtDireccion.Text)
        nClie.Item("Poblacion") = novacia(txtPoblacion.Text)
        nClie.Item("cp") = novacia(txtCP.Text)
        nClie.Item("Estado") = novacia(cmbPais.Text)
        nClie.Item("CodPais") = novacia(txtCodPais.Text)
        nClie.Item("telefono") = novacia(txtTlf.Text)
        nClie.Item("Movil") = novacia(txtMovil.Text)
        ' Stored as the combo index, which buscocliente turns back into the type through
        ' Items(tipocli).
        nClie.Item("tipocli") = cmbTipoCli.SelectedIndex
        nClie.Item("EMAIL") = novacia(txtEmail.Text)
        ' Lo que la ficha de la reserva no muestra solo se pone al cliente nuevo; el cuadro de
        ' observaciones muestra las de la reserva.
        If tipo = 0 Then
            nClie.Item("observaciones") = novacia(txtObservaciones.Text)
            nClie.Item("tipodoc") = "DNI"
            nClie.Item("FechaExpedicion") = ConvierteFecha(Today)
        End If

        nClie.Item("provincia") = novacia(Me.cmbProv.Text)
        nClie.Item("codProvincia") = novacia(Me.txtCodProv.Text)
        nClie.Item("comunidad") = novacia(Me.txtComunidad.Text)
        If tipo = 0 Then
            nClie.Item("nacionalidad") = "-"
            nClie.Item("FechaNacimiento") = ConvierteFecha(CDate("01/01/1900"))
            nClie.Item("Lugarnacimiento") = "-"
            nClie.Item("sexo") = "M"
        End If

        If tipo = 0 Then
            guardar_datos(nClie, ruta, "SELECT * FROM CLIENTES", "NUEVO")
        Else
            guardar_datos(nClie, ruta, "SELECT * FROM CLIENTES WHERE CIF='" & VB.Replace(Me.txtCIF.Text, "'", "''") & "'", "MODIFICA")
        End If

    End Sub

    ''' <summary>
    ''' Checks the minimum lengths of the required fields and stops at the first short one: room,
    ''' discount, contract and regime must not be empty, client type needs at least 2 characters,
    ''' and the dates, CIF and name at least 3. On failure every required label turns red, not just
    ''' the failing one.
    ''' </summary>
    Public Function compruebaCamposreserva(ByVal frm As System.Windows.Forms.Form) As Boolean
        Dim todoOk As Boolean
        todoOk = True

        If Len(Me.cmbNumHab.Text) = 0 Then todoOk = False : GoTo salir
        If Len(Me.txtFechaReserva.Text) < 3 Then todoOk = False : GoTo salir
        If Len(Me.txtFechaIn.Text) < 3 Then todoOk = False : GoTo salir
        If Len(Me.txtFechaOut.Text) < 3 Then todoOk = False : GoTo salir
        If Len(Me.txtCIF.Text) < 3 Then todoOk = False : GoTo salir
        If Len(Me.txtNombre.Text) < 3 Then todoOk = False : GoTo salir
        If Len(Me.cmbTipoCli.Text) < 2 Then todoOk = False : GoTo salir
        If Len(Me.txtDto.Text) = 0 Then todoOk = False : GoTo salir
        If Len(Me.cbContrato.Text) = 0 Then todoOk = False : GoTo salir
        If Len(Me.cbRegimen.Text) = 0 Then todoOk = False : GoTo salir
salir:
        If Not todoOk Then
            Me.lblNumHab.ForeColor = Color.Red
            Me.lblFechaIn.ForeColor = Color.Red
            Me.lblFechaOut.ForeColor = Color.Red
            Me.lblCIF.ForeColor = Color.Red
            Me.lblnombre.ForeColor = Color.Red
            Me.lblTipocli.ForeColor = Color.Red
            Me.lblDto.ForeColor = Color.Red
            Me.lblContrato.ForeColor = Color.Red
            Me.lblRegimen.ForeColor = Color.Red
            compruebaCamposreserva = False
        Else
            compruebaCamposreserva = True
        End If
    End Function

    ''' <summary>
    ''' Opens the traveller-part form for this reservation, with country and province lists; if no
    ''' part exists yet, it is prefilled with the reservation's client. After it closes, an empty
    ''' CIF on this form is filled from the first part, and the Validated handlers are called
    ''' directly to refresh the country and province codes.
    ''' </summary>
    Private Sub cmdPartes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPartes.Click
        Dim criterio As String
        Dim ii As Short
        Dim frmPartes As New frmParte

        'Compruebo si es modificación o no
        criterio = "SELECT * FROM PartesViajeros WHERE Reserva='" & Me.lblReserva.Text & "'"
        actualiza(criterio)
        For ii = 0 To dsINEPais.Tables(1).Rows.Count - 1
            frmPartes.cmbPais.Items.Add(dsINEPais.Tables(1).Rows(ii).Item("Nom_PAIS"))
            frmPartes.cmbPaisRes.Items.Add(dsINEPais.Tables(1).Rows(ii).Item("Nom_PAIS"))
        Next

        For ii = 0 To dsINEProv.Tables(1).Rows.Count - 1
            frmPartes.cmbProv.Items.Add(dsINEProv.Tables(1).Rows(ii).Item("NOM_PROVINCIA_ISLA"))
        Next
        If dbDataSet.Tables(0).Rows.Count = 0 Then
            frmPartes.txtApellidos.Text = txtApellidos.Text
            frmPartes.txtapellidos2.Text = Me.txtapellidos2.Text
            frmPartes.txtNombre.Text = txtNombre.Text
            frmPartes.txtCIF.Text = txtCIF.Text
            frmPartes.cmbPais.Text = Me.cmbPais.Text
            frmPartes.cmbPaisRes.Text = Me.cmbPais.Text
            frmPartes.txtPaisCode.Text = Me.txtCodPais.Text
            frmPartes.cmbProv.Text = Me.cmbProv.Text
            frmPartes.txtCodProv.Text = Me.txtCodProv.Text
            frmPartes.txtCom.Text = Me.txtComunidad.Text
        End If
        frmPartes.txtReserva.Text = lblReserva.Text
        frmPartes.txtFechaIn.Text = txtFechaIn.Text
        frmPartes.lblNumAdult.Text = Me.txtAdulto.Text
        frmPartes.ShowDialog()

        If Me.txtCIF.Text = "" Then
            criterio = "SELECT * FROM PartesViajeros WHERE Reserva='" & Me.lblReserva.Text & "'"
            actualiza(criterio)

            If dbDataSet.Tables(0).Rows.Count > 0 Then
                txtCIF.Text = dbDataSet.Tables(0).Rows(0).Item("NumDocEsp")
                txtNombre.Text = dbDataSet.Tables(0).Rows(0).Item("Nombre")
                txtApellidos.Text = dbDataSet.Tables(0).Rows(0).Item("PrimerApellido")
                txtapellidos2.Text = dbDataSet.Tables(0).Rows(0).Item("SegundoApellido")
                cmbPais.Text = dbDataSet.Tables(0).Rows(0).Item("Pais")
                ' Called directly because setting Text does not raise Validated.
                cmbPais_Validated(Nothing, Nothing)
                cmbProv.Text = dbDataSet.Tables(0).Rows(0).Item("provincia")
                cmbProv_Validated(Nothing, Nothing)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Only for saved reservations: asks the InterGH module to record a card for the room from
    ''' check-in to check-out, both with the time string "1200". Result 1 shows nothing, 0 and 2
    ''' share one message, and anything else shows another.
    ''' </summary>
    Private Sub btnCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCard.Click
        Dim pInter As InterGH.clsPrincipal
        Dim res As Short
        If Not NuevaReserva Then
            pInter = New InterGH.clsPrincipal()
            '   Damos la orden al Visor de gestión hotelera para llamar
            '   al módulo de grabación de tarjetas
            '   en este caso no pedimos ninguna respuesta
            res = pInter.InterGH_TarjetaUsuario( _
                    Val(cmbNumHab.Text), _
                    ConvierteFecha(CDate(txtFechaIn.Text)), _
                   "1200", _
                    ConvierteFecha(CDate(txtFechaOut.Text)), _
                    "1200")
            Select Case res
                Case 0, 2
                    MessageBox.Show(lanDs.Tables(0).Rows(251).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Case 1
                Case Else
                    MessageBox.Show(lanDs.Tables(0).Rows(252).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The reservation reaches frmVermsg through the shared xReserva, so it has to be set before
    ''' the dialog opens.
    ''' </summary>
    Private Sub btnMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMail.Click
        xReserva = Me.lblReserva.Text
        Dim mensajes As New frmVermsg
        mensajes.ShowDialog()
    End Sub

    ''' <summary>
    ''' This and the similar handlers below only flag the client as modified; see ClienteMod.
    ''' </summary>
    Private Sub cmbPais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPais.SelectedIndexChanged
        Me.ClienteMod = True
    End Sub

    ''' <summary>
    ''' Finds the country code in the INE table by the name as typed or in upper case, with quotes
    ''' doubled for the filter expression; no match gives '-'.
    ''' </summary>
    Private Sub cmbPais_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPais.Validated
        Dim ColeccionDV As New DataView
        ColeccionDV.Table = dsINEPais.Tables(1)

        criterio = "(Nom_PAIS='" & VB.Replace(Me.cmbPais.Text, "'", "''") & "') or (Nom_PAIS='" & UCase(VB.Replace(Me.cmbPais.Text, "'", "''")) & "')"
        ColeccionDV.RowFilter = criterio
        If ColeccionDV.Count > 0 Then
            Me.txtCodPais.Text = ColeccionDV.Item(0).Item("ID_PAIS")
        Else
            Me.txtCodPais.Text = "-"
        End If
    End Sub
    ''' <summary>
    ''' The same lookup for provinces, which also fills in the region; no match sets both to '-'.
    ''' </summary>
    Private Sub cmbProv_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProv.Validated
        Dim ColeccionDV As New DataView
        ColeccionDV.Table = dsINEProv.Tables(1)

        criterio = "(NOM_PROVINCIA_ISLA='" & VB.Replace(Me.cmbProv.Text, "'", "''") & "') or (NOM_PROVINCIA_ISLA='" & UCase(VB.Replace(Me.cmbProv.Text, "'", "''")) & "')"
        ColeccionDV.RowFilter = criterio
        If ColeccionDV.Count > 0 Then
            Me.txtCodProv.Text = ColeccionDV.Item(0).Item("ID_PROVINCIA_ISLA")
            Me.txtComunidad.Text = ColeccionDV.Item(0).Item("comunidad")
        Else
            Me.txtCodProv.Text = "-"
            Me.txtComunidad.Text = "-"
        End If

    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtApellidos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApellidos.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtapellidos2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtapellidos2.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtDireccion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccion.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtCP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCP.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtPoblacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPoblacion.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub cmbProv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProv.SelectedIndexChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtTlf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTlf.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtMovil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMovil.TextChanged
        Me.ClienteMod = True
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        Me.ClienteMod = True
    End Sub

    ''' <summary>
    ''' Release button, only for invoiced reservations. It sets estado 0 on all the reservation's
    ''' days, so the overlap check in rellenaDiasReservados and the delete in borrar_dias_reservados
    ''' no longer see them, then sets the room's Estado to 3 and puts today's date in ultimocambio.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLibera.Click

        If chkFacturado.Checked = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(275).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        criterio = "UPDATE diasreservados SET Estado=0 WHERE numreserva=" & Me.lblReserva.Text
        Ejecomand(criterio)
        ' The date is formatted month first with slashes for the # literal.
        criterio = "UPDATE Habitacion SET Estado=3, ultimocambio=#" & VB.Format(Today, "MM\/dd\/yyyy") & "# WHERE numero='" & cmbNumHab.Text & "'"
        Ejecomand(criterio)
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub txtFechaIn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFechaIn.TextChanged

    End Sub

    Private Sub txtAdulto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdulto.TextChanged

    End Sub
End Class
