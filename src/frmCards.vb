' A form that lists the rooms with a reservation covering today, encodes user cards for a chosen
' room through InterGH.clsPrincipal, and reads a card from reader 1 to show its room, type and
' battery state. On load, the labels take their text from rows of the shared lanDs table in column
' idioma. CargaDatos then runs a reservation query through actualiza and reads the rows from
' dbDataSet. Both card actions stop early when demo equals 1. Result codes 0 and 2 count as
' success and 1, 3 and 4 as failure; any other code shows no message.
Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Imports System.Math
Public Class frmCards

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub


#Region "Form_Load()"

#Region "Acciones para cargar el formulario"
    Private Sub frmCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rellenaIdioma()
        CargaDatos()
    End Sub

    Sub rellenaIdioma()
        lblHab.Text = lanDs.Tables(0).Rows(58).Item(idioma)
        lblNum.Text = lanDs.Tables(0).Rows(206).Item(idioma)
        lblHabLeida.Text = lanDs.Tables(0).Rows(58).Item(idioma)
        lblTipo.Text = lanDs.Tables(0).Rows(31).Item(idioma)
        Me.Text = lanDs.Tables(0).Rows(206).Item(idioma)
    End Sub
    Sub CargaDatos()
        ' The slashes are escaped so a literal slash is written whatever the culture's date
        ' separator is, giving month/day/year text inside the #...# date literals.
        Dim fecha As String = Format(Today, "MM\/dd\/yy")
        Dim i As Short

        ' The card count starts at 1.
        txtNum.Text = 1

        ' A reservation counts as current when today lies between its check-in and check-out
        ' dates, with both ends included.
        criterio = "SELECT * FROM Reservas WHERE (fechain<=#" & fecha & "#) and (fechaout>=#" & fecha & "#)"
        actualiza(criterio)

        If dbDataSet.Tables(0).Rows.Count > 0 Then

            ' The counter is a Short, so a result with more than 32767 rows would overflow it.
            For i = 0 To dbDataSet.Tables(0).Rows.Count - 1
                cbHab.Items.Add(dbDataSet.Tables(0).Rows(i).Item("NumHab"))
            Next i

            cbHab.Text = cbHab.Items(0)
        Else
            ' With no current reservation there is no room to encode for, so the room list, the
            ' count box and the encode button are disabled.
            cbHab.Text = ""
            cbHab.Enabled = False
            txtNum.Enabled = False
            BtnDuplicado.Enabled = False
        End If

    End Sub
#End Region
#End Region

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHabLeida.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

#Region "Acciones para duplicar tarjetas se llena con los datos obtenidos"
    ''' <summary>
    ''' Encodes NumTarjetas cards for the selected room, valid from its reservation's check-in to
    ''' check-out.
    ''' </summary>
    Private Sub BtnDuplicado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuplicado.Click
        Dim fecha As String
        Dim fechaI, fechaO As Date
        Dim oClass As InterGH.clsPrincipal
        Dim res As Short

        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If

        fecha = Format(Today, "MM\/dd\/yy")

        ' Single quotes in the room text are doubled so the text stays inside the SQL string
        ' literal. The same date window as on load is applied, and only the first matching row is
        ' used below.
        criterio = "SELECT * FROM reservas WHERE (numhab='" & Replace(cbHab.Text, "'", "''") & "' and fechain<=#" & fecha & "# and fechaout >=#" & fecha & "#)"
        actualiza(criterio)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            oClass = New InterGH.clsPrincipal
            fechaI = dbDataSet.Tables(0).Rows(0).Item("FechaIn")
            fechaO = dbDataSet.Tables(0).Rows(0).Item("FechaOut")


            ' Val reads only the leading number, so "12A" gives 12 and text with no leading digits
            ' gives 0.
            Dim Habitacion As Short = Val(cbHab.Text)
            Dim szFechaOut As String = ConvierteFecha(fechaO)
            ' Both the start and end times are fixed at 12:00, written as HHmm.
            Dim szHoraOut As String = "1200"
            Dim szFechaIn As String = ConvierteFecha(fechaI)
            Dim szHoraIn As String = "1200"
            Dim Grupo As Short = 0
            Dim Regeneracion As Short = 0
            Dim PuntoAcceso As String = "0"
            Dim Puertas As String = "11111111"
            ' Val returns a Double, and with Option Strict Off it is rounded into the Short, so
            ' "2.5" becomes 2 and "3.5" becomes 4.
            Dim NumTarjetas As Short = Val(txtNum.Text)
            Dim Tipo As Short = 1
            Dim NumSerie As String = Nothing
            Dim Version As String = Nothing
            Dim FechaBateria As String = Nothing
            Dim Bateria As String = Nothing

            res = oClass.InterGH_TarjetaUsuario(Habitacion, szFechaIn, szHoraIn, szFechaOut, szHoraOut, _
                                                Grupo, Regeneracion, PuntoAcceso, Puertas, NumTarjetas, Tipo _
                                                , NumSerie, Version, FechaBateria, Bateria)
            Select Case res
                Case 0, 2
                    ' The text comes from row 251 and the caption from row 98.
                    MessageBox.Show(lanDs.Tables(0).Rows(251).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Case 1, 3, 4
                    MessageBox.Show(lanDs.Tables(0).Rows(252).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            End Select
        End If
    End Sub

#End Region
  
    Private Sub txtNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNum.TextChanged

    End Sub

    Private Sub txtNum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNum.Validated
        ' IsNumeric also accepts values such as "-1" or "2.5", so those pass this check. Only
        ' non-numeric text is reset to 1 and focus returned to the box.
        If Not IsNumeric(txtNum.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(93).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            txtNum.Text = 1
            txtNum.Focus()
        End If
    End Sub
#Region "Acciones para leer las tarjetas"

    ''' <summary>
    ''' Reads a card from reader 1 and shows its room, its type text and a battery message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim oClass As InterGH.clsPrincipal
        Dim res As Short

        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        oClass = New InterGH.clsPrincipal

        ' The card is read from reader 1.
        Dim lector As Short = 1
        Dim Tipo As Short
        Dim Regeneracion As Short
        Dim Numerador As Short
        Dim Habitacion As Short

        Dim c15 As String
        Dim Usuario As String 'modificado a string 31 -10 -07
        Dim Serie As String
        Dim Bateria As String
        Dim FechaBateria As String

        res = oClass.InterGH_LeeTarjeta(lector, Tipo, Regeneracion, Numerador, Serie, Habitacion _
                                   , c15, Usuario, FechaBateria, FechaBateria, Bateria)
        Select Case res
            Case 0, 2
                ' The room number is always written, but it is shown only when the card type is 1.
                txtNumHab.Text = Habitacion
                If Tipo <> 1 Then
                    lblHabLeida.Visible = False
                    txtNumHab.Visible = False
                Else
                    lblHabLeida.Visible = True
                    txtNumHab.Visible = True
                End If

                txtTipo.Text = traduceCard(Tipo)

                ' A Bateria value of "1" shows row 254. Any other value shows row 258, the same
                ' text traduceCard returns for an unknown type.
                If Bateria = "1" Then
                    txtValida.Text = lanDs.Tables(0).Rows(254).Item(idioma)
                Else
                    txtValida.Text = lanDs.Tables(0).Rows(258).Item(idioma)

                End If
            Case 1, 3, 4
                MessageBox.Show(lanDs.Tables(0).Rows(252).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)

        End Select
    End Sub
#End Region


    ''' <summary>
    ''' Maps card types 1 to 4 to language rows 253, 256, 255 and 257, so type 3 gives row 255. Any
    ''' other type falls back to row 258.
    ''' </summary>
    Function traduceCard(ByVal tipo As Short) As String


        Select Case tipo
            Case 1
                Return lanDs.Tables(0).Rows(253).Item(idioma)
            Case 2
                Return lanDs.Tables(0).Rows(256).Item(idioma)
            Case 3
                Return lanDs.Tables(0).Rows(255).Item(idioma)
            Case 4
                Return lanDs.Tables(0).Rows(257).Item(idioma)
            Case Else
                Return lanDs.Tables(0).Rows(258).Item(idioma)
        End Select
    End Function
End Class
