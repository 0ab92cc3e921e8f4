Option Strict Off
Option Explicit On
Partial Public Class frmListaTipo
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lista de la que se elige según tipoLista: 3 habitaciones, 4 clientes, 5 cargos, 6 formas de
    ''' pago. Al elegir una fila deja en DatoBusqueda su clave (en clientes "id;cif") y se cierra;
    ''' cerrada sin elegir, DatoBusqueda queda como estaba (vacío).
    ''' </summary>
    Private Sub frmListaTipo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        Select Case tipoLista
            Case 3
                Me.Text = lanDs.Tables(0).Rows(2).Item(idioma)
            Case 4
                Me.Text = lanDs.Tables(0).Rows(158).Item(idioma)
            Case 5
                Me.Text = lanDs.Tables(0).Rows(12).Item(idioma)
            Case 6
                Me.Text = lanDs.Tables(0).Rows(167).Item(idioma)
        End Select
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    Public Sub cargaDatos()
        Select Case tipoLista
            Case 3
                criterio = "SELECT Habitacion.Numero, Habitacion.Planta, TipoHab.Descripcion FROM Habitacion LEFT JOIN TipoHab ON TipoHab.id=Habitacion.TipoHab ORDER BY Habitacion.Numero"
            Case 4
                criterio = "SELECT ID, CIF, Nombre, Apellidos FROM Clientes ORDER BY Apellidos, Nombre"
            Case 5
                criterio = "SELECT id, Codigo, Nombre, Precio FROM Cargos ORDER BY Codigo"
            Case Else
                criterio = "SELECT codigo, Descripcion FROM FormaPago ORDER BY codigo"
        End Select
        Dim tabla As DataTable = leeTabla(criterio)
        enlazaLista(dgLista, tabla)
        cfgLista(tabla.ToString)
    End Sub

    Public Sub cfgLista(ByVal tabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = tabla
        Select Case tipoLista
            Case 3
                columnaLista(estilo, "Numero", 28, 60)
                columnaLista(estilo, "Planta", 29, 60)
                columnaLista(estilo, "Descripcion", 31, 180)
            Case 4
                columnaLista(estilo, "ID", 41, 40)
                columnaLista(estilo, "CIF", 62, 80)
                columnaLista(estilo, "Nombre", 20, 100)
                columnaLista(estilo, "Apellidos", 63, 160)
            Case 5
                columnaLista(estilo, "id", 41, 40)
                columnaLista(estilo, "Codigo", 33, 70)
                columnaLista(estilo, "Nombre", 34, 200)
                columnaLista(estilo, "Precio", 89, 70, "0.00")
            Case Else
                columnaLista(estilo, "codigo", 33, 60)
                columnaLista(estilo, "Descripcion", 34, 240)
        End Select
        dgLista.TableStyles.Add(estilo)
        dobleClicLista(estilo, AddressOf dgLista_DoubleClick)
    End Sub

    ''' <summary>
    ''' La columna 0 es la clave de cada lista; en clientes la 1 es el CIF.
    ''' </summary>
    Private Sub eligeFila()
        If CType(dgLista.DataSource, DataTable).Rows.Count = 0 Then Exit Sub
        Dim fila As Integer = dgLista.CurrentCell.RowNumber
        If tipoLista = 4 Then
            DatoBusqueda = dgLista.Item(fila, 0) & ";" & dgLista.Item(fila, 1)
        Else
            DatoBusqueda = CStr(dgLista.Item(fila, 0))
        End If
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub dgLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLista.DoubleClick
        eligeFila()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        eligeFila()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
