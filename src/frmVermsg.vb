Option Strict Off
Option Explicit On
Partial Public Class frmVermsg
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Los mensajes que frmmsg dejó para la reserva xReserva; el de la fila elegida se lee entero
    ''' en txtMsg.
    ''' </summary>
    Private Sub frmVermsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(154).Item(idioma) & " - " & lanDs.Tables(0).Rows(9).Item(idioma) & " " & xReserva
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    Public Sub cargaDatos()
        Dim tabla As DataTable = leeTabla("SELECT Fecha, Hora, Mensaje FROM Mensajes WHERE Reserva=? ORDER BY id", xReserva)
        enlazaLista(dgLista, tabla)
        cfgLista(tabla.ToString)
        muestraMensaje()
    End Sub

    Public Sub cfgLista(ByVal tabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = tabla
        columnaLista(estilo, "Fecha", 69, 80, "d")
        columnaLista(estilo, "Hora", 155, 50)
        columnaLista(estilo, "Mensaje", 154, 290)
        dgLista.TableStyles.Add(estilo)
    End Sub

    Private Sub muestraMensaje()
        If CType(dgLista.DataSource, DataTable).Rows.Count = 0 Then Exit Sub
        txtMsg.Text = dgLista.Item(dgLista.CurrentCell.RowNumber, 2)
    End Sub

    Private Sub dgLista_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLista.CurrentCellChanged
        muestraMensaje()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
