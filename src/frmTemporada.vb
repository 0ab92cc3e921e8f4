Option Strict Off
Option Explicit On
Partial Public Class frmTemporada
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Guards cfgLista so the table style is added only once, because actualizaLista runs again
    ''' after every save and delete.
    ''' </summary>
    Dim listaConfigurada As Boolean = False
    Private Sub frmTemporada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If compruebaPermisos(1) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            borraFicha(Me)
            RellenaIdioma()
            actualizaLista()
        End If
    End Sub
    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(15).Item(idioma)
        lblNumero.Text = lanDs.Tables(0).Rows(41).Item(idioma)
        lblDes.Text = lanDs.Tables(0).Rows(34).Item(idioma)
        Button3.Text = lanDs.Tables(0).Rows(16).Item(idioma)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
    ''' <summary>
    ''' frmAddLinea lists the seasons after a blank item and contract lines store the position,
    ''' so the first season is 1; the list shows the rows in that order.
    ''' </summary>
    Public Sub actualizaLista()
        actualiza("SELECT id, Descripcion FROM Temporadas")
        enlazaLista(ListaHab, dbDataSet.Tables(0))
        If listaConfigurada = False Then
            cfgLista(dbDataSet.Tables(0).ToString)
            listaConfigurada = True
        End If
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            RellenaTipo(ListaHab.Item(0, 0))
        Else
            borraFicha(Me)
        End If
    End Sub
    Public Sub cfgLista(ByVal tabla As String)
        Dim columna As DataGridTextBoxColumn
        Dim mStyle As New DataGridTableStyle
        mStyle.MappingName = tabla
        mStyle.ColumnHeadersVisible = False
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "id"
            .HeaderText = lanDs.Tables(0).Rows(41).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 30
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "Descripcion"
            .HeaderText = lanDs.Tables(0).Rows(34).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 140
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        ListaHab.TableStyles.Add(mStyle)
    End Sub
    Public Sub RellenaTipo(ByVal IdTipo As String)
        actualiza("SELECT * FROM Temporadas WHERE id=?", Val(IdTipo))
        txtNumero.Text = dbDataSet.Tables(0).Rows(0).Item("id")
        txtDes.Text = dbDataSet.Tables(0).Rows(0).Item("Descripcion")
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim mRow As DataRow

        If compruebaCampos(Me) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Loads the row of this id, if any, so NewRow gets the table's columns and the count
        ' tells an update from a new type.
        actualiza("SELECT * FROM Temporadas WHERE id=?", Val(txtNumero.Text))
        mRow = dbDataSet.Tables(0).NewRow
        mRow.Item("id") = Val(txtNumero.Text)
        mRow.Item("Descripcion") = txtDes.Text
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            guardar_datos(mRow, ruta, "SELECT * FROM Temporadas WHERE id=" & Val(txtNumero.Text), "MODIFICA")
        Else
            guardar_datos(mRow, ruta, "SELECT * FROM Temporadas", "NUEVO")
        End If
        If todoOk = True Then
            actualizaLista()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        borraFicha(Me)
        ' txtNumero is disabled: a new season takes the next id, the position it gets in the list.
        txtNumero.Text = CStr(buscaUltimo("Temporadas", "id"))
        txtDes.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        ' Contract lines and months keep a season as its position (the first is 1): only the last
        ' season goes, and only while none of them uses it.
        actualiza("SELECT Temporada FROM LinContrato WHERE Temporada=? UNION SELECT Temporada FROM MesesTemporada WHERE Temporada=?", Val(txtNumero.Text), Val(txtNumero.Text))
        If Val(txtNumero.Text) < buscaUltimo("Temporadas", "id") - 1 Or dbDataSet.Tables(0).Rows.Count > 0 Then
            MessageBox.Show(lanDs.Tables(0).Rows(97).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
        ElseIf MessageBox.Show(lanDs.Tables(0).Rows(100).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Ejecomand("DELETE FROM Temporadas WHERE id=?", Val(txtNumero.Text))
            actualizaLista()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmMesesTmp
        frm.ShowDialog()
    End Sub

    Private Sub ListaHab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaHab.Click
        ' Column 0 is the id.
        RellenaTipo(ListaHab.Item(ListaHab.CurrentCell.RowNumber, 0))
    End Sub
End Class
