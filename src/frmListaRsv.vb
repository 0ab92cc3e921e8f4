Option Strict Off
Option Explicit On
Partial Public Class frmListaRsv
    ''' <summary>
    ''' Día y habitación de la casilla del planning; la lista son las reservas que la ocupan ese día.
    ''' </summary>
    Public Fecha As Date
    Public Habitacion As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmListaRsv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(58).Item(idioma) & " " & Habitacion & " - " & Fecha.ToShortDateString
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdAdd.Text = lanDs.Tables(0).Rows(288).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    Public Sub cargaDatos()
        criterio = "SELECT DiasReservados.NumReserva, Reservas.FechaIn, Reservas.FechaOut, Clientes.Nombre, Clientes.Apellidos " & _
            "FROM (DiasReservados LEFT JOIN Reservas ON Reservas.ID=DiasReservados.NumReserva) LEFT JOIN Clientes ON Clientes.CIF=Reservas.IDCliente " & _
            "WHERE DiasReservados.Habitacion=? AND DiasReservados.DiaReservado=? ORDER BY DiasReservados.NumReserva"
        actualiza(criterio, Habitacion, Fecha)
        dgLista.DataSource = dbDataSet.Tables(0)
        cfgLista(dbDataSet.Tables(0).ToString)
    End Sub

    Public Sub cfgLista(ByVal tabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = tabla
        columnaLista(estilo, "NumReserva", 9, 70)
        columnaLista(estilo, "FechaIn", 59, 85, "d")
        columnaLista(estilo, "FechaOut", 60, 85, "d")
        columnaLista(estilo, "Nombre", 20, 80)
        columnaLista(estilo, "Apellidos", 63, 110)
        dgLista.TableStyles.Add(estilo)
        dobleClicLista(estilo, AddressOf dgLista_DoubleClick)
    End Sub

    ''' <summary>
    ''' Abre en frmReserva la reserva dada, o con -1 una nueva que entra ese día, como lo hace el
    ''' planning, y vuelve a él para que se redibuje.
    ''' </summary>
    Private Sub abreFicha(ByVal reserva As Long)
        Dim ficha As New frmReserva
        borraFicha(ficha)
        HabitacionSelec = Habitacion
        FechaReserva = Fecha
        NuevaReserva = (reserva = -1)
        If NuevaReserva Then
            ficha.txtFechaIn.Text = Fecha
        Else
            ficha.ReservaHeredada = reserva
        End If
        ficha.ShowDialog()
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub eligeFila()
        abreFicha(CLng(dgLista.Item(dgLista.CurrentCell.RowNumber, 0)))
    End Sub

    Private Sub dgLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLista.DoubleClick
        eligeFila()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        eligeFila()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        abreFicha(-1)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
