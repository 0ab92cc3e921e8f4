' Lets the user view, add, change and delete the rows of the TIPOIVA table, each holding an ID, a
' percentage and a caption. Every query goes through the shared criterio string and actualiza, and
' its result is read back from dbDataSet.Tables(0), so each query replaces what the previous one
' left there. actualizaLista copies that result into the ListaHab grid and shows the first rate in
' the text boxes. Clicking a row loads that rate through RellenaIVA. OK inserts or updates
' depending on whether the typed ID already exists, then reloads the list.
Option Strict Off
Option Explicit On
Partial Public Class frmIVA
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set once cfgLista has added the grid's table style, so later reloads don't add a second
    ''' style under the same mapping name.
    ''' </summary>
    Dim listaConfigurada As Boolean = False
Private Sub frmIVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Without the permission the form shows a message built from two lanDS rows in the idioma
        ' column and closes before any data is loaded.
        If compruebaPermisos(1) = False Then
            Dim mens As String = lanDS.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDS.Tables(0).Rows(214).Item(idioma)
            MessageBox.Show(mens, lanDS.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            borraFicha(Me)
            RellenaIdioma()
            cargaDatos()
        End If
End Sub
''' <summary>
''' Each caption comes from one row of lanDS.Tables(0), in the column named by idioma.
''' </summary>
Public Sub RellenaIdioma()
        Me.Text = lanDS.Tables(0).Rows(124).Item(idioma)
        lblNumero.Text = lanDS.Tables(0).Rows(41).Item(idioma)
        lblDes.Text = lanDS.Tables(0).Rows(34).Item(idioma)
    LblPorc.Text = lanDS.Tables(0).Rows(42).Item(idioma)
End Sub

Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
	Me.Hide()
	Me.Close()
End Sub
    Public Sub cargaDatos()
        actualizaLista()
    End Sub
    Public Sub actualizaLista()
        Dim mRow As DataRow

        ' Loads every rate into dbDataSet.Tables(0), which the loop below reads.
        criterio = "SELECT id, porcentajeiva,Caption FROM Tipoiva"
        actualiza(criterio)

        If dbDataSet.Tables(0).Rows.Count > 0 Then
            ' Rows are copied into a separate table because RellenaIVA, called at the end, runs
            ' its own query and replaces the contents of dbDataSet.
            Dim ds As New DataSet
            ' Tables.Add() without a name gives the default table name on every call, so the style
            ' added once by cfgLista keeps matching each rebuilt table.
            ds.Tables.Add()
            ds.Tables(0).Columns.Add("ID")
            ds.Tables(0).Columns.Add("%")
            ds.Tables(0).Columns.Add("Des")
            ds.AcceptChanges()
            For i As Int16 = 0 To dbDataSet.Tables(0).Rows.Count - 1
                mRow = ds.Tables(0).NewRow
                mRow.Item("id") = dbDataSet.Tables(0).Rows(i).Item("id")
                mRow.Item("%") = dbDataSet.Tables(0).Rows(i).Item("PorcentajeIVA")
                mRow.Item("DES") = dbDataSet.Tables(0).Rows(i).Item("CAPTION")
                ds.Tables(0).Rows.Add(mRow)
                mRow.AcceptChanges()
            Next

            enlazaLista(ListaHab, ds.Tables(0))
            If listaConfigurada = False Then
                ' ToString returns the table name, which DataGridTableStyle uses to pick the table
                ' it formats.
                cfgLista(ds.Tables(0).ToString)
                listaConfigurada = True
            End If
            ds.Dispose()
            ds = Nothing

            ' Cell (0, 0) holds the ID of the first row, so the fields start on the first listed
            ' rate.
            RellenaIVA(ListaHab.Item(0, 0))
        Else
            ' "-" is the marker RellenaIVA takes for an empty table; it clears the fields to "0"
            ' instead of querying. The list is emptied, so no deleted rate is left to click; it is
            ' unbound, as Mono's grid bound to a table with no style clears the style it had.
            RellenaIVA("-")
            ListaHab.DataSource = Nothing
            ListaHab.Enabled = False
        End If
        End Sub
        ''' <summary>
        ''' Builds one read-only style with three columns whose mapping names match the columns
        ''' created in actualizaLista. Headers are hidden, so the header texts are not displayed.
        ''' </summary>
        Public Sub cfgLista(ByVal tabla As String)

            Dim columna As DataGridTextBoxColumn
            Dim mStyle As New DataGridTableStyle
            mStyle.MappingName = tabla
            mStyle.ColumnHeadersVisible = False
            columna = New DataGridTextBoxColumn
            With columna
                .MappingName = "ID"
                .HeaderText = lanDS.Tables(0).Rows(41).Item(idioma)
                .Alignment = HorizontalAlignment.Left
                .Width = 25
                .ReadOnly = True
            End With
            mStyle.GridColumnStyles.Add(columna)
            columna = New DataGridTextBoxColumn
            With columna
                .MappingName = "%"
                .HeaderText = lanDS.Tables(0).Rows(42).Item(idioma)
                .Alignment = HorizontalAlignment.Center
                .Width = 40
                .ReadOnly = True
            End With
            mStyle.GridColumnStyles.Add(columna)
            columna = New DataGridTextBoxColumn
            With columna
                .MappingName = "DES"
                .HeaderText = lanDS.Tables(0).Rows(34).Item(idioma)
                .Alignment = HorizontalAlignment.Center
                .Width = 70
                .ReadOnly = True
            End With
            mStyle.GridColumnStyles.Add(columna)
            ListaHab.TableStyles.Add(mStyle)
        End Sub
    Public Sub RellenaIVA(ByVal IdIVA As String)
        ' Val turns the grid text into a number, for example "7" becomes 7. The query is expected
        ' to return a row, because only Rows(0) is read.
        If IdIVA <> "-" Then
            criterio = "SELECT * FROM TIPOIVA where ID=" & Val(IdIVA)
            actualiza(criterio)
            txtNumero.Text = dbDataSet.Tables(0).Rows(0).Item("ID")
            txtPorc.Text = dbDataSet.Tables(0).Rows(0).Item("porcentajeiva")
            txtDes.Text = dbDataSet.Tables(0).Rows(0).Item("caption")
        Else
            txtNumero.Text = "0"
            txtPorc.Text = "0"
            txtDes.Text = "0"
        End If
        End Sub
	Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
		Dim mRow As DataRow
		Dim mView As DataView
		
		' Reloads the whole table, since earlier calls may have left dbDataSet holding a single
		' rate, and NewRow needs the table's full schema.
		criterio = "SELECT * FROM TIPOIVA"
		actualiza(criterio)
		If compruebaCampos(Me) = False Then
			MessageBox.Show(lanDS.Tables(0).Rows(102).Item(idioma), lanDS.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
			Exit Sub
		End If
        mRow = dbDataSet.Tables(0).NewRow
        mRow.Item("ID") = txtNumero.Text
        mRow.Item("Porcentajeiva") = StrToDouble(txtPorc.Text)
        mRow.Item("caption") = txtDes.Text

        mView = New DataView
        mView.Table = dbDataSet.Tables(0)
        ' With txtNumero "5", the filter is [ID]=5. A match sends the row as MODIFICA for that ID,
        ' and no match sends it as NUEVO.
        mView.RowFilter = "[ID]=" & txtNumero.Text
        If mView.Count > 0 Then
            guardar_datos(mRow, ruta, "SELECT * FROM TIPOIVA WHERE ID=" & Val(txtNumero.Text), "MODIFICA")
        Else
            guardar_datos(mRow, ruta, "SELECT * FROM TIPOIVA", "NUEVO")
        End If
        If todoOk = True Then
            actualizaLista()
        End If
    End Sub
Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ultimo As Short
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        borraFicha(Me)
        ' Prefills a new record whose ID comes from buscaUltimo, so a following OK finds no
        ' matching ID and inserts it.
        ultimo = buscaUltimo("tipoIVA", "ID")
        txtNumero.Text = CStr(ultimo)
        Me.txtPorc.Text = "0"
        Me.txtDes.Text = "N"

    End Sub

Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        If MessageBox.Show(lanDS.Tables(0).Rows(100).Item(idioma), lanDS.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then


            ' Deletes only after confirming that a row with this ID exists. cargaDatos then
            ' reloads the list, which takes the empty-table branch once no rates remain.
            criterio = "SELECT * FROM TIPOIVA where ID=" & Val(txtNumero.Text)
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count > 0 Then
                criterio = "DELETE * FROM TIPOIVA WHERE ID=" & Val(txtNumero.Text)
                borrar_datos(ruta, criterio)
                cargaDatos()
            End If
        End If
End Sub

    Private Sub ListaHab_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles ListaHab.Navigate

    End Sub

    Private Sub ListaHab_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaHab.DoubleClick
        ' Column 0 of the current row holds the ID, and it is passed to RellenaIVA as text.
        Dim mId As String = ListaHab.Item(ListaHab.CurrentCell.RowNumber, 0)
        RellenaIVA(mId)

    End Sub

    Private Sub ListaHab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaHab.Click
        ' Handles a single click the same way as the double click, so either one shows the chosen
        ' rate.
        Dim mId As String = ListaHab.Item(ListaHab.CurrentCell.RowNumber, 0)
        RellenaIVA(mId)
    End Sub
End Class
