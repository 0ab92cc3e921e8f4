' Moves a reservation to another room. On load, the labels are filled from the language table and
' the current room's type is shown. The reservation is then read: if it has already ended, the
' form closes; otherwise the rooms free from the later of today and the original start, up to the
' original end, are listed in dgCambio. A confirmed double-click or OK rewrites the room on the
' reservation, its booked days, its charge lines and its messages. CargaDatos sets the two date
' fields the double-click handler reads, and nothing here sets txtNumHab or txtReserva, which are
' read on load.
Option Strict Off
Option Explicit On
Public Class frmcambio
    ''' <summary>
    ''' The stored start of the reservation decides whether the change begins today or at that
    ''' future start.
    ''' </summary>
    Dim fechaOriginalInicio As Date
    Dim fechaOriginalFin As Date

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmcambio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rellenaIdioma()
        CargaDatos()
    End Sub
    Sub rellenaIdioma()
        Me.lblNumHab.Text = lanDs.Tables(0).Rows(202).Item(idioma)
        Me.lblNewRoom.Text = lanDs.Tables(0).Rows(203).Item(idioma)
        Me.Text = lanDs.Tables(0).Rows(236).Item(idioma)

    End Sub
    ''' <summary>
    ''' Doubles single quotes so that a value fits inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function Comillas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
    Sub CargaDatos()
        Dim fechaIn As Date
        Dim fechaOut As Date
        criterio = "SELECT * FROM HABITACION WHERE NUMERO='" & Comillas(Me.txtNumHab.Text) & "'"
        actualiza(criterio)
        ' The room's type code from the row just read is turned into display text by buscaTipoHab.
        txtTipo.Text = buscaTipoHab(dbDataSet.Tables(0).Rows(0).Item("TipoHab"))
        criterio = "SELECT * FROM Reservas WHERE id=" & Val(txtReserva.Text)

        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            ' A reservation whose end date has passed cannot be moved, so the form warns and
            ' closes without listing rooms.
            If dbDataSet.Tables(0).Rows(0).Item("FechaOut") < Today.ToShortDateString Then
                MessageBox.Show(lanDs.Tables(0).Rows(182).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Me.Close()
                Me.Hide()
                Exit Sub
            End If

            fechaIn = Today.ToShortDateString
            fechaOut = dbDataSet.Tables(0).Rows(0).Item("Fechaout")
            fechaOriginalInicio = dbDataSet.Tables(0).Rows(0).Item("FechaIn")
            fechaOriginalFin = dbDataSet.Tables(0).Rows(0).Item("Fechaout")

            Dim ds As New DataSet
            ' The search starts at the later of the two dates: a stay starting on the 10th, seen
            ' on the 5th, searches from the 10th, while one begun on the 3rd, seen on the 8th,
            ' searches from the 8th.
            If fechaOriginalInicio > fechaIn Then
                ds = buscaHabDisponibles(fechaOriginalInicio, fechaOut, Me.txtNumHab.Text)
            Else
                ds = buscaHabDisponibles(fechaIn, fechaOut, Me.txtNumHab.Text)
            End If

            enlazaLista(Me.dgCambio, ds.Tables(0))

        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' OK reuses the double-click handler on the current grid row; it ignores sender and e, so
        ' Nothing is enough.
        dgCambio_DoubleClick(Nothing, Nothing)

        Me.Hide()
        Me.Close()
    End Sub


    Private Sub dgCambio_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles dgCambio.Navigate

    End Sub

    Private Sub dgCambio_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCambio.DoubleClick
        Dim fechaCambio As String
        Dim fechaFin As String
        Dim habitacion As String
        Dim cambioHab As Boolean = False
        ' With no free room listed there is no row to take.
        If Me.dgCambio.VisibleRowCount = 0 Then Exit Sub
        habitacion = Me.dgCambio.Item(Me.dgCambio.CurrentCell.RowNumber, 0)
        If MessageBox.Show(lanDs.Tables(0).Rows(237).Item(idioma) & ControlChars.Lf & ControlChars.Cr & Me.txtNumHab.Text & " ->" & habitacion, lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Month/day/two-digit-year with literal slashes is the form written inside the # date
            ' literals of the queries below.
            fechaCambio = Format(Today, "MM\/dd\/yy")
            fechaFin = Format(fechaOriginalFin, "MM\/dd\/yy")
            ' A stay not yet begun moves whole from its start and is not recorded as a change; a
            ' begun one moves from today and is flagged with the old room and change date.
            If fechaOriginalInicio > Today Then
                fechaCambio = Format(fechaOriginalInicio, "MM\/dd\/yy")

            Else
                cambioHab = True
            End If
            criterio = "UPDATE Reservas SET NumHab='" & Comillas(habitacion) & "' WHERE ID=" & Val(Me.txtReserva.Text)
            Ejecomand(criterio)
            If cambioHab = True Then
                criterio = "UPDATE reservas SET cambioHab=TRUE, HabAnterior='" & Comillas(Me.txtNumHab.Text) & "', fechacambio=#" & Format(Today, "MM\/dd\/yy") & "# WHERE ID=" & Val(Me.txtReserva.Text)
                Ejecomand(criterio)
            End If
            ' Only booked days between fechaCambio and the original end that are still on the old
            ' room move, so nights already spent there stay on it.
            criterio = "UPDATE DiasReservados SET Habitacion='" & Comillas(habitacion) & "'" & "WHERE (diareservado>=#" & fechaCambio & "# and diareservado<=#" & fechaFin & "#)" & " AND Habitacion='" & Comillas(Me.txtNumHab.Text) & "'"
            Ejecomand(criterio)
            ' Every charge line of the reservation moves to the new room, including earlier ones.
            criterio = "UPDATE LineasCargo SET Habitacion='" & Comillas(habitacion) & "' WHERE reserva=" & Val(Me.txtReserva.Text)
            Ejecomand(criterio)
            'actualizamos Los mensajes
            criterio = "UPDATE Mensajes SET Habitacion='" & Comillas(habitacion) & "' WHERE Habitacion='" & Comillas(Me.txtNumHab.Text) & "' AND Reserva='" & Comillas(Me.txtReserva.Text) & "'"
            Ejecomand(criterio)

        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
