Option Strict Off
Option Explicit On
Partial Public Class frmMesesTmp
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Guards cfgLista so the table style is added only once, because actualizaLista runs again
    ''' after every save.
    ''' </summary>
    Dim listaConfigurada As Boolean = False
    Private Sub frmMesesTmp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If compruebaPermisos(1) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            cargaDatos()
            RellenaMes(1)
        End If
    End Sub
    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(16).Item(idioma)
        lblMes.Text = lanDs.Tables(0).Rows(286).Item(idioma)
        lblTemporada.Text = lanDs.Tables(0).Rows(15).Item(idioma)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
    Public Sub cargaDatos()
        For i As Short = 1 To 12
            cmbMes.Items.Add(nombreMes(i))
        Next
        ' As in frmAddLinea: the blank item first, so each season is stored as its position in
        ' Temporadas (the first is 1) and the blank as 0, no season.
        cmbTemporada.Items.Add(" ")
        actualiza("SELECT * FROM Temporadas")
        For i As Short = 0 To dbDataSet.Tables(0).Rows.Count - 1
            cmbTemporada.Items.Add(dbDataSet.Tables(0).Rows(i).Item("Descripcion"))
        Next
        actualizaLista()
    End Sub
    ''' <summary>
    ''' MesesTemporada holds one row per month (1 to 12), made with the database.
    ''' </summary>
    Public Sub actualizaLista()
        Dim mRow As DataRow

        actualiza("SELECT Mes, Temporada FROM MesesTemporada")
        Dim ds As New DataSet
        ds.Tables.Add()
        ds.Tables(0).Columns.Add("Mes")
        ds.Tables(0).Columns.Add("Nombre")
        ds.Tables(0).Columns.Add("Temporada")
        For i As Short = 0 To dbDataSet.Tables(0).Rows.Count - 1
            mRow = ds.Tables(0).NewRow
            mRow.Item("Mes") = dbDataSet.Tables(0).Rows(i).Item("Mes")
            mRow.Item("Nombre") = cmbMes.Items(dbDataSet.Tables(0).Rows(i).Item("Mes") - 1)
            mRow.Item("Temporada") = cmbTemporada.Items(dbDataSet.Tables(0).Rows(i).Item("Temporada"))
            ds.Tables(0).Rows.Add(mRow)
        Next
        ListaHab.DataSource = ds.Tables(0)
        If listaConfigurada = False Then
            cfgLista(ds.Tables(0).ToString)
            listaConfigurada = True
        End If
    End Sub
    Public Sub cfgLista(ByVal tabla As String)
        Dim columna As DataGridTextBoxColumn
        Dim mStyle As New DataGridTableStyle
        mStyle.MappingName = tabla
        mStyle.ColumnHeadersVisible = False
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "Mes"
            .HeaderText = lanDs.Tables(0).Rows(286).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 25
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "Nombre"
            .HeaderText = lanDs.Tables(0).Rows(286).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 70
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "Temporada"
            .HeaderText = lanDs.Tables(0).Rows(15).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 75
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        ListaHab.TableStyles.Add(mStyle)
    End Sub
    Public Sub RellenaMes(ByVal mes As String)
        actualiza("SELECT * FROM MesesTemporada WHERE Mes=?", Val(mes))
        cmbMes.SelectedIndex = Val(mes) - 1
        cmbTemporada.SelectedIndex = dbDataSet.Tables(0).Rows(0).Item("Temporada")
    End Sub
    Private Sub cmbMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        RellenaMes(cmbMes.SelectedIndex + 1)
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim mRow As DataRow

        actualiza("SELECT * FROM MesesTemporada WHERE Mes=?", cmbMes.SelectedIndex + 1)
        mRow = dbDataSet.Tables(0).NewRow
        mRow.Item("Mes") = cmbMes.SelectedIndex + 1
        ' The season that calculaPrecioHab takes for every night of this month.
        mRow.Item("Temporada") = cmbTemporada.SelectedIndex
        guardar_datos(mRow, ruta, "SELECT * FROM MesesTemporada WHERE Mes=" & (cmbMes.SelectedIndex + 1), "MODIFICA")
        If todoOk = True Then
            actualizaLista()
        End If
    End Sub

    Private Sub ListaHab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaHab.Click
        ' Column 0 is the month number.
        RellenaMes(ListaHab.Item(ListaHab.CurrentCell.RowNumber, 0))
    End Sub
End Class
