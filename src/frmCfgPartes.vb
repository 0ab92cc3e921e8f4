Public Class frmCfgPartes
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Copy of dbDataSet taken right after loading, so saving works from the loaded table and its
    ''' id even if the shared dbDataSet changes meanwhile.
    ''' </summary>
    Dim dsCopia As DataSet

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmCfgPartes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Without permission 5 a message is shown and the form closes before any data is loaded.
        If compruebaPermisos(5) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.Close()
            Me.Hide()
        Else


            borraFicha(Me)
            RellenaIdioma()
            rellenaDatos()
        End If
    End Sub
    Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(165).Item(idioma)
      
        'label
        Me.lblRuta.Text = lanDs.Tables(0).Rows(244).Item(idioma)
        Me.lblMail.Text = lanDs.Tables(0).Rows(25).Item(idioma)
        Me.lblFecha.Text = lanDs.Tables(0).Rows(245).Item(idioma)
        Me.lblNumero.Text = lanDs.Tables(0).Rows(246).Item(idioma)
        Me.lblUser.Text = lanDs.Tables(0).Rows(188).Item(idioma)
        Me.lblPass.Text = lanDs.Tables(0).Rows(189).Item(idioma)


    End Sub
    

    Sub rellenaDatos()
        ' The code expects actualiza to leave the query result in the shared dbDataSet, which is
        ' copied and read just below.
        criterio = "SELECT * FROM cfgPolicia"
        actualiza(criterio)
        dsCopia = dbDataSet.Copy
        ' Only the first row is read, and an empty table makes Rows(0) throw.
        Me.txtFecha.Text = dbDataSet.Tables(0).Rows(0).Item("ultimoenvio")
        Me.txtNumero.Text = dbDataSet.Tables(0).Rows(0).Item("ultimoregistro")
        Me.txtMail.Text = dbDataSet.Tables(0).Rows(0).Item("emailenvio")
        Me.txtruta.Text = dbDataSet.Tables(0).Rows(0).Item("rutaficheros")
        txtUser.Text = dbDataSet.Tables(0).Rows(0).Item("Usuario")
        txtPass.Text = dbDataSet.Tables(0).Rows(0).Item("password")
        Me.txtFTP.Text = dbDataSet.Tables(0).Rows(0).Item("ftp")
        Me.chkEnviar.Checked = dbDataSet.Tables(0).Rows(0).Item("envio")
       
    End Sub
   
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' In demo mode saving is blocked before any validation.
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        If CompruebaCamposFicha() = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Exit Sub
        End If


        ' Restores the loaded dataset so NewRow gets the table's schema and row 0 supplies the
        ' existing id.
        dbDataSet = dsCopia.Copy
        Dim myRow As System.Data.DataRow
        myRow = dbDataSet.Tables(0).NewRow()

        myRow("ID") = dbDataSet.Tables(0).Rows(0).Item("id")
        ' CompruebaCamposFicha has already checked IsDate, so this conversion follows that check.
        myRow("ultimoenvio") = CDate(Me.txtFecha.Text)
        myRow("ultimoregistro") = txtNumero.Text
        myRow("emailenvio") = txtMail.Text
        myRow("rutaficheros") = txtruta.Text
        myRow("usuario") = novacia(txtUser.Text)
        myRow("password") = novacia(txtPass.Text)

        myRow("ftp") = novacia(txtFTP.Text)

        ' This value may have been overwritten by CompruebaCamposFicha rather than set by the
        ' user.
        myRow("envio") = Me.chkEnviar.Checked

        guardar_datos(myRow, ruta, "SELECT * FROM cfgPolicia WHERE id='1'", "MODIFICA")
        ' On failure the form stays open with the typed values, so the user can retry.
        If todoOk = True Then

            Me.Hide()
            Me.Close()
        End If

    End Sub
    Function CompruebaCamposFicha() As Boolean

        ' Checks run in order and stop at the first failure, showing a lanDs message and focusing
        ' that box.
        If IsDate(Me.txtFecha.Text) = False Then

            MessageBox.Show(lanDs.Tables(0).Rows(104).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.txtFecha.Focus()
            Return (False)
        End If
        If IsNumeric(Me.txtNumero.Text) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(92).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.txtNumero.Focus()
            Return (False)
        End If
        If Len(txtruta.Text) < 3 Then
            MessageBox.Show(lanDs.Tables(0).Rows(249).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.txtruta.Focus()
            Return (False)
        End If

        ' The user name must be exactly 10 characters, so 9 or 11 both fail.
        If Len(txtUser.Text) <> 10 Then
            MessageBox.Show(lanDs.Tables(0).Rows(231).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.txtUser.Focus()
            Return (False)
        End If

        If Len(txtPass.Text) < 5 And Len(txtMail.Text) < 5 Then
            Me.chkEnviar.Checked = False
        Else
            Me.chkEnviar.Checked = True
        End If


        Return (True)
    End Function

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A path shorter than 2 characters starts the folder dialog at the application folder,
        ' otherwise at the typed path.
        If Len(txtruta.Text) < 2 Then
            carpetas.SelectedPath = Application.StartupPath
        Else
            carpetas.SelectedPath = Me.txtruta.Text
        End If

        Dim resultado As DialogResult = carpetas.ShowDialog()
        ' Cancelling the dialog leaves the path box unchanged.
        If resultado = DialogResult.OK Then
            Me.txtruta.Text = carpetas.SelectedPath

        End If

    End Sub

    Private Sub txtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged

    End Sub
End Class
