''' <summary>
''' Lets the user browse, add, update and delete rows of the HABITACION table, each holding a
''' numero, planta, zona, a state code and a tipoHab id. Load checks a permission and fills the
''' labels from lanDs. It then runs cargaDatos, which fills both combos and calls actualizaLista to
''' rebuild the grid and show the first room through RellenaHab. Every query goes through the shared
''' criterio string and actualiza, and the code reads dbDataSet.Tables(0) right after each call as
''' that query's rows, so each query replaces the rows the previous one left. The state combo's
''' positions are the stored state codes 0 to 3, and the type combo's position plus one is the
''' stored tipoHab.
''' </summary>
Public Class frmRoom
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True once cfgLista has added the grid's table style, so later rebuilds of the list reuse
    ''' that style instead of adding another.
    ''' </summary>
    Dim listaConfigurada As Boolean = False

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

    Private Sub frmRoom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the permission check fails the form closes before any data is loaded, and Exit Sub
        ' keeps the rest of Load from running on a closing form.
        If Not compruebaPermisos(1) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Me.Close()
            Me.Hide()
            Exit Sub
        End If
        ' borraFicha runs first so the fields start empty before RellenaIdioma and cargaDatos fill
        ' them.
        General.borraFicha(Me)
        RellenaIdioma()
        cargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        ' Each caption is a row of lanDs read in the column named by idioma, so changing idioma
        ' and calling this again relabels the form.
        Me.Text = lanDs.Tables(0).Rows(2).Item(idioma)
        Me.lblNumero.Text = lanDs.Tables(0).Rows(28).Item(idioma)
        Me.LblTipoHab.Text = lanDs.Tables(0).Rows(31).Item(idioma)
        Me.LblPlanta.Text = lanDs.Tables(0).Rows(29).Item(idioma)
        Me.LblZona.Text = lanDs.Tables(0).Rows(30).Item(idioma)
        Me.lblEstado.Text = lanDs.Tables(0).Rows(32).Item(idioma)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Close()
    End Sub

    Public Sub cargaDatos()
        Dim estado2 As String
        Dim estado4 As String
        ' These four strings, in this order, are the display names of state codes 0, 1, 2 and 3.
        ' actualizaLista maps the codes with the same rows, and the combo position is what cmdOk
        ' stores.
        Dim estado1 As String = lanDs.Tables(0).Rows(172).Item(idioma)
        estado2 = lanDs.Tables(0).Rows(173).Item(idioma)
        Dim estado3 As String = lanDs.Tables(0).Rows(280).Item(idioma)


        estado4 = lanDs.Tables(0).Rows(281).Item(idioma)
        Me.cmbEstado.Items.Clear()
        Me.cmbEstado.Items.Add(estado1)
        Me.cmbEstado.Items.Add(estado2)
        Me.cmbEstado.Items.Add(estado3)
        Me.cmbEstado.Items.Add(estado4)
        Me.cmbEstado.Text = Me.cmbEstado.Items.Item(0)

        ' The TipoHab rows are added in the order the query returns them, and that position
        ' decides the tipoHab value, so a stored 1 is the first item and a stored 3 the third.
        criterio = "SELECT * FROM TipoHab"
        actualiza(criterio)

        cmbTipoHab.Items.Clear()
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            For i As Short = 0 To dbDataSet.Tables(0).Rows.Count - 1
                cmbTipoHab.Items.Add(dbDataSet.Tables(0).Rows(i).Item("Descripcion"))
            Next

            ' With no TipoHab rows the combo stays empty and no item is preselected.
            cmbTipoHab.Text = cmbTipoHab.Items.Item(0)
        End If

        actualizaLista()

    End Sub

    Public Sub actualizaLista()
        ' The grid is never bound to the HABITACION rows themselves; a three-column table of
        ' display text is built from them instead.
        criterio = "SELECT * FROM HABITACION"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            Dim dsHabitaciones As New DataSet
            ' Tables.Add() with no name gives the table the default name Table1 on every rebuild,
            ' and that is the name cfgLista maps its style to through ToString.
            dsHabitaciones.Tables.Add()
            dsHabitaciones.Tables(0).Columns.Add("No")
            dsHabitaciones.Tables(0).Columns.Add("Estado")
            dsHabitaciones.Tables(0).Columns.Add("TipoHab")
            dsHabitaciones.AcceptChanges()
            Dim fila As DataRow
            For contador As Short = 0 To dbDataSet.Tables(0).Rows.Count - 1
                fila = dsHabitaciones.Tables(0).NewRow
                fila.Item("no") = dbDataSet.Tables(0).Rows(contador).Item("numero")
                ' A code outside 0 to 3 matches no Case and leaves the state cell empty.
                Select Case dbDataSet.Tables(0).Rows(contador).Item("estado")
                    Case 0
                        fila.Item("estado") = lanDs.Tables(0).Rows(172).Item(idioma)
                    Case 1
                        fila.Item("estado") = lanDs.Tables(0).Rows(173).Item(idioma)
                    Case 2
                        fila.Item("estado") = lanDs.Tables(0).Rows(280).Item(idioma)
                    Case 3
                        fila.Item("estado") = lanDs.Tables(0).Rows(281).Item(idioma)
                End Select
                ' buscaTipoHab turns the stored type id into the text shown in the TipoHab column.
                fila.Item("tipoHab") = buscaTipoHab(dbDataSet.Tables(0).Rows(contador).Item("tipoHab"))
                dsHabitaciones.Tables(0).Rows.Add(fila)
                fila.AcceptChanges()
            Next
            enlazaLista(Me.ListaHab, dsHabitaciones.Tables(0))
            ' The style is added only on the first rebuild, and listaConfigurada keeps TableStyles
            ' to that one entry across later rebuilds.
            If listaConfigurada = False Then
                cfgLista(dsHabitaciones.Tables(0).ToString)
                listaConfigurada = True
            End If
            dsHabitaciones.Dispose()
            dsHabitaciones = Nothing
            ' Cell (0, 0) holds the number of the first listed room, so the form shows that room's
            ' details after every rebuild.
            Me.RellenaHab(ListaHab.Item(0, 0))
        Else
            ' The "-" sentinel makes RellenaHab fill default values and disable cmdBuscar.
            RellenaHab("-")
            ' Unbound, as Mono's grid bound to a table with no style clears the style it had, and
            ' the next room added would find the list with no columns.
            Me.ListaHab.DataSource = Nothing
            Me.ListaHab.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Builds one DataGridTableStyle keyed on tabla, the table name, with headers hidden and three
    ''' read-only columns. Its MappingNames follow the columns actualizaLista creates (No, Estado,
    ''' TipoHab), and the widths 45, 80 and 90 are in pixels.
    ''' </summary>
    Public Sub cfgLista(ByVal tabla As String)
        Dim tabla_estilo As New DataGridTableStyle
        Dim col_txt As DataGridTextBoxColumn
        tabla_estilo.MappingName = tabla
        tabla_estilo.ColumnHeadersVisible = False
        col_txt = New DataGridTextBoxColumn
        With col_txt 'Columna ID
            .MappingName = "No"
            .HeaderText = lanDs.Tables(0).Rows(28).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 45
            .ReadOnly = True
        End With
        tabla_estilo.GridColumnStyles.Add(col_txt)
        col_txt = New DataGridTextBoxColumn
        With col_txt
            .MappingName = "estado"
            .HeaderText = lanDs.Tables(0).Rows(32).Item(idioma)
            .Alignment = HorizontalAlignment.Center
            .Width = 80
            .ReadOnly = True
        End With
        tabla_estilo.GridColumnStyles.Add(col_txt)
        col_txt = New DataGridTextBoxColumn
        With col_txt
            .MappingName = "TipoHab"
            .HeaderText = lanDs.Tables(0).Rows(3).Item(idioma)
            .Alignment = HorizontalAlignment.Center
            .Width = 90
            .ReadOnly = True
        End With
        tabla_estilo.GridColumnStyles.Add(col_txt)
        Me.ListaHab.TableStyles.Add(tabla_estilo)
    End Sub

    ''' <summary>
    ''' numHab is a room number, or "-" for no room. The number goes into the SQL literal with each
    ''' single quote doubled, so O'1 becomes 'O''1'.
    ''' </summary>
    Public Sub RellenaHab(ByVal numHab As String)
        If Not numHab = "-" Then
            Me.cmdBuscar.Enabled = True
            criterio = "SELECT * FROM HABITACION where Numero='" & Replace(numHab, "'", "''") & "'"
            actualiza(criterio)
            ' Only the first matching row is read. Its state code picks the cmbEstado item at the
            ' same position, and tipohab minus one picks the cmbTipoHab item, so a tipohab of 2
            ' shows Items(1).
            Me.txtNumero.Text = dbDataSet.Tables(0).Rows(0).Item("numero")
            Me.txtPlanta.Text = dbDataSet.Tables(0).Rows(0).Item("planta")
            Me.txtZona.Text = dbDataSet.Tables(0).Rows(0).Item("zona")
            Me.cmbEstado.Text = Me.cmbEstado.Items.Item(dbDataSet.Tables(0).Rows(0).Item("estado"))
            Me.cmbTipoHab.Text = Me.cmbTipoHab.Items.Item(dbDataSet.Tables(0).Rows(0).Item("tipohab") - 1)
        Else
            Me.cmdBuscar.Enabled = False
            ' These are the defaults offered when no room exists: number 101 on planta 1, zona 1,
            ' with the first state and the first type.
            Me.txtNumero.Text = "101"
            Me.txtPlanta.Text = "1"
            Me.txtZona.Text = "1"
            Me.cmbEstado.Text = Me.cmbEstado.Items.Item(0)
            Me.cmbTipoHab.Text = Me.cmbTipoHab.Items.Item(0)
        End If
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        ' The list dialog runs modally with tipoLista set to 3. DatoBusqueda is cleared first, so
        ' an empty value after the dialog closes means nothing was chosen.
        Dim frmLista As New frmListaTipo
        tipoLista = 3
        DatoBusqueda = ""
        frmLista.ShowDialog()
        frmLista.Dispose()

        ' A chosen number is loaded the same way RellenaHab loads one, by reading row 0 of the
        ' query result.
        If Len(DatoBusqueda) > 0 Then
            criterio = "Select * from Habitacion where numero='" & Replace(DatoBusqueda, "'", "''") & "'"
            actualiza(criterio)
            Dim dtTemp As DataTable = dbDataSet.Tables(0)
            Me.txtNumero.Text = dtTemp.Rows(0).Item("numero")
            Me.txtPlanta.Text = dtTemp.Rows(0).Item("planta")
            Me.txtZona.Text = dtTemp.Rows(0).Item("zona")
            Me.cmbEstado.Text = Me.cmbEstado.Items.Item(dtTemp.Rows(0).Item("estado"))
            Me.cmbTipoHab.Text = Me.cmbTipoHab.Items.Item(dtTemp.Rows(0).Item("tipohab") - 1)
            dtTemp = Nothing
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' compruebaCampos decides whether the fields can be saved; if it returns False, nothing is
        ' written.
        If Not compruebaCampos(Me) Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Exit Sub
        End If

        ' All the rooms are loaded so the filter below finds any existing number, and the new row
        ' takes this table's columns.
        criterio = "SELECT * FROM HABITACION"
        actualiza(criterio)
        Dim drNueva As DataRow
        ' NewRow only gives a row with the table's schema and does not add it to the table.
        ' guardar_datos receives it together with the select that locates the stored row.
        drNueva = dbDataSet.Tables(0).NewRow()
        drNueva("numero") = Me.txtNumero.Text
        drNueva("planta") = Me.txtPlanta.Text
        drNueva("zona") = Me.txtZona.Text
        ' SelectedIndex stores the state code directly, and the type is stored one-based, which
        ' matches how RellenaHab reads them back.
        drNueva("estado") = Me.cmbEstado.SelectedIndex
        drNueva("tipoHab") = Me.cmbTipoHab.SelectedIndex + 1
        'comprobamos que ya existe el registro
        Dim dtvTemp As New DataView
        dtvTemp.Table = dbDataSet.Tables(0)
        ' Update or insert is chosen by whether the number is among the stored rooms. The number is
        ' compared as a number here.
        dtvTemp.RowFilter = "[numero]=" & Me.txtNumero.Text
        ' MODIFICA sends the row with a select limited to that number, while NUEVO sends it with a
        ' select of the whole table.
        If dtvTemp.Count > 0 Then
            'existe modificamos
            guardar_datos(drNueva, ruta, "SELECT * FROM habitacion WHERE numero='" & Replace(Me.txtNumero.Text, "'", "''") & "'", "MODIFICA")
        Else
            'no existe añadimos
            guardar_datos(drNueva, ruta, "SELECT * FROM habitacion", "NUEVO")
        End If
        If todoOk Then
            actualizaLista()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' When demo is 1, no new room can be started from here.
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        criterio = "SELECT * FROM HABITACION"
        actualiza(criterio)
        ' The count covers all stored rooms, so with limiteDemo at 20, a table of 20 rooms still
        ' allows a new one and a table of 21 does not.
        If dbDataSet.Tables(0).Rows.Count > limiteDemo Then
            MessageBox.Show(lanDs.Tables(0).Rows(117).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma))
            Exit Sub
        End If
        borraFicha(Me)
        Dim ultimo As Short
        ' buscaUltimo's result for the numero column is proposed as the new number. It is held in
        ' a Short, so it has to fit within -32768 to 32767.
        ultimo = buscaUltimo("habitacion", "numero")
        ' Nothing is written here; the new record is saved only when cmdOk is clicked.
        Me.txtNumero.Text = ultimo
        Me.txtPlanta.Text = 1
        Me.txtZona.Text = 1
        Me.cmbEstado.Text = Me.cmbEstado.Items.Item(0)
        Me.cmbTipoHab.Text = Me.cmbTipoHab.Items.Item(0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If

        ' Deletion needs a Yes answer, and the number is checked to exist first, so a number that
        ' was typed but never saved deletes nothing.
        If MessageBox.Show(lanDs.Tables(0).Rows(100).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            criterio = "SELECT * FROM habitacion where numero='" & Replace(Me.txtNumero.Text, "'", "''") & "'"
            actualiza(criterio)
            If dbDataSet.Tables(0).Rows.Count > 0 Then
                criterio = "DELETE * FROM Habitacion WHERE numero='" & Replace(Me.txtNumero.Text, "'", "''") & "'"
                borrar_datos(ruta, criterio)
                ' cargaDatos reloads both combos and the list, which moves the form to the first
                ' remaining room or to the defaults.
                cargaDatos()
            End If
        End If
    End Sub

    Private Sub ListaHab_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles ListaHab.Navigate

    End Sub

    Private Sub ListaHab_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaHab.DoubleClick
        Dim habitacion As String
        ' Column 0 of the current row holds the room number, so a double click loads that room
        ' into the fields.
        habitacion = Me.ListaHab.Item(Me.ListaHab.CurrentCell.RowNumber, 0)
        Me.RellenaHab(habitacion)
    End Sub

    Private Sub ListaHab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaHab.Click
        Dim habitacion As String
        ' Does the same as the double-click handler, so a single click is enough to load a room.
        habitacion = Me.ListaHab.Item(Me.ListaHab.CurrentCell.RowNumber, 0)
        Me.RellenaHab(habitacion)
    End Sub


End Class
