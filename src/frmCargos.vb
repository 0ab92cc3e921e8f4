' Manages the charge lines of a hotel room's stay. The user enters a room and a date, the form
' finds the reservation and lists that room's lines in a grid, and the user can add, edit or
' delete lines. Load checks permission, sets captions and calls cargaDatos, and each validation of
' the room field calls cargaDatos again; cargaDatos sets rsv and calls recargalista, which fills
' the grid and NumLineas. A double-click loads one line into the fields and switches cmdAdd from
' inserting to updating. Every query goes through the shared criterio and dbDataSet, and each
' actualiza replaces table 0, so each read of it must come straight after its own query.
Option Strict Off
Option Explicit On
Partial Public Class frmCargos

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	''' <summary>
	''' Reservation the charges belong to, set by cargaDatos and used by every later query; 0 means
	''' none was found.
	''' </summary>
	Public rsv As Long
	Public NumLineas As Long
	''' <summary>
	''' Lets the grid's table style be built only on the first load that returns rows.
	''' </summary>
	Public firstTime As Boolean = True
	''' <summary>
	''' True from a double-click on a line until the next save or delete; it decides whether cmdAdd
	''' inserts a new line or updates lineaMod.
	''' </summary>
	Dim modificando As Boolean = False
	''' <summary>
	''' Linea number of the line loaded by cargalinea, used by both the update and the delete.
	''' </summary>
	Dim lineaMod As Long

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Me.Hide()
		Me.Close()
	End Sub

	Private Sub frmCargos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Without permission 6 the form closes, and the jump skips the captions and the data load.
		If compruebaPermisos(6) = False Then
			MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
			Me.Close()
			Me.Hide()
			GoTo salir
		End If

		RellenaIdioma()
		cargaDatos()
salir:
	End Sub

	Public Sub RellenaIdioma()
		Me.Text = lanDs.Tables(0).Rows(70).Item(idioma)
		lblHab.Text = lanDs.Tables(0).Rows(58).Item(idioma)
		lblFecha.Text = lanDs.Tables(0).Rows(69).Item(idioma)

		lblCodigo.Text = lanDs.Tables(0).Rows(70).Item(idioma)
		lblDes.Text = lanDs.Tables(0).Rows(34).Item(idioma)
		lblQty.Text = lanDs.Tables(0).Rows(88).Item(idioma)
		lblPrecio.Text = lanDs.Tables(0).Rows(89).Item(idioma)
		lblIVA.Text = lanDs.Tables(0).Rows(42).Item(idioma)
		lblImporte.Text = lanDs.Tables(0).Rows(71).Item(idioma)

	End Sub
	Public Sub cargaDatos()
		'esta sub carga en pantalla los datos de la habitacion
		If txtHab.Text <> "" Then
			' A reservation already shown in lblRsv takes priority over looking one up by date and
			' room.
			If compruebaHab(txtHab.Text) Then
				If lblRsv.Text = "" Then
					' buscarReserva returns 0 when nothing matches, which leads to the message
					' further down.
					rsv = buscarReserva(CDate(txtFecha.Text), txtHab.Text)
				Else
					rsv = CLng(lblRsv.Text)
				End If
				If rsv <> 0 Then
					' An invoiced stay takes no charges, as its reservation's Cargos button says. A
					' booking not yet saved has no row, and takes charges as before.
					If leeTabla("SELECT ID FROM Reservas WHERE ID=? AND Facturada", rsv).Rows.Count > 0 Then
						MessageBox.Show(lanDs.Tables(0).Rows(113).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
						Exit Sub
					End If
					recargalista(rsv, txtHab.Text)
					' Form1 opens the form with these three disabled until a stay is found.
					txtCodigo.Enabled = True
					txtQty.Enabled = True
					txtPrecio.Enabled = True
				Else
					MessageBox.Show(lanDs.Tables(0).Rows(90).Item(idioma))
				End If
			Else
				MessageBox.Show(lanDs.Tables(0).Rows(91).Item(idioma))
				txtHab.Focus()
			End If
		Else
			txtHab.Focus()
		End If
	End Sub

	Public Sub recargalista(ByVal reserva As Long, ByVal habitacion As String)
		'objetivo: recargar la lista cada vez que se modifique
		'borro los cambios existentes, recargo el datareader y repinto la lista
		dgLineas.DataSource = Nothing
		' Quotes in the room are doubled, so room O'1 becomes 'O''1' in the query.
		criterio = "SELECT * FROM lineasCargo WHERE habitacion='" & Replace(habitacion, "'", "''") & "' and reserva=" & reserva & " ORDER BY Linea"
		actualiza(criterio)
		' El DataGrid de solo lectura de Mono falla al tomar o dejar el foco sin filas.
		dgLineas.Enabled = dbDataSet.Tables(0).Rows.Count > 0
		If dbDataSet.Tables(0).Rows.Count > 0 Then
			dgLineas.DataSource = dbDataSet.Tables(0)
			If firstTime = True Then
				' The style's MappingName is the table's name, so the style applies to dbDataSet's
				' table 0.
				cfgLista(dbDataSet.Tables(0).ToString)
				firstTime = False
			End If
			' NumLineas takes the Linea of the last row returned, the highest, and new lines are
			' numbered from it. It is 0 when the room has no lines.
			NumLineas = CLng(dbDataSet.Tables(0).Rows(dbDataSet.Tables(0).Rows.Count - 1).Item("Linea"))
		Else
			' With no lines, the first new line is numbered 10.
			NumLineas = 0
		End If
	End Sub

	Public Sub cfgLista(ByVal tabla As String)
		' Seven columns are added in this order; linea is the seventh, at index 6, which
		' dgLineas_DoubleClick reads.
		Dim col As DataGridTextBoxColumn
		Dim tsLineas As New DataGridTableStyle
		tsLineas.MappingName = tabla
		tsLineas.ColumnHeadersVisible = False

		col = New DataGridTextBoxColumn
		col.MappingName = "Cargo"
		col.HeaderText = lanDs.Tables(0).Rows(33).Item(idioma)
		col.Width = 50
		tsLineas.GridColumnStyles.Add(col)

		col = New DataGridTextBoxColumn
		col.MappingName = "Descripcion"
		col.HeaderText = lanDs.Tables(0).Rows(34).Item(idioma)
		col.Width = 140
		tsLineas.GridColumnStyles.Add(col)

		col = New DataGridTextBoxColumn
		col.MappingName = "Precio"
		col.HeaderText = lanDs.Tables(0).Rows(89).Item(idioma)
		col.Width = 60
		tsLineas.GridColumnStyles.Add(col)

		col = New DataGridTextBoxColumn
		col.MappingName = "Cantidad"
		col.HeaderText = lanDs.Tables(0).Rows(88).Item(idioma)
		col.Width = 60
		tsLineas.GridColumnStyles.Add(col)

		col = New DataGridTextBoxColumn
		col.MappingName = "IVA"
		col.HeaderText = lanDs.Tables(0).Rows(42).Item(idioma)
		col.Width = 60
		tsLineas.GridColumnStyles.Add(col)

		col = New DataGridTextBoxColumn
		col.MappingName = "Importe"
		col.HeaderText = lanDs.Tables(0).Rows(71).Item(idioma)
		col.Width = 60
		tsLineas.GridColumnStyles.Add(col)

		col = New DataGridTextBoxColumn
		col.MappingName = "linea"
		col.HeaderText = "L"
		col.Width = 10
		tsLineas.GridColumnStyles.Add(col)
		dgLineas.TableStyles.Add(tsLineas)
		dobleClicLista(tsLineas, AddressOf dgLineas_DoubleClick)

	End Sub

	''' <summary>
	''' tipo 1 searches by numeric ID through CLng, so non-numeric text raises an error. Any other
	''' tipo searches by code with quotes doubled. On a match the first row fills the fields and the
	''' quantity is set to 1.
	''' </summary>
	Public Function buscoProducto(ByVal numero As String, ByVal tipo As Short) As Boolean
		If tipo = 1 Then
			criterio = "Select * from CARGOS where ID=" & CLng(numero)
		Else
			criterio = "Select * from cargos where codigo='" & Replace(numero, "'", "''") & "'"
		End If
		actualiza(criterio)
		If dbDataSet.Tables(0).Rows.Count > 0 Then
			With dbDataSet.Tables(0)
				txtCodigo.Text = .Rows(0).Item("codigo")
				txtDes.Text = .Rows(0).Item("Nombre")
				txtPrecio.Text = .Rows(0).Item("PRECIO")
				txtIVA.Text = .Rows(0).Item("IVA")
				' The amount is not worked out here; the Validated handlers of quantity and price
				' compute it.
				txtQty.Text = 1
				txtQty.Focus()
			End With
			buscoProducto = True
		Else
			MessageBox.Show(lanDs.Tables(0).Rows(94).Item(idioma))
			buscoProducto = False
		End If

	End Function

	Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
		Dim list As New frmListaTipo
		' DatoBusqueda is cleared first, so if it is still empty after the dialog, nothing was
		' picked.
		tipoLista = 5
		DatoBusqueda = ""
		list.ShowDialog()
		list.Dispose()
		If Len(DatoBusqueda) > 0 Then
			' The list returns an ID, so the lookup uses tipo 1.
			If buscoProducto(DatoBusqueda, 1) Then
			End If
		End If

	End Sub

	Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
	End Sub

	Private Sub txtCodigo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.Validated
		' The code is upper-cased before it is looked up by code.
		txtCodigo.Text = UCase(txtCodigo.Text)
		' buscoProducto already tells when the code is not found.
		If buscoProducto(txtCodigo.Text, 2) = False Then
		End If
	End Sub

	Private Sub txtQty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQty.TextChanged
	End Sub

	Private Sub txtQty_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.Validated
		If Not IsNumeric(txtQty.Text) Then
			MessageBox.Show(lanDs.Tables(0).Rows(93).Item(idioma))
			txtQty.Focus()
			GoTo salir
		End If

		' The amount is price times quantity plus the VAT percentage: price 10, quantity 2, VAT 21
		' gives 10 × 2 × 1.21 = 24.2.
		txtImporte.Text = StrToDouble(txtPrecio.Text) * StrToDouble(txtQty.Text) * (1 + StrToDouble(txtIVA.Text) / 100)
salir:
	End Sub

	Private Sub txtPrecio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged
	End Sub

	Private Sub txtPrecio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.Validated
		If Not IsNumeric(txtPrecio.Text) Then
			MessageBox.Show(lanDs.Tables(0).Rows(95).Item(idioma))
			txtPrecio.Focus()
			GoTo salir
		End If

		' Same formula as for quantity, so a change to either field updates the amount.
		txtImporte.Text = StrToDouble(txtPrecio.Text) * StrToDouble(txtQty.Text) * (1 + StrToDouble(txtIVA.Text) / 100)
salir:
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
		Dim fila As DataRow

		' And evaluates all four length checks; all four must be filled before anything is saved.
		If Len(txtCodigo.Text) > 0 And Len(txtPrecio.Text) > 0 And Len(txtQty.Text) > 0 And Len(txtImporte.Text) > 0 Then
			' Loading this reservation's lines gives NewRow the lineasCargo columns.
			criterio = "SELECT * FROM LINEASCARGO WHERE Reserva=" & rsv
			actualiza(criterio)
			fila = dbDataSet.Tables(0).NewRow
			fila("reserva") = rsv
			fila("fecha") = CDate(txtFecha.Text)
			fila("habitacion") = txtHab.Text
			fila("cargo") = txtCodigo.Text
			fila("descripcion") = txtDes.Text
			fila("precio") = StrToDouble(txtPrecio.Text)
			fila("iva") = StrToDouble(txtIVA.Text)
			fila("cantidad") = StrToDouble(txtQty.Text)
			fila("importe") = StrToDouble(txtImporte.Text)
			If modificando = False Then
				fila("linea") = NumLineas + 10
				guardar_datos(fila, ruta, "SELECT * FROM lineascargo", "NUEVO")
			Else
				' An edit keeps its line number, and criterio selects the existing row to replace.
				fila("linea") = lineaMod
				criterio = "SELECT * FROM lineascargo WHERE reserva=" & rsv & " and linea=" & lineaMod
				guardar_datos(fila, ruta, criterio, "MODIFICA")
			End If
			' Reloading refreshes NumLineas before the next insert; the fields then go back to
			' empty or zero and the form leaves edit mode.
			recargalista(rsv, txtHab.Text)
			txtCodigo.Text = ""
			txtDes.Text = ""
			txtPrecio.Text = "0"
			txtQty.Text = "0"
			txtIVA.Text = "0"
			txtImporte.Text = "0"
			modificando = False
			cmdRemove.Visible = False
		Else
			MessageBox.Show(lanDs.Tables(0).Rows(92).Item(idioma))
		End If
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Me.Hide()
		Me.Close()
	End Sub

	Private Sub dgLineas_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles dgLineas.Navigate
	End Sub

	Private Sub dgLineas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLineas.DoubleClick
		' Index 6 is the linea column set up in cfgLista.
		DatoBusqueda = CStr(dgLineas.Item(dgLineas.CurrentCell.RowNumber, 6))
		If Len(DatoBusqueda) > 0 Then
			cargalinea(DatoBusqueda)
			cmdRemove.Visible = True
			' Edit mode starts only after the line's values are in the fields.
			modificando = True
		End If
	End Sub

	Public Sub cargalinea(ByVal linea As String)
		' Selects one line by reservation and Linea and copies its first row into the fields and
		' lineaMod.
		criterio = "SELECT * FROM LineasCargo WHERE reserva=" & rsv & " and  Linea=" & CLng(linea)
		actualiza(criterio)
		With dbDataSet.Tables(0)
			txtCodigo.Text = .Rows(0).Item("cargo")
			txtDes.Text = .Rows(0).Item("descripcion")
			txtPrecio.Text = .Rows(0).Item("precio")
			txtQty.Text = .Rows(0).Item("Cantidad")
			txtIVA.Text = .Rows(0).Item("IVA")
			txtImporte.Text = .Rows(0).Item("Importe")
			lineaMod = .Rows(0).Item("Linea")
		End With
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Me.Hide()
		Me.Close()
	End Sub

	Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
		' Deletes the loaded line, then resets the form in the same way as after a save.
		criterio = "DELETE * FROM LINEASCARGO where reserva=" & rsv & " and linea=" & lineaMod
		borrar_datos(ruta, criterio)
		recargalista(rsv, txtHab.Text)
		txtCodigo.Text = ""
		txtDes.Text = ""
		txtPrecio.Text = "0"
		txtQty.Text = "0"
		txtIVA.Text = "0"
		txtImporte.Text = "0"
		modificando = False
		cmdRemove.Visible = False

	End Sub

	Private Sub txtHab_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHab.TextChanged
	End Sub

	Private Sub txtHab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHab.Validated
		' Leaving the room field reloads the stay and its lines.
		cargaDatos()
	End Sub
End Class
