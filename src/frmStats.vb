Option Strict Off
Option Explicit On
Partial Public Class frmStats
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmStats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not compruebaPermisos(4) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            txtAnio.Text = CStr(Today.Year)
            cargaDatos()
        End If
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(268).Item(idioma) & " - " & lanDs.Tables(0).Rows(219).Item(idioma)
        lblAnio.Text = lanDs.Tables(0).Rows(294).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    ''' <summary>
    ''' Una fila por mes del año: las noches de habitación reservadas (filas de DiasReservados),
    ''' la ocupación (esas noches sobre las habitaciones dadas de alta por los días del mes) y lo
    ''' facturado en el mes (CabFras de tipodoc 0: base e importe con IVA).
    ''' </summary>
    Public Sub cargaDatos()
        If Not IsNumeric(txtAnio.Text) OrElse Val(txtAnio.Text) < 1 OrElse Val(txtAnio.Text) > 9998 Then
            MessageBox.Show(lanDs.Tables(0).Rows(108).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim anio As Integer = CInt(Val(txtAnio.Text))
        Dim tabla As New DataTable("Meses")
        tabla.Columns.Add("Mes")
        tabla.Columns.Add("Noches", GetType(Long))
        tabla.Columns.Add("Ocupacion", GetType(Double))
        tabla.Columns.Add("Importe", GetType(Double))
        tabla.Columns.Add("ImporteIVAincl", GetType(Double))

        actualiza("SELECT COUNT(*) FROM Habitacion")
        Dim habitaciones As Long = dbDataSet.Tables(0).Rows(0).Item(0)
        For mes As Integer = 1 To 12
            Dim desde As New Date(anio, mes, 1)
            Dim hasta As Date = desde.AddMonths(1)
            Dim fila As DataRow = tabla.NewRow
            fila("Mes") = nombreMes(mes)
            actualiza("SELECT COUNT(*) FROM DiasReservados WHERE DiaReservado>=? AND DiaReservado<?", desde, hasta)
            fila("Noches") = dbDataSet.Tables(0).Rows(0).Item(0)
            fila("Ocupacion") = 0
            If habitaciones > 0 Then fila("Ocupacion") = fila("Noches") * 100 / (habitaciones * Date.DaysInMonth(anio, mes))
            actualiza("SELECT TOTAL(Importe), TOTAL(ImporteIVAincl) FROM CabFras WHERE TipoDoc=0 AND Fecha>=? AND Fecha<?", desde, hasta)
            fila("Importe") = dbDataSet.Tables(0).Rows(0).Item(0)
            fila("ImporteIVAincl") = dbDataSet.Tables(0).Rows(0).Item(1)
            tabla.Rows.Add(fila)
        Next
        tabla.AcceptChanges()

        If dgLista.TableStyles.Count = 0 Then
            Dim estilo As New DataGridTableStyle
            estilo.MappingName = tabla.TableName
            columnaLista(estilo, "Mes", 286, 100)
            columnaLista(estilo, "Noches", 61, 60)
            columnaLista(estilo, "Ocupacion", 295, 80, "0.0")
            columnaLista(estilo, "Importe", 71, 100, "0.00")
            columnaLista(estilo, "ImporteIVAincl", 125, 100, "0.00")
            dgLista.TableStyles.Add(estilo)
        End If
        dgLista.DataSource = tabla
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        cargaDatos()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
