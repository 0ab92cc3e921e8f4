Option Strict Off
Option Explicit On
Partial Public Class frmListaImpreso
    ''' <summary>
    ''' El CIF del cliente cuyas estancias y facturas se listan (tipoLista 11).
    ''' </summary>
    Public IdCliente As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' tipoLista elige el listado: 6 entradas, 7 salidas, 8 clientes alojados y 9 sus cargos
    ''' pendientes, del día de txtFecha; 11 las estancias y facturas del cliente IdCliente, que
    ''' se abre desde su ficha.
    ''' </summary>
    Private Sub frmListaImpreso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If tipoLista <> 11 AndAlso Not compruebaPermisos(4) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            txtFecha.Text = Today.ToShortDateString
            cargaDatos()
        End If
    End Sub

    Public Sub RellenaIdioma()
        Select Case tipoLista
            Case 6
                Me.Text = lanDs.Tables(0).Rows(13).Item(idioma)
            Case 7
                Me.Text = lanDs.Tables(0).Rows(14).Item(idioma)
            Case 8
                Me.Text = lanDs.Tables(0).Rows(157).Item(idioma)
            Case 9
                Me.Text = lanDs.Tables(0).Rows(225).Item(idioma)
            Case Else
                Me.Text = lanDs.Tables(0).Rows(298).Item(idioma) & " " & xNombre & " " & xApellido
                lblFecha.Visible = False
                txtFecha.Visible = False
        End Select
        lblFecha.Text = lanDs.Tables(0).Rows(69).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(291).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    ''' <summary>
    ''' La reserva guarda el CIF del cliente; su nombre se toma de la primera ficha con ese CIF
    ''' (la reserva y el parte de viajeros pueden haber dado de alta la misma dos veces).
    ''' </summary>
    Public Sub cargaDatos()
        If tipoLista <> 11 AndAlso Not IsDate(txtFecha.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(104).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim dia As Date = Today
        If tipoLista <> 11 Then dia = CDate(txtFecha.Text).Date
        Dim tabla As DataTable
        Select Case tipoLista
            Case 6, 7, 8
                criterio = "SELECT r.ID, r.NumHab, c.Nombre, c.Apellidos, r.FechaIn, r.FechaOut, r.NumAdultos, r.NumNinos " & _
                    "FROM Reservas r LEFT JOIN Clientes c ON c.ID=(SELECT MIN(ID) FROM Clientes WHERE CIF=r.IDCliente) WHERE "
                If tipoLista = 6 Then
                    tabla = leeTabla(criterio & "r.FechaIn>=? AND r.FechaIn<? ORDER BY r.NumHab", dia, dia.AddDays(1))
                ElseIf tipoLista = 7 Then
                    tabla = leeTabla(criterio & "r.FechaOut>=? AND r.FechaOut<? ORDER BY r.NumHab", dia, dia.AddDays(1))
                Else
                    ' Alojado, como en el resto del programa: entrada <= día <= salida.
                    tabla = leeTabla(criterio & "r.FechaIn<? AND r.FechaOut>=? ORDER BY r.NumHab", dia.AddDays(1), dia)
                End If
            Case 9
                ' Los cargos de las reservas sin facturar de los alojados ese día; Importe lleva el IVA.
                tabla = leeTabla("SELECT l.Habitacion, l.Reserva, c.Nombre, c.Apellidos, l.Fecha, l.Descripcion, l.Cantidad, l.Importe " & _
                    "FROM LineasCargo l INNER JOIN Reservas r ON r.ID=l.Reserva LEFT JOIN Clientes c ON c.ID=(SELECT MIN(ID) FROM Clientes WHERE CIF=r.IDCliente) " & _
                    "WHERE r.Facturada=0 AND r.FechaIn<? AND r.FechaOut>=? ORDER BY l.Habitacion, l.Reserva, l.Fecha", dia.AddDays(1), dia)
                If tabla.Rows.Count > 0 Then
                    Dim total As DataRow = tabla.NewRow
                    total("Descripcion") = lanDs.Tables(0).Rows(302).Item(idioma)
                    total("Importe") = tabla.Compute("SUM(Importe)", "")
                    tabla.Rows.Add(total)
                End If
            Case Else
                tabla = New DataTable("Historial")
                tabla.Columns.Add("Tipo")
                tabla.Columns.Add("Numero")
                tabla.Columns.Add("NumHab", GetType(Long))
                tabla.Columns.Add("Fecha", GetType(Date))
                tabla.Columns.Add("FechaOut", GetType(Date))
                tabla.Columns.Add("Importe", GetType(Double))
                For Each r As DataRow In leeTabla("SELECT ID, NumHab, FechaIn, FechaOut FROM Reservas WHERE IDCliente=?", IdCliente).Rows
                    tabla.Rows.Add(lanDs.Tables(0).Rows(9).Item(idioma), r("ID"), r("NumHab"), r("FechaIn"), r("FechaOut"), DBNull.Value)
                Next
                For Each f As DataRow In leeTabla("SELECT TextoSerie, Numero, Fecha, ImporteIVAincl FROM CabFras WHERE CIFHuesped=? AND TipoDoc=0", IdCliente).Rows
                    tabla.Rows.Add(lanDs.Tables(0).Rows(86).Item(idioma), Trim(f("TextoSerie") & " " & f("Numero")), DBNull.Value, f("Fecha"), DBNull.Value, f("ImporteIVAincl"))
                Next
                tabla.DefaultView.Sort = "Fecha"
        End Select
        tabla.AcceptChanges()
        If dgLista.TableStyles.Count = 0 Then cfgLista(tabla.TableName)
        enlazaLista(dgLista, tabla)
    End Sub

    Public Sub cfgLista(ByVal nombreTabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = nombreTabla
        Select Case tipoLista
            Case 6, 7, 8
                columnaLista(estilo, "ID", 9, 60)
                columnaLista(estilo, "NumHab", 58, 75)
                columnaLista(estilo, "Nombre", 20, 100)
                columnaLista(estilo, "Apellidos", 63, 130)
                columnaLista(estilo, "FechaIn", 59, 90, "d")
                columnaLista(estilo, "FechaOut", 60, 90, "d")
                columnaLista(estilo, "NumAdultos", 146, 60)
                columnaLista(estilo, "NumNinos", 147, 50)
            Case 9
                columnaLista(estilo, "Habitacion", 58, 75)
                columnaLista(estilo, "Reserva", 9, 60)
                columnaLista(estilo, "Nombre", 20, 80)
                columnaLista(estilo, "Apellidos", 63, 110)
                columnaLista(estilo, "Fecha", 69, 75, "d")
                columnaLista(estilo, "Descripcion", 34, 130)
                columnaLista(estilo, "Cantidad", 88, 65, "0.##")
                columnaLista(estilo, "Importe", 125, 65, "0.00")
            Case Else
                columnaLista(estilo, "Tipo", 31, 90)
                columnaLista(estilo, "Numero", 28, 90)
                columnaLista(estilo, "NumHab", 58, 70)
                columnaLista(estilo, "Fecha", 69, 90, "d")
                columnaLista(estilo, "FechaOut", 60, 90, "d")
                columnaLista(estilo, "Importe", 125, 100, "0.00")
        End Select
        dgLista.TableStyles.Add(estilo)
    End Sub

    Private Sub txtFecha_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFecha.Validated
        If IsDate(txtFecha.Text) Then cargaDatos()
    End Sub

    ''' <summary>
    ''' Imprime la lista del día escrito, en PDF, y la abre.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim fecha As String = ""
        cargaDatos()
        If tipoLista <> 11 Then
            If Not IsDate(txtFecha.Text) Then Exit Sub
            fecha = CDate(txtFecha.Text).ToShortDateString
        End If
        imprimeLista(Me.Text, fecha, dgLista.DataSource, dgLista.TableStyles(0))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
