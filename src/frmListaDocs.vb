Option Strict Off
Option Explicit On
Partial Public Class frmListaDocs
    Dim listaConfigurada As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' tipoLista 10 lista las facturas (CabFras tipodoc 0) y 12 las proformas (tipodoc 1); solo
    ''' las proformas se empiezan desde aquí.
    ''' </summary>
    Private Sub frmListaDocs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RellenaIdioma()
        cargaDatos()
    End Sub

    Public Sub RellenaIdioma()
        If tipoLista = 12 Then
            Me.Text = lanDs.Tables(0).Rows(262).Item(idioma)
        Else
            Me.Text = lanDs.Tables(0).Rows(8).Item(idioma)
        End If
        cmdAdd.Visible = (tipoLista = 12)
        cmdAdd.Text = lanDs.Tables(0).Rows(289).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    ''' <summary>
    ''' Lee la lista según tipoLista, que frmdoc vuelve a poner al cerrarse (las búsquedas que
    ''' abre lo cambian).
    ''' </summary>
    Public Sub cargaDatos()
        actualiza("SELECT Numero, TextoSerie, Fecha, NomHuesped, ImporteIVAincl FROM CabFras WHERE TipoDoc=? ORDER BY TextoSerie, Numero", tipoDocumento())
        enlazaLista(dgLista, dbDataSet.Tables(0))
        If listaConfigurada = False Then
            cfgLista(dbDataSet.Tables(0).ToString)
            listaConfigurada = True
        End If
    End Sub

    Private Function tipoDocumento() As Short
        If tipoLista = 12 Then Return 1
        Return 0
    End Function

    Public Sub cfgLista(ByVal tabla As String)
        Dim estilo As New DataGridTableStyle
        estilo.MappingName = tabla
        columnaLista(estilo, "Numero", 28, 60)
        columnaLista(estilo, "TextoSerie", 43, 40)
        columnaLista(estilo, "Fecha", 69, 80, "d")
        columnaLista(estilo, "NomHuesped", 20, 150)
        columnaLista(estilo, "ImporteIVAincl", 125, 90, "0.00")
        dgLista.TableStyles.Add(estilo)
        dobleClicLista(estilo, AddressOf dgLista_DoubleClick)
    End Sub

    Private Sub abreDoc(ByVal numero As String, ByVal serie As String)
        Dim doc As New frmdoc
        doc.DatoAMostrar = numero
        doc.SerieAMostrar = serie
        doc.tipoDoc = tipoDocumento()
        doc.ShowDialog()
        cargaDatos()
    End Sub

    Private Sub eligeFila()
        If CType(dgLista.DataSource, DataTable).Rows.Count = 0 Then Exit Sub
        Dim fila As Integer = dgLista.CurrentCell.RowNumber
        abreDoc(CStr(dgLista.Item(fila, 0)), CStr(dgLista.Item(fila, 1)))
    End Sub

    Private Sub dgLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLista.DoubleClick
        eligeFila()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        eligeFila()
    End Sub

    ''' <summary>
    ''' Una proforma nueva toma el próximo número de proforma y la serie de las ofertas; frmdoc
    ''' la guarda y sube el contador cuando se le pone el cliente.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        actualiza("SELECT numOfertas FROM Contadores")
        abreDoc(CStr(dbDataSet.Tables(0).Rows(0).Item("numOfertas")), Lee_cfg("SerieOferta"))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
