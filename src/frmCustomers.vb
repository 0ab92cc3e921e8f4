' Shows one customer record from the clientes table at a time and lets the user browse, add, save,
' delete and print it. On Load a permission check comes first; only if it passes are the captions
' set from the lanDs language table and cargaDatos run. cargaDatos fills the combos from TipoCli,
' a fixed list of document types and the INE country and province tables, then shows the first
' customer or a default cash-sale entry. Each call to actualiza replaces dbDataSet.Tables(0), so
' every handler reads it right after its own query, and the shared criterio string is rewritten by
' several handlers. Saving runs compruebaCamposCli, then builds a row and passes it to
' guardar_datos.
Option Strict Off
Option Explicit On

Imports System.Globalization.CultureInfo
Public Class frmCustomers
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closes the form without saving, so anything typed since the last save is lost.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
	
    Private Sub frmCustomers_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' If compruebaPermisos(6) fails, the two message texts are joined by vbLf and vbCr and the
        ' form closes without loading any data.
        If compruebaPermisos(6) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            ' borraFicha gets the whole form and runs before the captions and data are loaded, so
            ' cargaDatos sets the values that finally show.
            borraFicha(Me)
            RellenaIdioma()
            cargaDatos()


        End If
	End Sub
	
    ''' <summary>
    ''' Each caption is read from a fixed row index of lanDs.Tables(0), in the column named by
    ''' idioma. Calling this again after idioma changes relabels the form in the new language.
    ''' </summary>
    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(10).Item(idioma)
        lblID.Text = lanDs.Tables(0).Rows(41).Item(idioma)
        lblCIF.Text = lanDs.Tables(0).Rows(62).Item(idioma)
        lblFechaExp.Text = lanDs.Tables(0).Rows(131).Item(idioma)
        lblnombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        lblApellidos.Text = lanDs.Tables(0).Rows(63).Item(idioma)
        lbldireccion.Text = lanDs.Tables(0).Rows(21).Item(idioma)
        lblPoblacion.Text = lanDs.Tables(0).Rows(22).Item(idioma)
        lblProvincia.Text = lanDs.Tables(0).Rows(136).Item(idioma)
        lblPais.Text = lanDs.Tables(0).Rows(23).Item(idioma)
        lbltelefono.Text = lanDs.Tables(0).Rows(64).Item(idioma)
        lblemail.Text = lanDs.Tables(0).Rows(25).Item(idioma)
        lblNacionalidad.Text = lanDs.Tables(0).Rows(122).Item(idioma)
        lblFechaNac.Text = lanDs.Tables(0).Rows(132).Item(idioma)
        rbHombre.Text = lanDs.Tables(0).Rows(134).Item(idioma)
        rbMujer.Text = lanDs.Tables(0).Rows(135).Item(idioma)
        lblObservaciones.Text = lanDs.Tables(0).Rows(66).Item(idioma)
        lblTipocli.Text = lanDs.Tables(0).Rows(4).Item(idioma)
        lblLugarNac.Text = lanDs.Tables(0).Rows(133).Item(idioma)

    End Sub
	
    Public Sub cargaDatos()
        ' The counters are Short, so they can index at most 32767 rows.
        Dim contador, i, j As Short
        ' Emptied first: deleting a guest loads the form again.
        cmbTipoCli.Items.Clear() : cmdTipoDoc.Items.Clear() : cmbpais.Items.Clear() : cmbProv.Items.Clear()
        ' actualiza puts the TipoCli result into dbDataSet.Tables(0), so the types must be copied
        ' into the combo before the clientes query below replaces that table.
        criterio = "SELECT * FROM TipoCli"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            For contador = 0 To dbDataSet.Tables(0).Rows.Count - 1
                cmbTipoCli.Items.Add(dbDataSet.Tables(0).Rows(contador).Item("Descripcion"))
            Next contador
            ' The type list starts on the first TipoCli entry. The default entry below and Button1_Click
            ' also read Items(0), so TipoCli needs at least one row.
            cmbTipoCli.Text = CStr(cmbTipoCli.Items.Item(0))
        End If
		
        ' Whatever text is shown in cmdTipoDoc is saved as it stands into tipodoc, so renaming
        ' these entries changes what new saves store.
        cmdTipoDoc.Items.Add("DNI")
        cmdTipoDoc.Items.Add("Pasaporte")
        cmdTipoDoc.Items.Add("P.Conducir")
        cmdTipoDoc.Items.Add("Doc.Identidad")
        cmdTipoDoc.Items.Add("P.Residencia Español")
        cmdTipoDoc.Items.Add("P.Residencia UE")
        cmdTipoDoc.Text = CStr(cmdTipoDoc.Items.Item(0))
        'Rellenamos los combos de provincia y pais
        cargaDatosINE()

        ' These loops read Tables(1) of dsINEPais and dsINEProv, which are read only after
        ' cargaDatosINE has been called.
        For i = 0 To dsINEPais.Tables(1).Rows.Count - 1
            cmbpais.Items.Add(dsINEPais.Tables(1).Rows(i).Item("Nom_PAIS"))
        Next
        For j = 0 To dsINEProv.Tables(1).Rows.Count - 1
            cmbProv.Items.Add(dsINEProv.Tables(1).Rows(j).Item("NOM_PROVINCIA_ISLA"))
        Next

        'compruėbase si existen clientes... 
        'en caso de que exist, ponemost los datos del primero.....
        'si no existieran damos un alta por defecto.........

        criterio = "SELECT * FROM clientes"
        actualiza(criterio)
        ' Only the first row of clientes is shown. comunidad, codProvincia and codPais are the
        ' only columns checked for DBNull; the other columns are assigned as they come.
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            cmdBuscar.Enabled = True
            txtID.Text = dbDataSet.Tables(0).Rows(0).Item("ID")
            cmdTipoDoc.Text = dbDataSet.Tables(0).Rows(0).Item("TIPODOC")
            txtCIF.Text = dbDataSet.Tables(0).Rows(0).Item("cif")
            txtFechaExp.Text = convierteTxtFecha(dbDataSet.Tables(0).Rows(0).Item("fechaexpedicion"))
            txtNombre.Text = dbDataSet.Tables(0).Rows(0).Item("nombre")
            txtApellidos.Text = dbDataSet.Tables(0).Rows(0).Item("apellidos")   'guardamos el apellido 1
            txtapellidos2.Text = dbDataSet.Tables(0).Rows(0).Item("apellidos2") 'guardamos el apellido 2
            txtDireccion.Text = dbDataSet.Tables(0).Rows(0).Item("direccion")
            txtPoblacion.Text = dbDataSet.Tables(0).Rows(0).Item("poblacion")
            txtCP.Text = dbDataSet.Tables(0).Rows(0).Item("cp")
            cmbProv.Text = dbDataSet.Tables(0).Rows(0).Item("provincia")
            'As si existe cargamos la comunidad.....
            If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("comunidad")) Then
                txtComunidad.Text = dbDataSet.Tables(0).Rows(0).Item("comunidad")      'cargamos la comunidad
            Else
                txtComunidad.Text = "-"
            End If
            If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("codProvincia")) Then
                txtCodProv.Text = dbDataSet.Tables(0).Rows(0).Item("codprovincia")
            Else
                txtCodProv.Text = "-"
            End If

            If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("codPais")) Then
                txtCodPais.Text = dbDataSet.Tables(0).Rows(0).Item("codpais")
            Else
                txtCodPais.Text = "-"
            End If
            cmbpais.Text = dbDataSet.Tables(0).Rows(0).Item("estado")
            txtNacionalidad.Text = dbDataSet.Tables(0).Rows(0).Item("nacionalidad")
            txtFechaNac.Text = convierteTxtFecha(dbDataSet.Tables(0).Rows(0).Item("fechanacimiento"))
            txtLugarNac.Text = dbDataSet.Tables(0).Rows(0).Item("LugarNacimiento")
            txtTlf.Text = dbDataSet.Tables(0).Rows(0).Item("telefono")
            txtMovil.Text = dbDataSet.Tables(0).Rows(0).Item("movil")
            txtEmail.Text = dbDataSet.Tables(0).Rows(0).Item("email")
            txtObservaciones.Text = dbDataSet.Tables(0).Rows(0).Item("observaciones")
            ' "M" checks rbHombre, and any other stored value, including "F", checks rbMujer,
            ' matching the M/F written by cmdOk_Click.
            If dbDataSet.Tables(0).Rows(0).Item("sexo") = "M" Then
                rbHombre.Checked = True
                rbMujer.Checked = False
            Else
                rbHombre.Checked = False
                rbMujer.Checked = True
            End If

            ' tipocli holds a position in cmbTipoCli, not a description: a stored 2 selects the
            ' third TipoCli description. Changing the order of TipoCli rows therefore changes the
            ' type shown for saved customers.
            cmbTipoCli.SelectedIndex = dbDataSet.Tables(0).Rows(0).Item("tipocli")
        Else      'no hay clientes en la ficha....así que bienvenidos...
            ' With no customers, search is disabled and the form shows a cash-sale entry with ID 1
            ' and CIF CONTADO. Nothing is written until OK is pressed.
            cmdBuscar.Enabled = False
            txtID.Text = "1"
            cmdTipoDoc.Text = "DNI"
            txtCIF.Text = "CONTADO"
            txtNombre.Text = "Venta de contado"
            txtDireccion.Text = "-"
            txtApellidos.Text = "-"
            txtapellidos2.Text = "-"
            txtPoblacion.Text = "-"
            txtCP.Text = "-"
            cmbProv.Text = "-"
            txtNacionalidad.Text = "-"
            txtLugarNac.Text = "-"
            cmbpais.Text = "-"
            txtTlf.Text = "-"
            txtEmail.Text = "-"
            txtObservaciones.Text = " "
            cmbTipoCli.Text = cmbTipoCli.Items.Item(0)
            rbHombre.Checked = True
            ' Today is turned into text in the current culture's date format, which CDate later
            ' reads back when saving.
            txtFechaNac.Text = Today
            txtFechaExp.Text = Today
            'nuevo 09/09/2009
            txtCodPais.Text = "-"
            txtCodProv.Text = "-"
            txtComunidad.Text = "-"
        End If
    End Sub
	
	''' <summary>
	''' Clears the form and puts the value returned by BuscaUltimoCliente into txtID as the ID for
	''' the new entry, then resets sex and customer type to their defaults.
	''' </summary>
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		' botón de añadir...
        borraFicha(Me)
        Dim ultimo As Short
        ultimo = BuscaUltimoCliente()
        txtID.Text = ultimo
        txtCIF.Enabled = True
        rbHombre.Checked = True
        cmbTipoCli.Text = cmbTipoCli.Items.Item(0)
	End Sub
	
    ''' <summary>
    ''' Validates the fields, builds a clientes row from the form, then decides between update and
    ''' insert by whether the ID is already in clientes.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        If Not compruebaCamposCli() Then Exit Sub
        Dim rs As DataRow
        ' This query loads any customer with the typed ID into dbDataSet.Tables(0). The table
        ' gives NewRow the clientes columns and is what the DataView below searches.
        actualiza("SELECT * FROM clientes WHERE ID=?", txtID.Text)
        ' NewRow only makes a detached row with the table's columns; the row is not added to the
        ' table here.
        rs = dbDataSet.Tables(0).NewRow
        rs.Item("id") = txtID.Text
        rs.Item("cif") = txtCIF.Text
        rs.Item("nombre") = txtNombre.Text
        rs.Item("apellidos") = txtApellidos.Text
        rs.Item("apellidos2") = txtapellidos2.Text
        rs.Item("direccion") = txtDireccion.Text
        rs.Item("poblacion") = txtPoblacion.Text
        rs.Item("cp") = txtCP.Text
        rs.Item("provincia") = cmbProv.Text
        rs.Item("estado") = cmbpais.Text
        rs.Item("Telefono") = txtTlf.Text
        rs.Item("movil") = txtMovil.Text
        ' SelectedIndex is -1 when the text in cmbTipoCli matches no item.
        rs.Item("tipocli") = cmbTipoCli.SelectedIndex
        rs.Item("observaciones") = txtObservaciones.Text
        rs.Item("email") = txtEmail.Text
        rs.Item("tipodoc") = cmdTipoDoc.Text
        ' CDate reads the text in the current culture. compruebaCamposCli has already put today's
        ' date or 01/01/1900 into blank date boxes.
        rs.Item("fechaexpedicion") = ConvierteFecha(CDate(txtFechaExp.Text))
        rs.Item("nacionalidad") = txtNacionalidad.Text
        rs.Item("fechanacimiento") = ConvierteFecha(CDate(txtFechaNac.Text))
        rs.Item("LugarNacimiento") = txtLugarNac.Text
        rs.Item("comunidad") = txtComunidad.Text
        rs.Item("codprovincia") = txtCodProv.Text
        rs.Item("codpais") = txtCodPais.Text
        '--
        If rbHombre.Checked = True Then
            rs.Item("sexo") = "M"
        Else
            rs.Item("sexo") = "F"
        End If

        'podemos comprobar si el registro a guardar es nuevo o no
        'sólo tenemos que buscar el id en la tabla, y comprobar
        'si ha habido resultados...

        Dim dv As New DataView
        dv.Table = dbDataSet.Tables(0)
        ' The guest with this ID was read from clientes just before the row was made. If he is
        ' found, the save is MODIFICA, otherwise NUEVO.
        dv.RowFilter = "[ID]=" & txtID.Text
        If dv.Count > 0 Then
            ' guardar_datos receives the row, ruta, a SELECT for the target and the mode string.
            ' For MODIFICA the SELECT is narrowed to this ID.
            guardar_datos(rs, ruta, "SELECT * FROM CLIENTES WHERE ID=" & txtID.Text, "MODIFICA")
        Else
            guardar_datos(rs, ruta, "SELECT * FROM clientes", "NUEVO")
        End If
        'si todo Ok......acutalizamos el estado
        If todoOk Then
            MessageBox.Show(lanDs.Tables(0).Rows(272).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Stops at the first failure, shows its message, focuses that field and returns False: CIF
    ''' must have at least 3 characters ("AB" fails), and name and first surname must be non-empty.
    ''' On success it writes "-" into blank optional fields, today into a blank issue date and
    ''' 01/01/1900 into a blank birth date, so the form itself changes before saving.
    ''' </summary>
    Public Function compruebaCamposCli() As Boolean
        If Len(txtCIF.Text) < 3 Then
            MessageBox.Show(lanDs.Tables(0).Rows(96).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            txtCIF.Focus()
            Return False
        Else ' nombre...
            If Len(txtNombre.Text) = 0 Then
                MessageBox.Show(lanDs.Tables(0).Rows(97).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                txtNombre.Focus()
                Return False
            Else 'apellidos
                If Len(txtApellidos.Text) = 0 Then
                    MessageBox.Show(lanDs.Tables(0).Rows(99).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                    txtApellidos.Focus()
                    Return False
                Else 'dirección
                    If Len(txtDireccion.Text) = 0 Then txtDireccion.Text = "-"
                    If Len(txtCP.Text) = 0 Then txtCP.Text = "-"
                    If Len(txtPoblacion.Text) = 0 Then txtPoblacion.Text = "-"
                    If Len(txtTlf.Text) = 0 Then txtTlf.Text = "-"
                    If Len(txtEmail.Text) = 0 Then txtEmail.Text = "-"
                    If Len(txtObservaciones.Text) = 0 Then txtObservaciones.Text = "-"
                    If Len(txtPoblacion.Text) = 0 Then txtPoblacion.Text = "-"
                    If Len(txtMovil.Text) = 0 Then txtMovil.Text = "-"
                    If Len(cmbpais.Text) = 0 Then cmbpais.Text = "-"
                    If Len(cmbProv.Text) = 0 Then cmbProv.Text = "-"
                    If Len(txtNacionalidad.Text) = 0 Then txtNacionalidad.Text = "-"
                    If Len(txtFechaExp.Text) = 0 Then txtFechaExp.Text = Today.ToShortDateString
                    If Len(txtapellidos2.Text) = 0 Then txtapellidos2.Text = "-"
                    If Len(txtFechaNac.Text) = 0 Then txtFechaNac.Text = "01/01/1900"
                    If Len(txtLugarNac.Text) = 0 Then txtLugarNac.Text = "-"
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Opens the list form with tipoLista 4 and loads the customer it returns. DatoBusqueda is
    ''' emptied first, so a dialog closed without a choice leaves it empty and nothing is loaded.
    ''' </summary>
    Private Sub cmdBuscar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuscar.Click
        Dim frmLista As New frmListaTipo
        Dim datoscad() As String
        tipoLista = 4
        Dim xTable As DataTable


        DatoBusqueda = ""
        frmLista.ShowDialog()
        If Len(DatoBusqueda) > 0 Then
            ' DatoBusqueda is split on ";" into ID and CIF. For "12;X1234" the query becomes where
            ' (id=12 and cif='X1234'). Quotes in the CIF are doubled, and the ID is put in without
            ' quotes.
            datoscad = Split(DatoBusqueda, ";")
            criterio = "Select * from clientes where (id=" & datoscad(0) & " and cif='" & Replace(datoscad(1), "'", "''") & "')"

            actualiza(criterio)
            xTable = dbDataSet.Tables(0)
            txtID.Text = dbDataSet.Tables(0).Rows(0).Item("ID")
            txtCIF.Text = dbDataSet.Tables(0).Rows(0).Item("cif")
            txtNombre.Text = dbDataSet.Tables(0).Rows(0).Item("nombre")
            txtApellidos.Text = dbDataSet.Tables(0).Rows(0).Item("apellidos")   'guardamos el apellido 1

            txtDireccion.Text = dbDataSet.Tables(0).Rows(0).Item("direccion")
            txtPoblacion.Text = dbDataSet.Tables(0).Rows(0).Item("poblacion")
            txtCP.Text = dbDataSet.Tables(0).Rows(0).Item("cp")
            ' Clearing the selection first drops the previous customer's selected item before the
            ' stored name is written as text. The same is done for cmbProv below.
            cmbpais.SelectedIndex = -1
            cmbpais.Text = dbDataSet.Tables(0).Rows(0).Item("estado")
            txtTlf.Text = dbDataSet.Tables(0).Rows(0).Item("telefono")
            txtMovil.Text = dbDataSet.Tables(0).Rows(0).Item("movil")
            txtEmail.Text = dbDataSet.Tables(0).Rows(0).Item("email")
            txtObservaciones.Text = dbDataSet.Tables(0).Rows(0).Item("observaciones")
            cmbTipoCli.SelectedIndex = dbDataSet.Tables(0).Rows(0).Item("tipocli")
            '22/07/2008
            cmdTipoDoc.Text = xTable.Rows(0).Item("tipodoc")
            txtapellidos2.Text = xTable.Rows(0).Item("apellidos2") 'guardamos el apellido 2
            txtFechaExp.Text = convierteTxtFecha(xTable.Rows(0).Item("Fechaexpedicion"))
            cmbProv.SelectedIndex = -1
            cmbProv.Text = xTable.Rows(0).Item("provincia")
            txtNacionalidad.Text = xTable.Rows(0).Item("nacionalidad")
            txtFechaNac.Text = convierteTxtFecha(xTable.Rows(0).Item("fechanacimiento"))
            txtLugarNac.Text = xTable.Rows(0).Item("lugarnacimiento")
            If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("comunidad")) Then
                txtComunidad.Text = dbDataSet.Tables(0).Rows(0).Item("comunidad")      'cargamos la comunidad
            Else
                txtComunidad.Text = "-"
            End If
            If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("codProvincia")) Then
                txtCodProv.Text = dbDataSet.Tables(0).Rows(0).Item("codprovincia")
            Else
                txtCodProv.Text = "-"
            End If

            If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("codPais")) Then
                txtCodPais.Text = dbDataSet.Tables(0).Rows(0).Item("codpais")
            Else
                txtCodPais.Text = "-"
            End If
            If xTable.Rows(0).Item("sexo") = "M" Then
                rbHombre.Checked = True
                rbMujer.Checked = False
            Else
                rbHombre.Checked = False
                rbMujer.Checked = True
            End If
            xTable = Nothing
        End If
    End Sub

    ''' <summary>
    ''' After a Yes answer, the customer is matched on both ID and CIF. The DELETE runs only if that
    ''' row exists, and cargaDatos then shows the first remaining customer, or the default entry if
    ''' none are left.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(lanDs.Tables(0).Rows(100).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            'carga el registro actual para ver si existe antes de borrar....
            criterio = "SELECT  * FROM clientes WHERE (id=" & txtID.Text & " and CIF='" & Replace(txtCIF.Text, "'", "''") & "')"
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count > 0 Then
                criterio = "DELETE * FROM clientes WHERE (id=" & txtID.Text & " and CIF='" & Replace(txtCIF.Text, "'", "''") & "')"
                borrar_datos(ruta, criterio)
                cargaDatos()
            End If
        End If
	End Sub

    Private Sub txtCIF_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCIF.Validated
        ' The CIF is uppercased when the box loses focus, so a CIF typed and then left is saved in
        ' capitals.
        txtCIF.Text = UCase(txtCIF.Text)
    End Sub

    ''' <summary>
    ''' Looks up the typed province in the INE province table. The filter accepts the name exactly
    ''' as typed or fully uppercased, so "madrid" also finds "MADRID". The first match sets the
    ''' province code and comunidad, and no match sets both to "-". This handler overwrites the
    ''' shared criterio.
    ''' </summary>
    Private Sub cmbProv_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbProv.Validated
        Dim dv As New DataView

        dv.Table = dsINEProv.Tables(1)
        criterio = "(NOM_PROVINCIA_ISLA='" & Replace(cmbProv.Text, "'", "''") & "') or (NOM_PROVINCIA_ISLA='" & UCase(Replace(cmbProv.Text, "'", "''")) & "')"
        dv.RowFilter = criterio
        If dv.Count > 0 Then
            txtCodProv.Text = dv.Item(0).Item("ID_PROVINCIA_ISLA")
            txtComunidad.Text = dv.Item(0).Item("comunidad")
        Else
            txtCodProv.Text = "-"
            txtComunidad.Text = "-"
        End If

    End Sub

    Private Sub cmbProv_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbProv.SelectedIndexChanged
    End Sub

    Private Sub cmbpais_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbpais.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Same lookup for the country: the name is matched as typed or uppercased, and the first
    ''' match's ID_PAIS fills txtCodPais, otherwise "-". No comunidad is set here.
    ''' </summary>
    Private Sub cmbpais_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbpais.Validated
        Dim dv As New DataView
        dv.Table = dsINEPais.Tables(1)
        criterio = "(Nom_PAIS='" & Replace(cmbpais.Text, "'", "''") & "') or (Nom_PAIS='" & UCase(Replace(cmbpais.Text, "'", "''")) & "')"
        dv.RowFilter = criterio
        If dv.Count > 0 Then
            txtCodPais.Text = dv.Item(0).Item("ID_PAIS")
        Else
            txtCodPais.Text = "-"
        End If
    End Sub

    '***************************************************************************************************
    'MOSTRAR LISTADO EN EL CLIENTE
    '***************************************************************************************************
    Private Sub btnInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInfo.Click
        ' The name and first surname go into the shared xNombre and xApellido before the report
        ' form opens with tipoLista 11.
        xNombre = txtNombre.Text
        xApellido = txtApellidos.Text
        Dim xFrmListado As New frmListaImpreso
        tipoLista = 11
        ' IdCliente is given the CIF text, not the value in txtID.
        xFrmListado.IdCliente = txtCIF.Text    'pasamos el ID del cliente
        xFrmListado.ShowDialog()
    End Sub
  
End Class
