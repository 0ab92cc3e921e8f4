' Lets a user record a message for a guest who is staying today, tied to that guest's booking. On
' load, permission 6 is checked; if it is refused, the form shows a notice and closes. Otherwise
' labels take their text from the language table and the fields are reset. A booking is linked
' through lblReserva in one of two ways: picking from a list of today's bookings, or looking up
' the typed room number. OK saves a row to Mensajes only while lblReserva holds a booking id.
Imports System.Data.OleDb
Public Class frmmsg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Closing here writes nothing to Mensajes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmmsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The check runs before any field is filled, so a refused user never reaches RellenaIdioma
        ' or cargaDatos.
        If compruebaPermisos(6) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            cargaDatos()
        End If
    End Sub
    ''' <summary>
    ''' Each caption is a fixed row of lanDs table 0, with the column chosen by idioma; the title
    ''' and lblMsg share row 154.
    ''' </summary>
    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(154).Item(idioma)
        lblnombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        lblApellidos.Text = lanDs.Tables(0).Rows(63).Item(idioma)
        lblNumero.Text = lanDs.Tables(0).Rows(28).Item(idioma)
        lblMsg.Text = lanDs.Tables(0).Rows(154).Item(idioma)
        lblFecha.Text = lanDs.Tables(0).Rows(69).Item(idioma)
        lblHora.Text = lanDs.Tables(0).Rows(155).Item(idioma)
    End Sub
    ''' <summary>
    ''' The date and time default to the moment the form opens, and these texts are what OK stores.
    ''' </summary>
    Public Sub cargaDatos()
        txtNombre.Text = ""
        txtApellidos.Text = ""
        txtNumero.Text = ""
        txtMsg.Text = ""
        txtFecha.Text = Date.Today
        txtHora.Text = Now.ToShortTimeString
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged

    End Sub

    Private Sub txtApellidos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApellidos.TextChanged

    End Sub

    Private Sub txtNumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.TextChanged
        ' Another room needs its own booking looked up before OK saves.
        lblReserva.Text = ""
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        ' Jet reads a #...# date literal month first whatever the locale, so day 5 of month 3 must
        ' be sent as 03/05/yy; the slashes are escaped, or the locale's date separator would
        ' replace them.
        Dim fecha As String = Format(Today, "MM\/dd\/yy")
        ' Clients are joined to bookings by idcliente = CIF, keeping stays where Fechain ≤ today ≤
        ' Fechaout, that is, guests in house now.
        criterio = "SELECT reservas.id, reservas.NumHab, clientes.nombre, clientes.apellidos FROM reservas, clientes " & _
                "WHERE ((reservas.Fechain<=#" & fecha & "#)and(reservas.Fechaout>=#" & fecha & "#)and " & _
                "(reservas.idcliente=clientes.CIF))"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            Dim frmdatos As New frmListaDatos
            ' The shared values are cleared first, so if the picker sets none of them, all four
            ' fields come back empty.
            xHab = ""
            xNombre = ""
            xApellido = ""
            xReserva = ""

            frmdatos.nomTabla = dbDataSet.Tables(0).ToString
            frmdatos.dgLista.DataSource = dbDataSet.Tables(0)
            frmdatos.ShowDialog()
            txtNombre.Text = xNombre
            txtApellidos.Text = xApellido
            ' Assigning txtNumero fires txtNumero_TextChanged, which blanks lblReserva, so the
            ' booking id must be set after this line.
            txtNumero.Text = xHab
            lblReserva.Text = xReserva
        End If

    End Sub
    Sub compruebaHab()

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        Dim regNew As DataRow
        ' A message of 251 characters shows warning row 259 and saves nothing.
        If Len(txtMsg.Text) > 250 Then
            MessageBox.Show(lanDs.Tables(0).Rows(259).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Exit Sub
        End If
        ' With no linked booking, OK returns silently.
        If Len(lblReserva.Text) = 0 Then Exit Sub

        ' Loading Mensajes gives NewRow that table's columns.
        criterio = "SELECT * FROM Mensajes"
        actualiza(criterio)

        regNew = dbDataSet.Tables(0).NewRow
        regNew.Item("habitacion") = txtNumero.Text
        regNew.Item("reserva") = lblReserva.Text
        regNew.Item("Fecha") = txtFecha.Text
        regNew.Item("hora") = txtHora.Text
        regNew.Item("Nombre") = txtNombre.Text
        regNew.Item("apellido") = txtApellidos.Text
        regNew.Item("Mensaje") = txtMsg.Text

        guardar_datos(regNew, ruta, "SELECT * FROM mensajes", "NUEVO")
        ' On failure the form stays open with the input intact.
        If todoOk Then
            Me.Close()
            Me.Hide()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fecha As String = Format(Today, "MM\/dd\/yy")
        If txtNumero.Text = "" Then Exit Sub
        ' Quotes in the room number are doubled so they stay inside the text literal.
        criterio = "SELECT * FROM reservas " & _
                "WHERE (numhab='" & Replace(txtNumero.Text, "'", "''") & "' and fechain<=#" & fecha & "# and fechaout >=#" & fecha & "#)"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            ' Only the first matching booking is used.
            criterio = "SELECT * FROM clientes WHERE CIF='" & Replace(dbDataSet.Tables(0).Rows(0).Item("idcliente") & "", "'", "''") & "'"
            actualizaTmp(criterio)
            If dsTmp.Tables(0).Rows.Count > 0 Then
                txtNombre.Text = dsTmp.Tables(0).Rows(0).Item("Nombre")
                txtApellidos.Text = dsTmp.Tables(0).Rows(0).Item("Apellidos")
            End If
            ' The booking id is set even when no client row was found.
            lblReserva.Text = dbDataSet.Tables(0).Rows(0).Item("id")
            Exit Sub
        End If
        ' With no booking today for that room, the link is cleared, so OK will do nothing.
        txtNombre.Text = ""
        txtApellidos.Text = ""
        lblReserva.Text = ""
    End Sub


End Class
