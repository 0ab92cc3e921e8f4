Option Strict Off
Option Explicit On
Partial Public Class frmListaDatos
    ''' <summary>
    ''' Nombre de la tabla que el que llama enlaza a dgLista (las estancias de hoy en frmmsg: id,
    ''' NumHab, nombre, apellidos); el estilo de la lista se hace para ella.
    ''' </summary>
    Public nomTabla As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmListaDatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cfgLista(nomTabla)
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(157).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    Public Sub cfgLista(ByVal tabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = tabla
        columnaLista(estilo, "id", 9, 70)
        columnaLista(estilo, "NumHab", 58, 70)
        columnaLista(estilo, "nombre", 20, 110)
        columnaLista(estilo, "apellidos", 63, 170)
        dgLista.TableStyles.Add(estilo)
        dobleClicLista(estilo, AddressOf dgLista_DoubleClick)
    End Sub

    ''' <summary>
    ''' Deja la estancia elegida en xReserva, xHab, xNombre y xApellido y cierra.
    ''' </summary>
    Private Sub eligeFila()
        Dim fila As Integer = dgLista.CurrentCell.RowNumber
        xReserva = CStr(dgLista.Item(fila, 0))
        xHab = CStr(dgLista.Item(fila, 1))
        xNombre = CStr(dgLista.Item(fila, 2))
        xApellido = CStr(dgLista.Item(fila, 3))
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
