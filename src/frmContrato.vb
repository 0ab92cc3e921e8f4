''' <summary>
''' Maintains contract records and their price lines in one form. On load it checks a permission,
''' sets captions from the language table, lists every contract code and shows the first one.
''' Selecting a code fills the header fields and rebuilds the lines grid from LinContrato. Adding or
''' editing a line opens frmAddLinea modally and reloads the grid afterwards. Every query is built
''' in the shared criterio string, and the code reads its result from dbDataSet.Tables(0) straight
''' after calling actualiza. Saving chooses between update and insert by looking for the code among
''' all contracts.
''' </summary>
Public Class frmContrato
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Cancel button: hides and closes the form without saving anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()

    End Sub

    Private Sub frmContrato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Permission 3 gates the whole form. On failure the message joins two language rows with a
        ' line break, and the form closes before any data is loaded.
        If Not compruebaPermisos(3) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.Close()
            Me.Hide()
            Exit Sub
        End If


        ' Clears the fields before captions and data are filled in.
        borraFicha(Me)

        rellenaIdioma()

        cargaDatos()

    End Sub

    ''' <summary>
    ''' Each caption is a lanDs row picked by fixed index, with the column chosen by idioma. A new
    ''' label needs its own row lookup here.
    ''' </summary>
    Public Sub rellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(148).Item(idioma)
        Me.lblID.Text = lanDs.Tables(0).Rows(41).Item(idioma)
        Me.lblnombre.Text = lanDs.Tables(0).Rows(20).Item(idioma)
        Me.lblAgencia.Text = lanDs.Tables(0).Rows(149).Item(idioma)
        Me.lblComision.Text = lanDs.Tables(0).Rows(150).Item(idioma)
        Me.lblSabana.Text = lanDs.Tables(0).Rows(151).Item(idioma)
        Me.lblObservaciones.Text = lanDs.Tables(0).Rows(66).Item(idioma)
        Me.chkAgrupado.Text = lanDs.Tables(0).Rows(180).Item(idioma)



    End Sub

    Public Sub cargaDatos()
        ' Lists only the first column of each contract row, and rellenaCampos later uses that
        ' value as Codigo.
        criterio = "SELECT * FROM Contratos"
        actualiza(criterio)
        ListaContratos.Items.Clear()
        Dim x As Short
        For x = 0 To dbDataSet.Tables(0).Rows.Count - 1
            ListaContratos.Items.Add(dbDataSet.Tables(0).Rows(x).Item(0))
        Next
        ' Selects and shows the first contract. With no contracts the grid is bound to an empty
        ' DataTable, so lines from an earlier contract do not stay visible.
        If ListaContratos.Items.Count > 0 Then
            ListaContratos.SelectedIndex = 0
            rellenaCampos(ListaContratos.Items(0))
        Else
            enlazaLista(DgLineas, New DataTable)
        End If
    End Sub

    Public Sub rellenaCampos(ByVal codigo As String)

        ' Single quotes are doubled, so a code like O'B becomes O''B inside the SQL literal.
        criterio = "SELECT * FROM CONTRATOS WHERE Codigo='" & Replace(codigo, "'", "''") & "'"
        actualiza(criterio)
        Dim x As Short
        ' With no matching row the fields keep their previous values. With several rows the fields
        ' end up showing the last one.
        For x = 0 To dbDataSet.Tables(0).Rows.Count - 1
            Me.txtID.Text = codigo
            Me.txtNombre.Text = dbDataSet.Tables(0).Rows(x).Item("Nombre")
            Me.txtAgencia.Text = dbDataSet.Tables(0).Rows(x).Item("Agencia")
            Me.txtComision.Text = dbDataSet.Tables(0).Rows(x).Item("Comision")
            Me.txtSabana.Text = dbDataSet.Tables(0).Rows(x).Item("CambioSabana")
            Me.chkAgrupado.Checked = dbDataSet.Tables(0).Rows(x).Item("PagoAgrupado")
            ' A null observation is shown as a single space, because assigning DBNull to Text
            ' would raise a conversion error.
            If IsDBNull(dbDataSet.Tables(0).Rows(x).Item("observaciones")) Then
                txtObservaciones.Text = " "
            Else
                txtObservaciones.Text = dbDataSet.Tables(0).Rows(x).Item("observaciones")
            End If


            ' Rebuilds the lines grid for this code with a query of its own.
            rellenaLineas(codigo)
        Next

    End Sub

    Public Sub rellenaLineas(ByVal codigo As String)

        ' Unbinds the grid before the query, so it shows no old rows while dslin is being built.
        DgLineas.DataSource = Nothing
        criterio = "SELECT * FROM LinContrato WHERE Contrato='" & Replace(codigo, "'", "''") & "'"
        actualiza(criterio)
        Dim dslin As New DataSet
        creaDsLin(dslin)
        Dim x As Short
        Dim row As DataRow
        ' Type and season codes are turned into display text by buscaTipoHab and
        ' buscaDesTemporada. Price, regimen and id are copied as stored, and id lets an edit refer
        ' back to the stored line.
        For x = 0 To dbDataSet.Tables(0).Rows.Count - 1
            row = dslin.Tables(0).NewRow
            row("Habitacion") = buscaTipoHab(dbDataSet.Tables(0).Rows(x).Item("TipoHab"))
            row("Temporada") = buscaDesTemporada(dbDataSet.Tables(0).Rows(x).Item("Temporada"))
            row("Precio") = dbDataSet.Tables(0).Rows(x).Item("Precio")
            row("Regimen") = dbDataSet.Tables(0).Rows(x).Item("Regimen")
            row("id") = dbDataSet.Tables(0).Rows(x).Item("id")

            dslin.Tables(0).Rows.Add(row)
            dslin.AcceptChanges()
        Next
        enlazaLista(DgLineas, dslin.Tables(0))

    End Sub

    ''' <summary>
    ''' Column order matters: DgLineas_Click reads cells by index, with 0 Habitacion, 1 Temporada, 2
    ''' Regimen, 3 Precio and 4 id. The columns are added without a type, so each one is String.
    ''' </summary>
    Public Sub creaDsLin(ByRef dslin As DataSet)
        dslin.Tables.Add("Lineas")

        dslin.Tables(0).Columns.Add("Habitacion")
        dslin.Tables(0).Columns.Add("Temporada")
        dslin.Tables(0).Columns.Add("Regimen")
        dslin.Tables(0).Columns.Add("Precio")
        dslin.Tables(0).Columns.Add("id")

        dslin.AcceptChanges()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A new line starts with base price "0" and xID "0". The grid reloads once the dialog
        ' closes, whatever the user did in it.
        Dim frmLin As New frmAddLinea
        frmLin.txtID.Text = txtID.Text
        frmLin.txtPrecioBase.Text = "0"
        frmLin.xID = "0"
        frmLin.ShowDialog()
        rellenaLineas(txtID.Text)
    End Sub

    Private Sub ListaContratos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaContratos.SelectedIndexChanged
        rellenaCampos(ListaContratos.SelectedItem)
    End Sub

    ''' <summary>
    ''' Prepares a blank contract: the ID box becomes editable, and both numeric fields start at "0"
    ''' so they pass CompruebaCamposContrato.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        borraFicha(Me)
        Me.txtID.Enabled = True
        Me.txtComision.Text = "0"
        Me.txtSabana.Text = "0"
        Me.chkAgrupado.Checked = False
        enlazaLista(DgLineas, New DataTable)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' After the user confirms, the code is looked up first, so deletes run only for an
        ' existing contract. The header is deleted, then its lines, and then the list reloads.
        If (MessageBox.Show(lanDs.Tables(0).Rows(100).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes) Then
            criterio = "SELECT * FROM contratos where codigo='" & Replace(txtID.Text, "'", "''") & "'"
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count > 0 Then
                criterio = "DELETE * FROM contratos WHERE codigo='" & Replace(txtID.Text, "'", "''") & "'"
                borrar_datos(ruta, criterio)

                criterio = "DELETE * FROM LinContrato WHERE contrato='" & Replace(txtID.Text, "'", "''") & "'"
                borrar_datos(ruta, criterio)

                cargaDatos()
            End If
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Loads all contracts so the DataView below can test whether the code exists. The new row
        ' also takes its schema from this table.
        criterio = "SELECT * FROM CONTRATOS"
        actualiza(criterio)
        If Not CompruebaCamposContrato() Then
            Exit Sub
        Else
            Dim row As DataRow
            row = dbDataSet.Tables(0).NewRow
            row.Item("codigo") = txtID.Text
            row.Item("nombre") = txtNombre.Text
            row.Item("Agencia") = novacia(txtAgencia.Text)
            row.Item("comision") = txtComision.Text
            row.Item("cambiosabana") = txtSabana.Text
            row.Item("pagoAgrupado") = chkAgrupado.Checked
            row.Item("Observaciones") = txtObservaciones.Text
            Dim dv As New DataView
            dv.Table = dbDataSet.Tables(0)
            dv.RowFilter = "[codigo]='" & Replace(txtID.Text, "'", "''") & "'"
            ' An existing code is saved as MODIFICA, restricted to that code; any other code is
            ' saved as NUEVO. For example, if "ABC" is already present, saving "ABC" updates it.
            If dv.Count > 0 Then
                guardar_datos(row, ruta, "SELECT * FROM Contratos WHERE codigo='" & Replace(txtID.Text, "'", "''") & "'", "MODIFICA")
            Else
                guardar_datos(row, ruta, "SELECT * FROM CONTRATOS", "NUEVO")
            End If
            If todoOk Then
                Me.Hide()
                Me.Close()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the offending field. The ID
    ''' needs at least 3 characters, the name must not be empty, both numbers must be numeric, and a
    ''' commission cannot be combined with grouped payment. For example, commission 5 with grouped
    ''' payment checked resets the commission to "0" and returns False.
    ''' </summary>
    Public Function CompruebaCamposContrato() As Boolean
        If Len(txtID.Text) < 3 Then
            MessageBox.Show(lanDs.Tables(0).Rows(144).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            txtID.Focus()
            Return False
        End If
        If Len(txtNombre.Text) = 0 Then
            MessageBox.Show(lanDs.Tables(0).Rows(97).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            txtNombre.Focus()
            Return False
        End If

        If (Not IsNumeric(txtComision.Text)) Or (Not IsNumeric(txtSabana.Text)) Then
            MessageBox.Show(lanDs.Tables(0).Rows(92).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            txtComision.Focus()
            Return False
        End If
        If (CType(txtComision.Text, Decimal) > 0) And chkAgrupado.Checked Then
            MessageBox.Show(lanDs.Tables(0).Rows(181).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            txtComision.Text = "0"
            txtComision.Focus()
            Return False

        End If
        Return True
    End Function

   
    Private Sub txtID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtID.TextChanged

    End Sub

    Private Sub txtID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.Validated
        ' Codes are stored in upper case, so "abc" becomes "ABC" once focus leaves the box.
        txtID.Text = UCase(txtID.Text)

    End Sub

    Private Sub DgLineas_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DgLineas.Navigate

    End Sub

    ''' <summary>
    ''' Opens the editor for the current grid row, reading cells by the column indexes set in
    ''' creaDsLin. Precio goes to txtPrecioBase and id to xID, and modificando = True marks the
    ''' dialog as an edit.
    ''' </summary>
    Private Sub DgLineas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgLineas.Click

        Dim frmLin As New frmAddLinea
        frmLin.txtID.Text = txtID.Text
        frmLin.txtPrecioBase.Text = DgLineas.Item(DgLineas.CurrentCell.RowNumber, 3)
        frmLin.xTemporada = DgLineas.Item(DgLineas.CurrentCell.RowNumber, 1)
        frmLin.xTipoHab = DgLineas.Item(DgLineas.CurrentCell.RowNumber, 0)

        frmLin.xRegimen = DgLineas.Item(DgLineas.CurrentCell.RowNumber, 2)
        frmLin.xID = DgLineas.Item(DgLineas.CurrentCell.RowNumber, 4)
        frmLin.modificando = True
        frmLin.ShowDialog()
        rellenaLineas(txtID.Text)

    End Sub
End Class
