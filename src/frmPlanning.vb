' Shows reservations as a month grid of rooms by days, one page of rooms at a time, and opens
' booking or room-change dialogs from its cells. On load, the rooms-per-page count is read from
' configuration and capped by colocaBotones, which also grows the form, before cargaReservas
' builds the grid. cargaReservas removes the previous grid, reads the month's booked days through
' cargaDias and the room list, then adds one text box per room and day, coloured by what it finds.
' UbicaClick turns a clicked cell back into a room and day from its name and position, opens the
' matching dialog, then rebuilds the grid. Month and page buttons change txtNumMes, txtNumAnio or
' Pagina and rebuild the grid as well.
Imports System.Windows.Forms

Public Class frmPlanning

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
        Me.Close()

    End Sub

    Private Sub frmPlanning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing setting falls back to 10 rooms per page.
        If IsDBNull(Lee_cfg("habxpag")) Then
            HabxPag = 10
        Else
            HabxPag = Lee_cfg("habxpag")
        End If
        ' Without permission 6 the form shows the message and closes before any grid is built.
        If Not compruebaPermisos(6) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & ControlChars.Lf & ControlChars.Cr & lanDs.Tables(0).Rows(214).Item(idioma), _
                   lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
            Exit Sub
        End If
        ' Runs before the first cargaReservas, because the grid's paging and row positions use the
        ' capped HabxPag.
        colocaBotones()
        If tipoPlanning = 0 Then
            Me.Text = lanDs.Tables(0).Rows(45).Item(idioma)
        Else
            Me.Text = lanDs.Tables(0).Rows(236).Item(idioma)
        End If

        ' Opens on the current month, at whatever page Pagina holds.
        cargaReservas(Now.Year, Now.Month, Pagina)

    End Sub

    ''' <summary>
    ''' Shared click handler for every day cell; the behaviour depends on tipoPlanning and on the
    ''' cell's colour, which cargaReservas set from the reservation state.
    ''' </summary>
    Private Sub UbicaClick(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs)
        Dim texto As TextBox = CType(sender, TextBox)

        ' Cells are named "HAB" plus the room number, so the room starts at the fourth character.
        Dim habitacion As String = Mid(texto.Name, 4)
        ' Inverts the cell placement 60 + col * 25; for example, X = 110 gives 50 / 25 + 1 = day
        ' 3.
        Dim dia As Short = (texto.Location.X - 60) / 25 + 1
        If tipoPlanning = 0 Then
            Dim ficha As New frmReserva
            borraFicha(ficha)
            HabitacionSelec = habitacion
            ' The day clicked, in the month and year shown, whatever the culture's date order.
            FechaReserva = DateSerial(txtNumAnio.Text, txtNumMes.Text, dia)
            ' GreenYellow marks a day with no reservation, so this starts a new booking on that
            ' date.
            If texto.BackColor.ToArgb = Color.GreenYellow.ToArgb Then
                NuevaReserva = True
                ficha.txtFechaIn.Text = FechaReserva
                ficha.ShowDialog()
            Else
                Dim listado As New frmListaRsv
                listado.Fecha = FechaReserva
                listado.Habitacion = HabitacionSelec
                ' Green marks a reservation in state 0; those cells open the list with its add
                ' button still available.
                If Not texto.BackColor.ToArgb = Color.Green.ToArgb Then
                    ' Date literals between # are read month-first, hence the MM/dd/yy format; its
                    ' slashes are escaped, or the locale's date separator would replace them.
                    criterio = "SELECT * FROM DiasReservados WHERE Habitacion='" & habitacion.Replace("'", "''") & "' AND diareservado=#" & Format(FechaReserva, "MM\/dd\/yy") & "#"
                    actualizaTmp(criterio)
                    ' More than one reservation on that room and day goes to the list with adding
                    ' hidden; otherwise the single reservation opens for editing.
                    If dsTmp.Tables(0).Rows.Count > 1 Then
                        listado.cmdAdd.Visible = False
                        listado.ShowDialog()
                    Else
                        ficha.ReservaHeredada = dsTmp.Tables(0).Rows(0).Item("NumReserva")
                        NuevaReserva = False
                        ficha.ShowDialog()
                    End If
                Else
                    listado.ShowDialog()
                End If
            End If
        Else
            ' In room-change mode, a free cell has no reservation to move, so only a message is
            ' shown.
            If texto.BackColor.ToArgb = Color.GreenYellow.ToArgb Then
                MessageBox.Show(lanDs.Tables(0).Rows(204).Item(idioma), _
                             lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim formCambio As New frmcambio
            borraFicha(formCambio)
            FechaReserva = DateSerial(txtNumAnio.Text, txtNumMes.Text, dia)
            formCambio.txtReserva.Text = buscarReserva(FechaReserva, habitacion)
            formCambio.txtNumHab.Text = habitacion
            formCambio.ShowDialog()
        End If
        ' Rebuilds the grid after any dialog so that the colours reflect the changes.
        cargaReservas(txtNumAnio.Text, txtNumMes.Text, Pagina)
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid for a month and a page of rooms; it also writes the month and year
    ''' back to txtNumMes and txtNumAnio, which the other handlers read as their state.
    ''' </summary>
    Public Sub cargaReservas(ByVal anio As Short, ByVal numMes As Short, _
                             ByVal pagina As Short)
        Dim cxpag As Short = 0
        txtNumMes.Text = numMes
        txtNumAnio.Text = anio
        Dim numDias As Short = DateTime.DaysInMonth(anio, numMes)
        txtMes.Text = nombreMes(numMes)
        txtMes.TextAlign = HorizontalAlignment.Center

        Dim vistaReservas As New DataView
        Dim ds As DataSet = cargaDias(anio, numMes)
        vistaReservas.Table = ds.Tables(0)

        Dim colorReserva As System.Drawing.Color
        Dim ultNum As Short = 0

        cmdAdd.Enabled = False
        cmdDec.Enabled = False

        ' Walks down from the last control and stops at the first 13; i only moves when a control
        ' is disposed, so every control past those 13 must be one of the grid's "HAB" controls.
        Dim i As Short = Me.Controls.Count
        While i > 13
            Dim nom As String = Me.Controls(i - 1).Name
            If Len(nom) > 3 Then
                nom = Mid(nom, 1, 3)
            End If
            ' Every day label, room label and day cell is named with the "HAB" prefix, so this
            ' clears the whole previous grid; disposing a control also removes it, and frees its
            ' window.
            If nom = "HAB" Then
                Me.Controls(i - 1).Dispose()
                i = i - 1
            End If
        End While
        Me.Refresh()
        criterio = "SELECT * FROM HABITACION"
        actualiza(criterio)
        ' With no rooms the grid stays empty, and this exit comes before any paging arithmetic
        ' uses the room count.
        If dbDataSet.Tables(0).Rows.Count = 0 Then
            MessageBox.Show(lanDs.Tables(0).Rows(107).Item(idioma))
            Exit Sub
        End If
        Dim num_reg As Short = dbDataSet.Tables(0).Rows.Count
        Dim num_reg_full As Short = num_reg
        ' cxpag becomes the index of the last page. For example, 23 rooms at 10 per page gives
        ' cxpag = 2, and page 2 shows rooms 20 to 22; 20 rooms give cxpag = 1.
        If num_reg > HabxPag Then
            num_reg = HabxPag
            cxpag = (num_reg_full - 1) \ HabxPag
        End If

        ' Header row: one label per day, 25 pixels wide, starting at x = 60, the same layout the
        ' cells use.
        Dim nMes(numDias) As Label

        Dim reg, col As Short

        For dias As Short = 0 To numDias - 1
            nMes(dias) = New Label
            nMes(dias).Name = "HAB"
            nMes(dias).Text = dias + 1
            nMes(dias).Width = 25
            nMes(dias).BorderStyle = BorderStyle.FixedSingle
            nMes(dias).TextAlign = ContentAlignment.MiddleCenter
            nMes(dias).Location = New Point(60 + dias * 25, 60)
            If Today.Day = dias + 1 Then
                nMes(dias).BackColor = Color.Blue
            End If
            Me.Controls.Add(nMes(dias))
        Next

        ' Indexed only by room row; each day's text box replaces the previous reference, while the
        ' control itself stays in Me.Controls.
        Dim reservas((numDias * num_reg_full)) As TextBox
        ' Page 1 at 10 per page starts at room 10; it ends at room 19, or at the last room if this
        ' is the final page.
        Dim ini As Short = pagina * HabxPag
        Dim max As Short
        If pagina = cxpag Then
            max = num_reg_full - 1
            cmdAdd.Enabled = False
        Else
            max = ((pagina + 1) * HabxPag) - 1
            cmdAdd.Enabled = True
        End If

        ' With a single page, max covers every room whatever pagina holds.
        If num_reg_full <= HabxPag Then
            max = num_reg_full - 1
        End If

        If pagina = 0 Then
            cmdDec.Enabled = False
        Else
            cmdDec.Enabled = True
        End If

        For reg = ini To max
            Dim colHab As New Label
            colHab.Text = dbDataSet.Tables(0).Rows(reg).Item("numero")
            colHab.Name = "HAB"
            colHab.Width = 40
            colHab.BorderStyle = BorderStyle.FixedSingle
            colHab.TextAlign = ContentAlignment.MiddleCenter
            ' reg Mod HabxPag restarts the vertical position at 85 on every page; for example,
            ' room 22 at 10 per page sits at 85 + 50 = 135.
            colHab.Location = New Point(15, 85 + 25 * (reg Mod HabxPag))
            Me.Controls.Add(colHab)
            For col = 0 To numDias - 1
                reservas(reg) = New TextBox
                ' This name is what UbicaClick strips to recover the room.
                reservas(reg).Name = "HAB" & colHab.Text
                reservas(reg).Text = ""
                reservas(reg).Width = 25
                reservas(reg).Location = New Point(60 + col * 25, 85 + 25 * (reg Mod HabxPag))
                Dim dFecha As Date = DateSerial(anio, numMes, col + 1)
                Dim sFecha As String = Format(dFecha, "MM\/dd\/yy")
                criterio = "Habitacion='" & colHab.Text & "' and diaReservado=#" & sFecha & "#"
                vistaReservas.RowFilter = criterio
                ' Sorting by descending NumReserva makes the highest reservation number decide the
                ' colour when several share a day.
                vistaReservas.Sort = "NumReserva DESC"
                If vistaReservas.Count > 0 Then
                    If vistaReservas.Item(0).Item("estado") = 4 Then
                        reservas(reg).BackColor = Color.Black
                    ElseIf vistaReservas.Item(0).Item("estado") = 0 Then
                        reservas(reg).BackColor = Color.Green
                    Else
                        ' A new colour is taken only when the reservation number changes, so
                        ' neighbouring days of one stay reservation share a colour.
                        If Not vistaReservas.Item(0).Item("NumReserva") = ultNum Then
                            colorReserva = CambiaColor()
                            ultNum = vistaReservas.Item(0).Item("NumReserva")
                        End If
                        reservas(reg).BackColor = colorReserva
                    End If
                Else
                    reservas(reg).BackColor = Color.GreenYellow
                End If
                ' Every cell gets the same handler, which works out its room and day from the name
                ' and position.
                AddHandler reservas(reg).Click, AddressOf UbicaClick
                Me.Controls.Add(reservas(reg))
            Next
        Next
    End Sub


    ''' <summary>
    ''' Steps back one month, wrapping from month 1 to month 12 of the previous year; the current
    ''' page is kept.
    ''' </summary>
    Private Sub btnAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras.Click
        Dim mes As Short = txtNumMes.Text
        Dim anio As Short = txtNumAnio.Text

        If mes - 1 = 0 Then
            txtNumMes.Text = 12
            txtNumAnio.Text = anio - 1
        Else
            txtNumMes.Text = mes - 1
        End If
        cargaReservas(txtNumAnio.Text, txtNumMes.Text, Pagina)
    End Sub

    ''' <summary>
    ''' Steps forward one month, wrapping from month 12 to month 1 of the next year; the current
    ''' page is kept.
    ''' </summary>
    Private Sub btnAdelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdelante.Click
        Dim mes As Short = txtNumMes.Text
        Dim anio As Short = txtNumAnio.Text

        If mes + 1 > 12 Then
            txtNumMes.Text = 1
            txtNumAnio.Text = anio + 1
        Else
            txtNumMes.Text = mes + 1
        End If
        cargaReservas(txtNumAnio.Text, txtNumMes.Text, Pagina)
    End Sub
    ''' <summary>
    ''' Loads every DiasReservados row from the first to the last day of the month; cargaReservas
    ''' filters these in memory per cell instead of querying each one.
    ''' </summary>
    Public Function cargaDias(ByVal anio As Short, ByVal numMes As Short) As DataSet
        Dim fecha_fin As Date
        Dim fecha_Ini As Date
        Dim sFecha_ini As String
        Dim sfecha_fin As String
        fecha_Ini = DateSerial(anio, numMes, 1)
        ' One month ahead, minus a day, gives the month's last day; for month 2 of a leap year
        ' that is day 29.
        fecha_fin = fecha_Ini.AddMonths(1).AddDays(-1)
        sFecha_ini = Format(fecha_Ini, "MM\/dd\/yy")
        sfecha_fin = Format(fecha_fin, "MM\/dd\/yy")
        criterio = "SELECT * FROM DiasReservados WHERE (diareservado>=#" & sFecha_ini & "# and diareservado<=#" & sfecha_fin & "#)"
        actualiza(criterio)
        ' Returns the data set that actualiza has just filled with the month's rows.
        cargaDias = dbDataSet
        Exit Function

    End Function

    ''' <summary>
    ''' Hands out ten colours in turn; the Static counter keeps its place between calls, so the 11th
    ''' call returns Red again.
    ''' </summary>
    Public Function CambiaColor() As System.Drawing.Color
        Static indiceColor As Short
        indiceColor = indiceColor + 1
        If indiceColor > 10 Then
            indiceColor = 1
        End If
        Select Case indiceColor
            Case 1
                CambiaColor = Color.Red
            Case 2
                CambiaColor = Color.Pink
            Case 3
                CambiaColor = Color.SkyBlue
            Case 4
                CambiaColor = Color.Salmon
            Case 5
                CambiaColor = Color.Tan
            Case 6
                CambiaColor = Color.Orange
            Case 7
                CambiaColor = Color.Yellow
            Case 8
                CambiaColor = Color.Navy
            Case 9
                CambiaColor = Color.Magenta
            Case 10
                CambiaColor = Color.Cyan
        End Select

    End Function

    ''' <summary>
    ''' Rooms per page, read from configuration in Load, then limited to the room count and to 24 by
    ''' colocaBotones.
    ''' </summary>
    Public HabxPag As Short
    ''' <summary>
    ''' Zero-based index of the room page being shown; it is kept when the month changes.
    ''' </summary>
    Private Pagina As Short = 0
    Public tipoPlanning As Short = 0 '0=planning 1=formcambio

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only enabled while a later page exists, as set by cargaReservas.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Pagina = Pagina + 1
        cargaReservas(txtNumAnio.Text, txtNumMes.Text, Pagina)

    End Sub

    ''' <summary>
    ''' Only enabled when Pagina is above 0.
    ''' </summary>
    Private Sub cmdDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDec.Click

        Pagina = Pagina - 1
        cargaReservas(txtNumAnio.Text, txtNumMes.Text, Pagina)

    End Sub
    ''' <summary>
    ''' Caps HabxPag and, for more than 10 rows, enlarges the form to fit them.
    ''' </summary>
    Public Sub colocaBotones()
        criterio = "select * from habitacion"
        actualiza(criterio)
        Dim cantHab As Short = dbDataSet.Tables(0).Rows.Count
        If HabxPag > cantHab Then
            HabxPag = cantHab
        End If
        ' At most 24 rows per page, however many rooms there are.
        If HabxPag > 24 Then
            HabxPag = 24
        End If

        ' The designed form already fits 10 rows, so no resizing is needed.
        If HabxPag <= 10 Then
            Exit Sub
        End If

        Dim alzado As Short

        ' Each row beyond 10 adds 25 pixels; for example, 16 rows add 150, and the bottom buttons
        ' move down by the same amount.
        alzado = 25 * (HabxPag - 10)

        Me.Height = Me.Height + alzado

        Button3.Location = New Point(Button3.Location.X, Button3.Location.Y + alzado)
        cmdAdd.Location = New Point(cmdAdd.Location.X, cmdAdd.Location.Y + alzado)
        cmdDec.Location = New Point(cmdDec.Location.X, cmdDec.Location.Y + alzado)
        btnStatus.Location = New Point(btnStatus.Location.X, btnStatus.Location.Y + alzado)

        Dim centro As Short
        ' Moving the form up by half the added height keeps it centred where it was; 150 added
        ' pixels shift it up by 75.
        centro = Me.Location.Y - (alzado / 2)
        Me.Location = New Point(Me.Location.X, centro)
    End Sub

    ''' <summary>
    ''' Opens the status form modally over the planning grid.
    ''' </summary>
    Private Sub btnStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatus.Click
        Dim form As New frmStatus
        form.ShowDialog()

    End Sub

End Class
