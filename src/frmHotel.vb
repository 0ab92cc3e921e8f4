''' <summary>
''' A form that loads the single configuration row from table CFG into its fields, lets the user
''' pick a logo image, and writes the edited values back. On load it checks permission 1, clears the
''' form, sets captions from the language table and then fills the fields from the first row
''' returned. Saving builds a new row that copies the columns the form does not show from that
''' loaded row, hands it to guardar_datos, and on success updates the globals wifi and xgesthotel
''' and may record a notification date. The handlers share dbDataSet, criterio, lanDs and idioma, so
''' rellenaDatos must have filled dbDataSet before cmdOk can save.
''' </summary>
Public Class frmHotel
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the path last chosen in the logo dialog; only the picture click handler reads it.
    ''' </summary>
    Dim fileLogotipo As String


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves without writing anything back to CFG.
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmHotel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without permission 1 the form shows a message built from two language rows joined by a
        ' line break, then closes before any data is loaded.
        If compruebaPermisos(1) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.Close()
            Me.Hide()
        Else
            ' Clearing the fields first means every value shown afterwards comes from the language
            ' table or from CFG.
            borraFicha(Me)
            RellenaIdioma()
            rellenaDatos()
        End If
    End Sub

    Sub RellenaIdioma()
        ' Each caption is a row of the first language table, with the column chosen by idioma; the
        ' two check boxes get fixed text instead.
        Me.Text = lanDs.Tables(0).Rows(18).Item(idioma)
        lblCIF.Text = lanDs.Tables(0).Rows(19).Item(idioma)
        lblnombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        lbldireccion.Text = (lanDs.Tables(0).Rows(21).Item(idioma))
        lblPoblacion.Text = (lanDs.Tables(0).Rows(22).Item(idioma))
        lblPais.Text = lanDs.Tables(0).Rows(23).Item(idioma)
        lbltelefono.Text = lanDs.Tables(0).Rows(24).Item(idioma)
        lblemail.Text = lanDs.Tables(0).Rows(25).Item(idioma)
        lblWeb.Text = (lanDs.Tables(0).Rows(26).Item(idioma))
        lblLogo.Text = lanDs.Tables(0).Rows(27).Item(idioma)
        lblcode.Text = lanDs.Tables(0).Rows(33).Item(idioma)
        chkGesthotel.Text = "GestHotel"
        chkWifi.Text = "WIFI"
    End Sub
    Sub rellenaDatos()
        criterio = "SELECT * FROM CFG"
        ' actualiza fills dbDataSet.Tables(0) from criterio, and the save handler later reads that
        ' same table's first row for the columns it does not edit.
        actualiza(criterio)
        Dim PathIcoCliente As String
        Dim dt As DataTable
        dt = dbDataSet.Tables(0)
        ' Only the first row is read; with no rows the fields stay as borraFicha left them.
        If dt.Rows.Count > 0 Then
            ' ID, Nombre, Direccion, Poblacion, CP, Estado, Telefono, serieFactura, serieFactura2, serieOferta, IvaGeneral, CIF, logo, web, email
            txtCIF.Text = dt.Rows(0).Item("CIF")
            txtNombre.Text = dt.Rows(0).Item("Nombre")
            txtDireccion.Text = dt.Rows(0).Item("direccion")
            txtPoblacion.Text = dt.Rows(0).Item("poblacion")
            txtCP.Text = dt.Rows(0).Item("CP")
            txtPais.Text = dt.Rows(0).Item("estado")
            txtTlf.Text = dt.Rows(0).Item("TELEFONO")
            txtFax.Text = dt.Rows(0).Item("FAX")
            txtEmail.Text = dt.Rows(0).Item("EMAIL")
            txtWeb.Text = dt.Rows(0).Item("WEB")
            txtCode.Text = dt.Rows(0).Item("codigo")
            ' The column values are assigned straight to Checked and rely on Visual Basic
            ' converting them to Boolean.
            chkGesthotel.Checked = dt.Rows(0).Item("Gesthotel")
            chkWifi.Checked = dt.Rows(0).Item("Wifi")

            PathIcoCliente = dt.Rows(0).Item("logo")
            txtLogo.Text = PathIcoCliente
            ' The picture loads only when the stored path exists, but txtLogo shows the path
            ' either way.
            If System.IO.File.Exists(PathIcoCliente) Then
                Me.pbLogo.Image = (New System.Drawing.Bitmap(PathIcoCliente))
                Me.pbLogo.SizeMode = PictureBoxSizeMode.StretchImage
                Me.pbLogo.Refresh()
            End If
        End If
        dt = Nothing
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "Ficheros de imagen (*.jpg)|*.jpg|Todos (*.*)|*.*"
        OpenFileDialog1.Title = "Logo"
        OpenFileDialog1.ShowDialog()
        ' An empty name skips everything below, so the current logo stays.
        fileLogotipo = OpenFileDialog1.FileName

        If Len(fileLogotipo) > 0 Then
            If System.IO.File.Exists(fileLogotipo) Then
                Try
                    ' The old image is kept until the new bitmap has loaded, so a file that fails
                    ' to load leaves the previous picture and txtLogo unchanged.
                    Dim anterior As System.Drawing.Image = Me.pbLogo.Image
                    Me.pbLogo.Image = (New System.Drawing.Bitmap(fileLogotipo))
                    If Not anterior Is Nothing Then anterior.Dispose()
                    Me.pbLogo.SizeMode = PictureBoxSizeMode.StretchImage
                    Me.pbLogo.Refresh()
                    txtLogo.Text = fileLogotipo
                Catch ex As Exception
                    MessageBox.Show(lanDs.Tables(0).Rows(103).Item(idioma))
                    Exit Sub

                End Try

            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' In demo mode the save is refused before any check runs.
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
        Else

            ' With GestHotel checked, ExisteGH must return True or nothing is saved.
            If chkGesthotel.Checked Then
                If Not ExisteGH() Then
                    MessageBox.Show(lanDs.Tables(0).Rows(250).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
                    Exit Sub
                End If
            End If
            If compruebaCampos(Me) Then
                Dim dr As DataRow
                ' NewRow only gives the table's schema. ID and the series, IvaGeneral, Publicidad
                ' and FormaPago columns are copied from the loaded row, so the update keeps their
                ' stored values.
                dr = dbDataSet.Tables(0).NewRow
                ' ID, Nombre, Direccion, Poblacion, CP, Estado, Telefono, serieFactura, serieFactura2, serieOferta, IvaGeneral, CIF, logo, web, email
                dr("ID") = dbDataSet.Tables(0).Rows(0).Item("id")
                dr("Nombre") = txtNombre.Text
                dr("Direccion") = txtDireccion.Text
                dr("Poblacion") = txtPoblacion.Text
                dr("CP") = txtCP.Text
                dr("Estado") = txtPais.Text
                dr("Telefono") = txtTlf.Text
                dr("fax") = txtFax.Text
                dr("email") = txtEmail.Text
                dr("web") = txtWeb.Text
                dr("logo") = txtLogo.Text
                dr("serieFactura") = dbDataSet.Tables(0).Rows(0).Item("serieFactura")
                dr("serieFactura2") = dbDataSet.Tables(0).Rows(0).Item("serieFactura2")
                dr("serieOferta") = dbDataSet.Tables(0).Rows(0).Item("serieOferta")
                dr("IvaGeneral") = dbDataSet.Tables(0).Rows(0).Item("IvaGeneral")
                dr("CIF") = txtCIF.Text
                dr("publicidad") = dbDataSet.Tables(0).Rows(0).Item("Publicidad")
                dr("codigo") = txtCode.Text
                dr("Gesthotel") = chkGesthotel.Checked
                dr("wifi") = chkWifi.Checked
                dr("formaPago") = dbDataSet.Tables(0).Rows(0).Item("FormaPago")


                guardar_datos(dr, ruta, "SELECT * FROM CFG WHERE id=1", "MODIFICA")
                If todoOk = True Then
                    wifi = chkWifi.Checked
                    xgesthotel = chkGesthotel.Checked
                    ' The date is written only once: when the stored notification value is not yet
                    ' a date and DataSend("Instalacion") returns 1.
                    If Not IsDate(Lee_Seg("Fechanotificacion")) Then
                        If DataSend("Instalacion") = 1 Then
                            Dim f As String
                            ' Month-first order with slashes whatever the culture's separator,
                            ' wrapped in # below as a date literal in the SQL text.
                            f = Format(Today, "MM\/dd\/yy")
                            criterio = "UPDATE SEG SET fechanotificacion=#" & f & "# WHERE id=1"
                            Ejecomand(criterio)
                        End If
                    End If
                    ' The form closes only after a successful save; on failure it stays open with
                    ' the user's edits.
                    Me.Hide()
                    Me.Close()
                End If
            Else
                MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Ticking the box does nothing right away; ExisteGH is checked only when saving.
    ''' </summary>
    Private Sub chkGesthotel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGesthotel.CheckedChanged

    End Sub
End Class
