''' <summary>
''' Adds, edits or deletes a single LinContrato row through a dialog with room type, season, board
''' and price. On load it fills three combo boxes from the TipoHab, Temporadas and regimen tables.
''' It then selects either the first item of each list or the values the caller placed in xTipoHab,
''' xTemporada and xRegimen when modificando is True. OK validates the fields and builds a new row,
''' which is saved as new when xID is 0 or as an update of that ID otherwise. Every query runs
''' through the shared criterio, actualiza and dbDataSet, so each call replaces the table the
''' previous step read.
''' </summary>
Public Class frmAddLinea

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Callers set these before showing the form: xID "0" means a new line, and a positive value
    ''' names the existing LinContrato ID to update or delete.
    ''' </summary>
    Public modificando As Boolean = False, xTipoHab As String, xRegimen As String, xTemporada As String, xID As String

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmAddLinea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        CargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(148).Item(idioma)
        Me.lblID.Text = lanDs.Tables(0).Rows(41).Item(idioma)
        Me.LblTipoHab.Text = lanDs.Tables(0).Rows(31).Item(idioma)
        Me.lblEstado.Text = lanDs.Tables(0).Rows(15).Item(idioma)
        Me.lblPrecioBase.Text = lanDs.Tables(0).Rows(35).Item(idioma)
        Me.lblRegimen.Text = lanDs.Tables(0).Rows(153).Item(idioma)
    End Sub

    Public Sub CargaDatos()
        Dim i As Short, j As Short, k As Short
        criterio = "SELECT * FROM TipoHab"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
                Me.cmbTipoHab.Items.Add(dbDataSet.Tables(0).Rows(i).Item("Descripcion"))
            Next
        End If
        criterio = "SELECT * FROM Temporadas"
        actualiza(criterio)
        ' The blank first entry shifts each season one place, so the first season sits at index 1
        ' and the blank one at index 0 is what gets stored as temporada 0.
        Me.cmbEstado.Items.Add(" ")
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            For j = 0 To dbDataSet.Tables(0).Rows.Count - 1
                Me.cmbEstado.Items.Add(dbDataSet.Tables(0).Rows(j).Item("Descripcion"))
            Next
        End If

        criterio = "SELECT * FROM regimen"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            For k = 0 To dbDataSet.Tables(0).Rows.Count - 1
                Me.cmbRegimen.Items.Add(dbDataSet.Tables(0).Rows(k).Item("ID"))
            Next
        End If

        If modificando = False Then
            ' Assumes TipoHab and regimen each return at least one row, since Items(0) is read
            ' unconditionally.
            cmbTipoHab.Text = cmbTipoHab.Items(0)
            cmbEstado.Text = cmbEstado.Items(0)
            cmbRegimen.Text = cmbRegimen.Items(0)
        Else
            cmbTipoHab.Text = xTipoHab
            cmbEstado.Text = xTemporada
            cmbRegimen.Text = xRegimen
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim nuevo As DataRow
        criterio = "SELECT * FROM LinContrato"
        ' Loads LinContrato so that NewRow below gets that table's columns.
        actualiza(criterio)
        If compruebaCampos(Me) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If

        If IsNumeric(txtPrecioBase.Text) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(97).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            txtPrecioBase.Focus()
            Exit Sub
        End If

        nuevo = dbDataSet.Tables(0).NewRow

        nuevo.Item("CONTRATO") = Me.txtID.Text
        ' Stores the list position plus one, so the third description is saved as 3; this relies
        ' on the TipoHab rows coming back in ID order.
        nuevo.Item("tipoHab") = Me.cmbTipoHab.SelectedIndex + 1
        nuevo.Item("temporada") = Me.cmbEstado.SelectedIndex
        nuevo.Item("regimen") = Me.cmbRegimen.Text
        nuevo.Item("precio") = StrToDouble(txtPrecioBase.Text)

        If CDbl(xID) = 0 Then
            guardar_datos(nuevo, ruta, "SELECT * FROM LinContrato", "NUEVO")
        Else
            guardar_datos(nuevo, ruta, "SELECT * FROM LinContrato WHERE ID=" & xID, "MODIFICA")
        End If

        If todoOk = True Then
            Me.Hide()
            Me.Close()
        End If

    End Sub


    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' The delete runs only for an existing line, but the form closes in both cases.
        If CDbl(xID) > 0 Then
            criterio = "DELETE * FROM lincontrato where id=" & xID
            borrar_datos(ruta, criterio)
        End If
        Me.Hide()
        Me.Close()
    End Sub
End Class
