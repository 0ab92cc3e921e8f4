''' <summary>
''' Shows and saves the guest registration records (PartesViajeros rows) of one reservation, one
''' guest at a time, and keeps a matching CLIENTES row current for each saved guest. On load,
''' captions come from the language table and cargaDatos queries the records whose Reserva equals
''' txtReserva, so txtReserva must hold the reservation before the form loads. guiaPasajero
''' (1-based) and numPasajeros drive the Back/Forward buttons through actualizabotones, and
''' RellenaFicha shows row guiaPasajero - 1. Every query goes through the shared criterio string and
''' actualiza, and its result is read from dbDataSet.Tables(0) right after the call. Saving
''' validates with CompruebaCamposParte, writes the record and the client, and then either closes
''' the form or clears it for the next guest.
''' </summary>
Public Class frmParte
    Inherits System.Windows.Forms.Form
    Public numAdultos As Int16
    ''' <summary>
    ''' 1-based position of the guest on screen among the reservation's guests; callers subtract one
    ''' to get the row index for RellenaFicha.
    ''' </summary>
    Public guiaPasajero As Int16
    ''' <summary>
    ''' Number of guests known for the reservation: the row count found at load, or 1 when there is
    ''' none, plus one for each guest saved and cleared in cmdOk_Click. actualizabotones compares it
    ''' with guiaPasajero.
    ''' </summary>
    Public numPasajeros As Int16
    ''' <summary>
    ''' Holds the result of the last lookup by document number made in txtCIF_Validated.
    ''' </summary>
    Dim clienteEncontrado As Boolean = False

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Captions are set before the data is loaded, and cargaDatos filters on txtReserva, so the
    ''' reservation number has to be set on the form before Load fires.
    ''' </summary>
    Private Sub frmParte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
    End Sub
    ''' <summary>
    ''' Each caption is a fixed row of the language table, read from the column named by idioma, so
    ''' the row positions must not change. Row 23 serves both lblPais and lblPaisRes.
    ''' </summary>
    Sub RellenaIdioma()
        lblReserva.Text = lanDs.Tables(0).Rows(9).Item(idioma)
        lblCIF.Text = lanDs.Tables(0).Rows(62).Item(idioma)
        lblFechaExp.Text = lanDs.Tables(0).Rows(131).Item(idioma)
        lblnombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        lblApellidos.Text = lanDs.Tables(0).Rows(63).Item(idioma)
        lblPais.Text = lanDs.Tables(0).Rows(23).Item(idioma)
        lblNacionalidad.Text = lanDs.Tables(0).Rows(122).Item(idioma)
        lblFechaNac.Text = lanDs.Tables(0).Rows(132).Item(idioma)
        rbHombre.Text = lanDs.Tables(0).Rows(134).Item(idioma)
        rbMujer.Text = lanDs.Tables(0).Rows(135).Item(idioma)
        lblFechaIn.Text = lanDs.Tables(0).Rows(59).Item(idioma)
        GbResidencia.Text = lanDs.Tables(0).Rows(271).Item(idioma)
        lblPaisRes.Text = lanDs.Tables(0).Rows(23).Item(idioma)
        lblProv.Text = lanDs.Tables(0).Rows(136).Item(idioma)


    End Sub

    ''' <summary>
    ''' Fills the document type list, then shows the reservation's first saved guest. If the
    ''' reservation has no guests yet, it tries to prefill from an earlier record with the current
    ''' document number, and otherwise sets defaults for a new, unsaved guest.
    ''' </summary>
    Sub cargaDatos()
        Dim I As Int16

        criterio = "SELECT * FROM DOCUMENTOS"
        actualiza(criterio)
        ' Every DOCUMENTOS row adds its Caption. Item 0 of this list is used as the default
        ' elsewhere, so its order decides that default.
        For I = 0 To dbDataSet.Tables(0).Rows.Count - 1
            cmdTipoDoc.Items.Add(dbDataSet.Tables(0).Rows(I).Item("Caption"))
        Next

        ' lblNum is the guest number shown to the user, and cmdOk_Click compares it with
        ' lblNumAdult.
        lblNum.Text = 1
        ' Single quotes in the reservation are doubled so the SQL literal stays closed: O'Neil
        ' becomes 'O''Neil'.
        criterio = "SELECT * FROM PartesViajeros WHERE Reserva=" & "'" & Replace(Me.txtReserva.Text, "'", "''") & "'"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            ' For example, three saved guests give numPasajeros = 3, and Forward is enabled after
            ' actualizabotones below.
            numPasajeros = dbDataSet.Tables(0).Rows.Count
            Dim tabla As DataTable
            tabla = dbDataSet.Tables(0)
            txtID.Text = tabla.Rows(0).Item("ID")
            Me.txtFechaIn.Text = convierteTxtFecha(tabla.Rows(0).Item("FechaIn"))
            cmbPais.Text = tabla.Rows(0).Item("Pais")
            ' The country is compared in upper case, so "España" and "ESPAÑA" both read the number
            ' from NumDocEsp. Any other country reads NumDocExt, which matches the column
            ' cmdOk_Click writes for that country.
            If UCase(cmbPais.Text) = "ESPAÑA" Then
                Me.txtCIF.Text = tabla.Rows(0).Item("NumDocEsp")
            Else
                Me.txtCIF.Text = tabla.Rows(0).Item("NumDocExt")
            End If
            Me.txtFechaExp.Text = convierteTxtFecha(tabla.Rows(0).Item("FechaExp"))
            Me.txtApellidos.Text = tabla.Rows(0).Item("PrimerApellido")
            Me.txtapellidos2.Text = tabla.Rows(0).Item("SegundoApellido")
            Me.txtNombre.Text = tabla.Rows(0).Item("Nombre")

            ' Any value other than "M" shows as the woman option.
            If tabla.Rows(0).Item("Sexo") = "M" Then
                Me.rbHombre.Checked = True
            Else
                Me.rbMujer.Checked = True
            End If
            Me.txtFechaNac.Text = convierteTxtFecha(tabla.Rows(0).Item("FechaNac"))
            ' Null optional columns are shown as "-", so the text boxes never receive DBNull.
            If Not IsDBNull(tabla.Rows(0).Item("Nacionalidad")) Then
                Me.txtNacionalidad.Text = tabla.Rows(0).Item("Nacionalidad")
            Else
                Me.txtNacionalidad.Text = "-"
            End If
            Me.cmdTipoDoc.Text = tabla.Rows(0).Item("TipoDoc")
            If IsDBNull(tabla.Rows(0).Item("provincia")) Then
                cmbProv.Text = "-"
            Else
                ' RTrim drops trailing spaces from the stored province and residence country, so
                ' they match the text the user would type.
                cmbProv.Text = RTrim(tabla.Rows(0).Item("provincia"))
            End If
            If IsDBNull(tabla.Rows(0).Item("PaisRes")) Then
                cmbPaisRes.Text = "-"
            Else
                cmbPaisRes.Text = RTrim(tabla.Rows(0).Item("PaisRes"))
            End If
            If IsDBNull(tabla.Rows(0).Item("comunidad")) Then
                txtCom.Text = "-"
            Else
                txtCom.Text = tabla.Rows(0).Item("comunidad")
            End If
            If IsDBNull(tabla.Rows(0).Item("codprovincia")) Then
                txtCodProv.Text = "-"
            Else
                txtCodProv.Text = tabla.Rows(0).Item("codprovincia")
            End If
            If IsDBNull(tabla.Rows(0).Item("codpais")) Then
                txtPaisCode.Text = "-"
            Else
                txtPaisCode.Text = tabla.Rows(0).Item("codpais")
            End If
            ' A record flagged as sent locks the identity and date fields. The document type,
            ' nationality, community and code boxes are not in this list and stay editable.
            Me.txtFechaIn.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.txtCIF.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.txtFechaExp.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.txtApellidos.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.txtapellidos2.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.txtNombre.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.txtFechaNac.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.cmbPais.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.rbHombre.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.rbMujer.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.cmbPaisRes.Enabled = Not tabla.Rows(0).Item("enviado")
            Me.cmbProv.Enabled = Not tabla.Rows(0).Item("enviado")
            tabla = Nothing

            ' The first row is shown, so Back is disabled and Forward is enabled only when more
            ' than one row exists.
            Me.guiaPasajero = 1
            actualizabotones()
        Else
            ' The reservation has no guests yet. An earlier record with the same document number
            ' prefills the form. If none is found, the defaults below apply: today's dates, DNI
            ' and the man option.
            If buscoPartes(Me.txtCIF.Text) = False Then
                Me.cmdTipoDoc.Text = cmdTipoDoc.Items(0)
                Me.cmdTipoDoc.Text = "DNI"
                Me.txtNacionalidad.Text = "-"
                Me.rbHombre.Checked = True
                ' Today() is turned into the current culture's date text, which the date boxes'
                ' IsDate check accepts.
                Me.txtFechaNac.Text = Today()
                Me.txtFechaExp.Text = Today()


            End If
            ' ID "0" tells cmdOk_Click to insert rather than modify.
            Me.txtID.Text = "0"
            Me.guiaPasajero = 1
            Me.numPasajeros = 1
            btnAdelante.Enabled = False
            btnAtras.Enabled = False

        End If



    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a PartesViajeros row from the form and saves it as an insert or an update, depending
    ''' on txtID. Then it updates or creates the CLIENTES row that has the same document number, and
    ''' finally closes or moves on to the next guest.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim filaParte As DataRow
        Dim filaCliente As DataRow



        ' The full table is loaded first so that NewRow below has the PartesViajeros columns. The
        ' query runs even when validation then fails.
        criterio = "SELECT * FROM PartesViajeros"
        actualiza(criterio)

        ' When validation fails, nothing is saved and the labels stay red until limpiaCampos
        ' resets them.
        If CompruebaCamposParte() = False Then Exit Sub

        filaParte = dbDataSet.Tables(0).NewRow
        filaParte.Item("RESERVA") = Me.txtReserva.Text
        ' CDate needs date text here. The Validated handlers of the date boxes replace invalid
        ' text with today's date.
        filaParte.Item("FechaIn") = ConvierteFecha(CDate(Me.txtFechaIn.Text))
        filaParte.Item("Pais") = UCase(cmbPais.Text)
        ' The document number goes into the column that fits the country, and the other column
        ' gets a single space. cargaDatos and RellenaFicha read it back with the same rule.
        If UCase(cmbPais.Text) = "ESPAÑA" Then
            filaParte.Item("NumDocEsp") = Me.txtCIF.Text
            filaParte.Item("NumDocExT") = " "
        Else
            filaParte.Item("NumDocExt") = Me.txtCIF.Text
            filaParte.Item("NumDocEsp") = " "
        End If
        filaParte.Item("TipoDoc") = Me.cmdTipoDoc.Text
        filaParte.Item("FechaExp") = ConvierteFecha(CDate(Me.txtFechaExp.Text))
        filaParte.Item("primerApellido") = txtApellidos.Text
        filaParte.Item("segundoApellido") = novacia(Me.txtapellidos2.Text)
        filaParte.Item("nombre") = txtNombre.Text
        If rbHombre.Checked = True Then
            filaParte.Item("sexo") = "M"
        Else
            filaParte.Item("SEXO") = "F"
        End If
        filaParte.Item("FechaNac") = ConvierteFecha(CDate(Me.txtFechaNac.Text))
        ' Fichero and NumReg get "-", and Enviado is written False on both insert and modify.
        filaParte.Item("Fichero") = "-"
        filaParte.Item("NumReg") = "-"
        filaParte.Item("Enviado") = False
        filaParte.Item("Nacionalidad") = Me.txtNacionalidad.Text
        filaParte.Item("Comunidad") = novacia(Me.txtCom.Text)
        filaParte.Item("codprovincia") = novacia(Me.txtCodProv.Text)
        filaParte.Item("Provincia") = novacia(cmbProv.Text)
        filaParte.Item("CodPais") = novacia(txtPaisCode.Text)
        filaParte.Item("PaisRes") = novacia(cmbPaisRes.Text)
        ' A non-zero ID came from a loaded record and is concatenated unquoted as a number. "0"
        ' means a guest that has not been saved yet.
        If Me.txtID.Text <> "0" Then
            guardar_datos(filaParte, ruta, "SELECT * FROM PartesViajeros WHERE id=" & Me.txtID.Text, "MODIFICA")
        Else

            guardar_datos(filaParte, ruta, "SELECT * FROM PartesViajeros", "NUEVO")

        End If

        'comprobamos si existe el viajero en clientes
        criterio = "SELECT * FROM CLIENTES where CIF='" & Replace(Me.txtCIF.Text, "'", "''") & "'"
        actualiza(criterio)
        ' An existing client is edited in place. Only the fields on this form are overwritten, so
        ' address, phone, email and similar data keep their stored values.
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            filaCliente = dbDataSet.Tables(0).Rows(0)
            filaCliente.Item("Nombre") = Me.txtNombre.Text
            filaCliente.Item("Apellidos") = novacia(Me.txtApellidos.Text)
            filaCliente.Item("apellidos2") = novacia(Me.txtapellidos2.Text)
            filaCliente.Item("Estado") = novacia(cmbPais.Text)
            filaCliente.Item("tipodoc") = Me.cmdTipoDoc.Text
            filaCliente.Item("FechaExpedicion") = ConvierteFecha(CDate(Me.txtFechaExp.Text))
            filaCliente.Item("nacionalidad") = novacia(Me.txtNacionalidad.Text)
            filaCliente.Item("FechaNacimiento") = ConvierteFecha(CDate(Me.txtFechaNac.Text))
            If rbHombre.Checked = True Then
                filaCliente.Item("sexo") = "M"
            Else
                filaCliente.Item("sexo") = "F"
            End If
            filaCliente.Item("comunidad") = novacia(Me.txtCom.Text)
            filaCliente.Item("CodProvincia") = novacia(txtCodProv.Text)
            filaCliente.Item("CodPais") = novacia(txtPaisCode.Text)
            filaCliente.Item("provincia") = novacia(cmbProv.Text)

            ' The WHERE clause repeats the quote-doubled CIF used in the lookup above, so the same
            ' client row is written back.
            guardar_datos(filaCliente, ruta, "SELECT * FROM CLIENTES WHERE CIF='" & Replace(Me.txtCIF.Text, "'", "''") & "'", "MODIFICA")
        Else

            ' NewRow comes from the empty result of the CIF lookup, so it has the CLIENTES
            ' columns. The id comes from BuscaUltimoCliente, and the fields this form does not
            ' collect get "-" or 0.
            filaCliente = dbDataSet.Tables(0).NewRow
            filaCliente.Item("id") = BuscaUltimoCliente()
            filaCliente.Item("CIF") = Me.txtCIF.Text
            filaCliente.Item("Nombre") = novacia(Me.txtNombre.Text)
            filaCliente.Item("Apellidos") = novacia(Me.txtApellidos.Text)
            filaCliente.Item("apellidos2") = novacia(Me.txtapellidos2.Text)
            filaCliente.Item("Direccion") = "-"
            filaCliente.Item("Poblacion") = "-"
            filaCliente.Item("cp") = "-"
            filaCliente.Item("Estado") = novacia(cmbPais.Text)
            filaCliente.Item("telefono") = "-"
            filaCliente.Item("Movil") = "-"
            filaCliente.Item("tipocli") = 0
            filaCliente.Item("EMAIL") = "-"
            filaCliente.Item("observaciones") = "-"
            filaCliente.Item("tipodoc") = Me.cmdTipoDoc.Text
            filaCliente.Item("FechaExpedicion") = ConvierteFecha(CDate(Me.txtFechaExp.Text))
            filaCliente.Item("provincia") = novacia(cmbProv.Text)
            filaCliente.Item("nacionalidad") = novacia(Me.txtNacionalidad.Text)
            filaCliente.Item("FechaNacimiento") = ConvierteFecha(CDate(Me.txtFechaNac.Text))
            filaCliente.Item("Lugarnacimiento") = "-"
            filaCliente.Item("comunidad") = novacia(Me.txtCom.Text)
            filaCliente.Item("CodProvincia") = novacia(txtCodProv.Text)
            filaCliente.Item("CodPais") = novacia(txtPaisCode.Text)
            If rbHombre.Checked = True Then
                filaCliente.Item("sexo") = "M"
            Else
                filaCliente.Item("sexo") = "F"
            End If
            guardar_datos(filaCliente, ruta, "SELECT * FROM CLIENTES", "NUEVO")
        End If

        If todoOk Then
            ' Val turns the label texts into numbers. With lblNumAdult "3", saves 1 and 2 clear
            ' the form and advance lblNum, and save 3 meets 3 <= 3 and closes. A non-numeric
            ' lblNumAdult gives 0 and closes after the first save.
            If Val(lblNumAdult.Text) <= Val(lblNum.Text) Then
                Me.Hide()
                Me.Close()
            Else
                limpiaCampos()
                ' Guest number, count and position all advance together, so guiaPasajero equals
                ' numPasajeros again and actualizabotones turns Forward off and Back on.
                lblNum.Text = Val(lblNum.Text) + 1
                numPasajeros = numPasajeros + 1
                guiaPasajero = guiaPasajero + 1
                actualizabotones()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears the form for the next guest. txtID returns to "0" so the next save inserts, the fields
    ''' locked for a sent guest are enabled again, and the labels turned red by validation go back
    ''' to black.
    ''' </summary>
    Sub limpiaCampos()
        txtID.Text = "0"
        txtNombre.Text = ""
        txtApellidos.Text = ""
        txtapellidos2.Text = ""
        ' cmbPaisRes is not cleared here, so the residence country carries over to the next guest.
        cmbPais.SelectedIndex = -1
        cmbProv.SelectedIndex = -1
        txtCodProv.Text = ""
        txtPaisCode.Text = ""
        txtCom.Text = ""
        txtNacionalidad.Text = ""
        txtFechaExp.Text = ""
        txtFechaNac.Text = ""
        txtCIF.Text = ""
        ' Index 0 selects the first document type loaded from DOCUMENTOS.
        cmdTipoDoc.SelectedIndex = 0
        txtFechaIn.Enabled = True
        txtCIF.Enabled = True
        txtFechaExp.Enabled = True
        txtApellidos.Enabled = True
        txtapellidos2.Enabled = True
        txtNombre.Enabled = True
        txtFechaNac.Enabled = True
        cmbPais.Enabled = True
        rbHombre.Enabled = True
        rbMujer.Enabled = True
        cmbPaisRes.Enabled = True
        cmbProv.Enabled = True
        lblReserva.ForeColor = Color.Black
        lblFechaIn.ForeColor = Color.Black
        lblFechaExp.ForeColor = Color.Black
        lblCIF.ForeColor = Color.Black
        lblnombre.ForeColor = Color.Black
        lblNacionalidad.ForeColor = Color.Black
        lblFechaNac.ForeColor = Color.Black
        lblPais.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Shows row indice (0-based) of the reservation's records and re-runs the query on every call.
    ''' An index at or past the row count, for example 3 when three rows exist, falls into the else
    ''' branch and shows a blank guest ready for insertion.
    ''' </summary>
    Sub RellenaFicha(ByVal indice As Int16)
        ' The combos are reset first so that a selection from the guest shown before does not
        ' remain.
        cmbPais.SelectedIndex = -1
        cmbProv.SelectedIndex = -1
        cmbPaisRes.SelectedIndex = -1
        criterio = "SELECT * FROM PartesViajeros WHERE Reserva=" & "'" & Replace(Me.txtReserva.Text, "'", "''") & "'"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > indice Then
            Dim tabla As DataTable
            tabla = dbDataSet.Tables(0)
            txtID.Text = tabla.Rows(indice).Item("ID")
            Me.txtFechaIn.Text = convierteTxtFecha(tabla.Rows(indice).Item("FechaIn"))
            cmbPais.Text = tabla.Rows(indice).Item("Pais")
            If UCase(cmbPais.Text) = "ESPAÑA" Then
                Me.txtCIF.Text = tabla.Rows(indice).Item("NumDocEsp")
            Else
                Me.txtCIF.Text = tabla.Rows(indice).Item("Numdocext")
            End If
            Me.txtFechaExp.Text = convierteTxtFecha(tabla.Rows(indice).Item("FechaExp"))
            Me.txtApellidos.Text = tabla.Rows(indice).Item("PrimerApellido")

            Me.txtapellidos2.Text = tabla.Rows(indice).Item("SegundoApellido")
            Me.txtNombre.Text = tabla.Rows(indice).Item("Nombre")

            If tabla.Rows(indice).Item("Sexo") = "M" Then
                Me.rbHombre.Checked = True
            Else
                Me.rbMujer.Checked = True
            End If
            Me.txtFechaNac.Text = convierteTxtFecha(tabla.Rows(indice).Item("FechaNac"))
            If Not IsDBNull(tabla.Rows(indice).Item("Nacionalidad")) Then
                Me.txtNacionalidad.Text = tabla.Rows(indice).Item("Nacionalidad")
            Else
                Me.txtNacionalidad.Text = "-"
            End If
            Me.cmdTipoDoc.Text = tabla.Rows(indice).Item("TipoDoc")
            If IsDBNull(tabla.Rows(indice).Item("comunidad")) Then
                Me.txtCom.Text = "-"
            Else
                txtCom.Text = tabla.Rows(indice).Item("comunidad")
            End If

            If IsDBNull(tabla.Rows(indice).Item("codprovincia")) Then
                txtCodProv.Text = "-"
            Else
                txtCodProv.Text = tabla.Rows(indice).Item("codprovincia")
            End If

            If IsDBNull(tabla.Rows(indice).Item("codpais")) Then
                txtPaisCode.Text = "-"
            Else
                txtPaisCode.Text = tabla.Rows(indice).Item("codpais")
            End If
            If IsDBNull(tabla.Rows(indice).Item("provincia")) Then
                cmbProv.Text = "-"
            Else
                ' Here the stored text is used as it is, trailing spaces included.
                cmbProv.Text = tabla.Rows(indice).Item("provincia")
            End If
            If IsDBNull(tabla.Rows(indice).Item("PaisRes")) Then
                cmbPaisRes.Text = "-"
            Else
                cmbPaisRes.Text = tabla.Rows(indice).Item("PaisRes")
            End If

            ' Locks the same fields as cargaDatos when the record is flagged as sent.
            Me.txtFechaIn.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.txtCIF.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.txtFechaExp.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.txtApellidos.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.txtapellidos2.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.txtNombre.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.txtFechaNac.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.cmbPais.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.rbHombre.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.rbMujer.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.cmbPaisRes.Enabled = Not tabla.Rows(indice).Item("enviado")
            Me.cmbProv.Enabled = Not tabla.Rows(indice).Item("enviado")

            tabla = Nothing

        Else
            ' The fields locked for a sent guest are enabled again.
            limpiaCampos()
            ' After clearing, the same defaults as a new guest in cargaDatos are set, with "-" in
            ' the country, province and code boxes.
            Me.cmdTipoDoc.Text = cmdTipoDoc.Items(0)
            Me.cmdTipoDoc.Text = "DNI"
            Me.txtNacionalidad.Text = "-"
            Me.txtCIF.Text = ""
            Me.txtApellidos.Text = ""
            Me.txtapellidos2.Text = ""
            Me.txtNombre.Text = ""
            Me.cmbPais.Text = "-"
            Me.cmbPaisRes.Text = "-"
            Me.cmbProv.Text = "-"
            Me.txtCodProv.Text = "-"
            Me.txtPaisCode.Text = "-"
            Me.rbHombre.Checked = True
            Me.txtFechaNac.Text = Today()
            Me.txtFechaExp.Text = Today()
            Me.txtID.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Runs every check and only then decides, so all failures lead to a single outcome: every
    ''' required label turns red together, whichever field failed.
    ''' </summary>
    Function CompruebaCamposParte() As Boolean
        Dim resp As Boolean = True
        If Len(Me.txtReserva.Text) = 0 Then resp = False
        ' Length limits: at least 3 characters for entry date, document number, expiry date and
        ' name, and at least 2 for document type, surname, country, nationality and birth date.
        If Len(Me.txtFechaIn.Text) < 3 Then resp = False
        If Len(txtCIF.Text) < 3 Then resp = False
        If Len(cmdTipoDoc.Text) < 2 Then resp = False
        ' The DNI letter check runs only when the type text is exactly "DNI" and the shared
        ' CompruebaDNI flag is set. The whole entered text must equal NIF of the number RecortaDNI
        ' extracts, so case and format both count. txtCIF_Validated upper-cases the text and
        ' passes it through ConvierteNIF before this.
        If cmdTipoDoc.Text = "DNI" And CompruebaDNI = True Then
            Dim numeroDNI As String = RecortaDNI(Me.txtCIF.Text)
            If IsNumeric(numeroDNI) Then
                Dim NumDNI As Long = CLng(numeroDNI)
                If txtCIF.Text <> NIF(NumDNI) Then
                    MessageBox.Show(lanDs.Tables(0).Rows(264).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
                    resp = False
                End If
            Else
                ' A part that is not numeric gets the same message as a wrong letter.
                MessageBox.Show(lanDs.Tables(0).Rows(264).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
                resp = False
            End If
        End If
        If Len(txtFechaExp.Text) < 3 Then resp = False
        If Len(txtNombre.Text) < 3 Then resp = False
        If Len(txtApellidos.Text) < 2 Then resp = False
        If Len(cmbPais.Text) < 2 Then resp = False
        If Len(Me.txtNacionalidad.Text) < 2 Then resp = False
        If Len(Me.txtFechaNac.Text) < 2 Then resp = False
        If resp = False Then
            Me.lblReserva.ForeColor = Color.Red
            Me.lblFechaIn.ForeColor = Color.Red
            Me.lblFechaExp.ForeColor = Color.Red
            Me.lblCIF.ForeColor = Color.Red
            Me.lblnombre.ForeColor = Color.Red
            Me.lblNacionalidad.ForeColor = Color.Red
            Me.lblFechaNac.ForeColor = Color.Red

            Me.lblPais.ForeColor = Color.Red
            CompruebaCamposParte = False
        Else
            CompruebaCamposParte = True
        End If
    End Function


    Private Sub txtFechaIn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFechaIn.TextChanged

    End Sub

    ''' <summary>
    ''' Invalid text brings a message, is replaced by today's short date, and gets focus back. This
    ''' keeps the text parseable for the CDate calls in cmdOk_Click.
    ''' </summary>
    Private Sub txtFechaIn_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFechaIn.Validated

        If Not IsDate(Me.txtFechaIn.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(106).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            Me.txtFechaIn.Text = Today.ToShortDateString
            Me.txtFechaIn.Focus()
        End If
    End Sub

    Private Sub txtFechaExp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFechaExp.TextChanged

    End Sub

    ''' <summary>
    ''' Same reset as the entry date, applied to the expiry date.
    ''' </summary>
    Private Sub txtFechaExp_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFechaExp.Validated

        If Not IsDate(Me.txtFechaExp.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(106).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            Me.txtFechaExp.Text = Today.ToShortDateString
            Me.txtFechaExp.Focus()
        End If
    End Sub

    Private Sub txtFechaNac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFechaNac.TextChanged

    End Sub

    ''' <summary>
    ''' Same reset as the entry date, applied to the birth date.
    ''' </summary>
    Private Sub txtFechaNac_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFechaNac.Validated

        If Not IsDate(Me.txtFechaNac.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(106).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            Me.txtFechaNac.Text = Today.ToShortDateString
            Me.txtFechaNac.Focus()
        End If
    End Sub

    ''' <summary>
    ''' For example, guiaPasajero goes from 1 to 2, lblNum shows 2, and RellenaFicha loads row index
    ''' 1, the second guest.
    ''' </summary>
    Private Sub btnAdelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdelante.Click
        guiaPasajero = guiaPasajero + 1
        Me.lblNum.Text = Val(lblNum.Text) + 1
        actualizabotones()


        RellenaFicha(guiaPasajero - 1)
    End Sub
    ''' <summary>
    ''' Back is on when guiaPasajero &gt; 1, and Forward is on when more guests follow. With
    ''' numPasajeros = 3, position 1 gives Back off and Forward on, and position 3 gives Back on and
    ''' Forward off.
    ''' </summary>
    Sub actualizabotones()
        If guiaPasajero > 1 Then
            btnAtras.Enabled = True
        Else
            btnAtras.Enabled = False
        End If

        If Me.numPasajeros > guiaPasajero Then
            btnAdelante.Enabled = True
        Else
            btnAdelante.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Mirror of btnAdelante_Click: from position 2, RellenaFicha loads row index 0.
    ''' </summary>
    Private Sub btnAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras.Click
        guiaPasajero = guiaPasajero - 1
        Me.lblNum.Text = Val(lblNum.Text) - 1
        actualizabotones()
        RellenaFicha(guiaPasajero - 1)
    End Sub

    Private Sub txtCIF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCIF.TextChanged

    End Sub

    ''' <summary>
    ''' The number is upper-cased and passed through ConvierteNIF before the lookup. Only text
    ''' longer than 3 characters triggers it, which is stricter than buscoPartes' own minimum of 3.
    ''' </summary>
    Private Sub txtCIF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCIF.Validated
        txtCIF.Text = UCase(txtCIF.Text)
        Me.txtCIF.Text = ConvierteNIF(Me.txtCIF.Text)
        If Len(Me.txtCIF.Text) > 3 Then clienteEncontrado = buscoPartes(Me.txtCIF.Text)
    End Sub
    ''' <summary>
    ''' Looks for an earlier record whose Spanish or foreign document number equals numero. The
    ''' first match overwrites the personal fields on the form. Text shorter than 3 characters
    ''' returns False without a query. txtID, txtFechaIn and the sent-record lock are left
    ''' untouched, so saving still follows the current txtID.
    ''' </summary>
    Function buscoPartes(ByVal numero As String) As Boolean
        Dim cliEncontrado As Boolean
        cliEncontrado = False
        If Len(numero) < 3 Then
            buscoPartes = False
            Exit Function
        End If
        criterio = "Select * from partesviajeros where (numdocesp=" & "'" & Replace(numero, "'", "''") & "')" & _
                    " or (numdocext=" & "'" & Replace(numero, "'", "''") & "')"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            cliEncontrado = True
            Dim tabla As DataTable
            tabla = dbDataSet.Tables(0)
            ' txtCIF gets the number searched for, which may differ from what is shown if the
            ' caller passed something else.
            txtCIF.Text = numero
            txtNombre.Text = dbDataSet.Tables(0).Rows(0).Item("nombre")
            txtApellidos.Text = dbDataSet.Tables(0).Rows(0).Item("primerapellido")
            txtapellidos2.Text = dbDataSet.Tables(0).Rows(0).Item("segundoapellido")
            cmbPais.Text = dbDataSet.Tables(0).Rows(0).Item("pais")
            Me.txtFechaExp.Text = convierteTxtFecha(dbDataSet.Tables(0).Rows(0).Item("FechaExp"))
            txtFechaNac.Text = convierteTxtFecha(dbDataSet.Tables(0).Rows(0).Item("FechaNac"))
            If Not IsDBNull(tabla.Rows(0).Item("Nacionalidad")) Then
                Me.txtNacionalidad.Text = tabla.Rows(0).Item("Nacionalidad")
            Else
                Me.txtNacionalidad.Text = "-"
            End If
            Me.cmdTipoDoc.Text = dbDataSet.Tables(0).Rows(0).Item("tipodoc")
            If dbDataSet.Tables(0).Rows(0).Item("sexo") = "M" Then
                rbHombre.Checked = True
                rbMujer.Checked = False
            Else
                rbHombre.Checked = False
                rbMujer.Checked = True
            End If
            If IsDBNull(tabla.Rows(0).Item("comunidad")) Then
                txtCom.Text = "-"
            Else
                txtCom.Text = tabla.Rows(0).Item("comunidad")
            End If

            If IsDBNull(tabla.Rows(0).Item("codprovincia")) Then
                txtCodProv.Text = "-"
            Else
                txtCodProv.Text = tabla.Rows(0).Item("codprovincia")
            End If

            If IsDBNull(tabla.Rows(0).Item("codpais")) Then
                txtPaisCode.Text = "-"
            Else
                txtPaisCode.Text = tabla.Rows(0).Item("codpais")
            End If
            If IsDBNull(tabla.Rows(0).Item("provincia")) Then
                cmbProv.Text = "-"
            Else
                cmbProv.Text = tabla.Rows(0).Item("provincia")
            End If
            If IsDBNull(tabla.Rows(0).Item("PaisRes")) Then
                cmbPaisRes.Text = "-"
            Else
                cmbPaisRes.Text = tabla.Rows(0).Item("PaisRes")
            End If
            tabla = Nothing
        End If
        buscoPartes = cliEncontrado
    End Function

    ''' <summary>
    ''' Names over 30 characters bring a message and are cut to the first 30.
    ''' </summary>
    Private Sub txtNombre_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.Validated
        If Len(txtNombre.Text) > 30 Then
            MessageBox.Show(lanDs.Tables(0).Rows(265).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            txtNombre.Text = Mid(txtNombre.Text, 1, 30)
        End If
    End Sub

    ''' <summary>
    ''' First surname is cut to 30 characters, with its own message.
    ''' </summary>
    Private Sub txtApellidos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApellidos.Validated
        If Len(txtApellidos.Text) > 30 Then
            MessageBox.Show(lanDs.Tables(0).Rows(266).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            txtApellidos.Text = Mid(txtApellidos.Text, 1, 30)
        End If
    End Sub

    ''' <summary>
    ''' The second surname uses the same message and the same 30-character limit as the first.
    ''' </summary>
    Private Sub txtapellidos2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtapellidos2.Validated
        If Len(txtapellidos2.Text) > 30 Then
            MessageBox.Show(lanDs.Tables(0).Rows(266).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            txtapellidos2.Text = Mid(txtapellidos2.Text, 1, 30)
        End If
    End Sub

    ''' <summary>
    ''' Country text over 21 characters brings a message and is cut to 21.
    ''' </summary>
    Private Sub txtPais_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Len(Me.cmbPais.Text) > 21 Then
            MessageBox.Show(lanDs.Tables(0).Rows(267).Item(idioma), lanDs.Tables(0).Rows(100).Item(idioma), MessageBoxButtons.OK)
            cmbPais.Text = Mid(Me.cmbPais.Text, 1, 21)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed province in dsINEProv.Tables(1) and fills its code and community, or "-"
    ''' in both when nothing matches. The shared criterio string is reused as a DataView filter.
    ''' </summary>
    Private Sub cmbProv_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProv.Validated
        Dim viewProv As DataView

        viewProv = New DataView
        viewProv.Table = dsINEProv.Tables(1)
        ' The filter matches either the text as typed or its upper-case form, so "Madrid" also
        ' finds a stored "MADRID". Quotes are doubled for the filter expression.
        criterio = "(NOM_PROVINCIA_ISLA=" & "'" & Replace(cmbProv.Text, "'", "''") & "')" & _
                         " or (NOM_PROVINCIA_ISLA=" & "'" & UCase(Replace(cmbProv.Text, "'", "''")) & "')"

        viewProv.RowFilter = criterio
        If viewProv.Count > 0 Then
            ' When more than one row matches, the first row in the view supplies the values.
            txtCodProv.Text = viewProv(0).Item("ID_PROVINCIA_ISLA")
            txtCom.Text = viewProv(0).Item("comunidad")
        Else
            txtCodProv.Text = "-"
            txtCom.Text = "-"
        End If
    End Sub

    ''' <summary>
    ''' Same lookup for the residence country in dsINEPais.Tables(1). It fills only txtPaisCode,
    ''' with "-" when nothing matches.
    ''' </summary>
    Sub cmbPaisRes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPaisRes.Validated
        Dim viewpais As DataView

        viewpais = New DataView
        viewpais.Table = dsINEPais.Tables(1)
        criterio = "(Nom_PAIS=" & "'" & Replace(cmbPaisRes.Text, "'", "''") & "')" & _
                         " or (Nom_PAIS=" & "'" & UCase(Replace(cmbPaisRes.Text, "'", "''")) & "')"


        viewpais.RowFilter = criterio

        If viewpais.Count > 0 Then

            txtPaisCode.Text = viewpais(0).Item("ID_PAIS")

        Else
            txtPaisCode.Text = "-"
        End If
    End Sub

    Private Sub cmbPaisRes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPaisRes.SelectedIndexChanged

    End Sub
End Class
