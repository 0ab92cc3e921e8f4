Option Strict Off
Option Explicit On
Partial Public Class frmDetalles
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDetalles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not compruebaPermisos(4) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            ' El mes en curso, el periodo de la encuesta.
            txtDesde.Text = New Date(Today.Year, Today.Month, 1).ToShortDateString
            txtHasta.Text = New Date(Today.Year, Today.Month, 1).AddMonths(1).AddDays(-1).ToShortDateString
            cargaDatos()
        End If
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(268).Item(idioma) & " - " & lanDs.Tables(0).Rows(273).Item(idioma)
        lblDesde.Text = lanDs.Tables(0).Rows(292).Item(idioma)
        lblHasta.Text = lanDs.Tables(0).Rows(293).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    ''' <summary>
    ''' Las cifras de la encuesta de ocupación hotelera del INE para el periodo (ambos días
    ''' incluidos): de los viajeros (PartesViajeros) de las estancias que lo tocan, por país de
    ''' residencia y, los residentes en España, por provincia, con su código del INE, los viajeros
    ''' entrados (su estancia empieza en el periodo) y las pernoctaciones (las noches de su estancia,
    ''' filas de DiasReservados, que caen en el periodo).
    ''' </summary>
    Public Sub cargaDatos()
        If Not IsDate(txtDesde.Text) OrElse Not IsDate(txtHasta.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(104).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim desde As Date = CDate(txtDesde.Text).Date
        Dim hasta As Date = CDate(txtHasta.Text).Date.AddDays(1)
        Dim tabla As New DataTable("Residencias")
        tabla.Columns.Add("Clave")
        tabla.Columns.Add("Codigo")
        tabla.Columns.Add("Residencia")
        tabla.Columns.Add("Viajeros", GetType(Long))
        tabla.Columns.Add("Pernoctaciones", GetType(Long))
        tabla.PrimaryKey = New DataColumn() {tabla.Columns("Clave")}

        criterio = "SELECT p.PaisRes, p.CodPais, p.Provincia, p.CodProvincia, r.FechaIn, " & _
            "(SELECT COUNT(*) FROM DiasReservados d WHERE d.NumReserva=r.ID AND d.DiaReservado>=? AND d.DiaReservado<?) AS Noches " & _
            "FROM PartesViajeros p INNER JOIN Reservas r ON r.ID=p.Reserva WHERE r.FechaIn<? AND r.FechaOut>?"
        actualiza(criterio, desde, hasta, hasta, desde)
        For Each viajero As DataRow In dbDataSet.Tables(0).Rows
            Dim codigo, residencia, clave As String
            ' Como frmParte, España se reconoce por su nombre.
            If UCase(viajero("PaisRes") & "") = "ESPAÑA" Then
                codigo = viajero("CodProvincia") & ""
                residencia = viajero("Provincia") & ""
                clave = "1"
            Else
                codigo = viajero("CodPais") & ""
                residencia = viajero("PaisRes") & ""
                clave = "2"
            End If
            ' Primero las provincias, luego los países, cada grupo por código.
            clave = clave & codigo & "|" & UCase(residencia)
            Dim fila As DataRow = tabla.Rows.Find(clave)
            If fila Is Nothing Then
                fila = tabla.NewRow
                fila("Clave") = clave
                fila("Codigo") = codigo
                fila("Residencia") = residencia
                fila("Viajeros") = 0
                fila("Pernoctaciones") = 0
                tabla.Rows.Add(fila)
            End If
            If viajero("FechaIn") >= desde Then fila("Viajeros") = fila("Viajeros") + 1
            fila("Pernoctaciones") = fila("Pernoctaciones") + viajero("Noches")
        Next
        tabla.AcceptChanges()
        tabla.DefaultView.Sort = "Clave"

        If dgLista.TableStyles.Count = 0 Then
            Dim estilo As New DataGridTableStyle
            estilo.MappingName = tabla.TableName
            columnaLista(estilo, "Codigo", 33, 60)
            columnaLista(estilo, "Residencia", 271, 180)
            columnaLista(estilo, "Viajeros", 296, 110)
            columnaLista(estilo, "Pernoctaciones", 297, 100)
            dgLista.TableStyles.Add(estilo)
        End If
        enlazaLista(dgLista, tabla)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        cargaDatos()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
