Option Strict Off
Option Explicit On
Partial Public Class frmStatus
    Dim listaConfigurada As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' El estado de cada habitación (Habitacion.Estado 0 a 3, los textos de frmRoom) y el cambio
    ''' del de la habitación elegida, p. ej. de sucia (3, al liberarla en frmReserva) a libre.
    ''' </summary>
    Private Sub frmStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(290).Item(idioma)
        lblNumero.Text = lanDs.Tables(0).Rows(28).Item(idioma)
        lblEstado.Text = lanDs.Tables(0).Rows(32).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    Public Sub cargaDatos()
        ' En el orden de los códigos de estado, como en frmRoom.
        cmbEstado.Items.Clear()
        cmbEstado.Items.Add(lanDs.Tables(0).Rows(172).Item(idioma))
        cmbEstado.Items.Add(lanDs.Tables(0).Rows(173).Item(idioma))
        cmbEstado.Items.Add(lanDs.Tables(0).Rows(280).Item(idioma))
        cmbEstado.Items.Add(lanDs.Tables(0).Rows(281).Item(idioma))
        actualizaLista()
    End Sub

    Public Sub actualizaLista()
        actualiza("SELECT Numero, Estado, UltimoCambio FROM Habitacion ORDER BY Numero")
        Dim ds As New DataSet
        ds.Tables.Add()
        ds.Tables(0).Columns.Add("No")
        ds.Tables(0).Columns.Add("Estado")
        ds.Tables(0).Columns.Add("UltimoCambio", GetType(Date))
        Dim fila As DataRow
        For i As Short = 0 To dbDataSet.Tables(0).Rows.Count - 1
            fila = ds.Tables(0).NewRow
            fila.Item("No") = dbDataSet.Tables(0).Rows(i).Item("Numero")
            fila.Item("Estado") = cmbEstado.Items.Item(dbDataSet.Tables(0).Rows(i).Item("Estado"))
            fila.Item("UltimoCambio") = dbDataSet.Tables(0).Rows(i).Item("UltimoCambio")
            ds.Tables(0).Rows.Add(fila)
        Next
        ds.AcceptChanges()
        enlazaLista(dgLista, ds.Tables(0))
        If listaConfigurada = False Then
            cfgLista(ds.Tables(0).ToString)
            listaConfigurada = True
        End If
        muestraHab()
    End Sub

    Public Sub cfgLista(ByVal tabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = tabla
        columnaLista(estilo, "No", 28, 50)
        columnaLista(estilo, "Estado", 32, 90)
        columnaLista(estilo, "UltimoCambio", 69, 80, "d")
        dgLista.TableStyles.Add(estilo)
    End Sub

    Private Sub muestraHab()
        If CType(dgLista.DataSource, DataTable).Rows.Count = 0 Then Exit Sub
        Dim fila As Integer = dgLista.CurrentCell.RowNumber
        txtNumero.Text = dgLista.Item(fila, 0)
        cmbEstado.Text = dgLista.Item(fila, 1)
    End Sub

    Private Sub dgLista_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLista.CurrentCellChanged
        muestraHab()
    End Sub

    ''' <summary>
    ''' Guarda el estado elegido para la habitación de txtNumero, con la fecha del cambio como
    ''' btnLibera de frmReserva.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Len(txtNumero.Text) = 0 Then Exit Sub
        Dim fila As Integer = dgLista.CurrentCell.RowNumber
        Ejecomand("UPDATE Habitacion SET Estado=?, UltimoCambio=? WHERE Numero=?", cmbEstado.SelectedIndex, Today, txtNumero.Text)
        actualizaLista()
        dgLista.CurrentCell = New DataGridCell(fila, 0)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
