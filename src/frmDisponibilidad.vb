Option Strict Off
Option Explicit On
Partial Public Class frmDisponibilidad
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDisponibilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not compruebaPermisos(4) Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            txtDesde.Text = Today.ToShortDateString
            txtHasta.Text = Today.AddDays(1).ToShortDateString
            cargaDatos()
        End If
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(217).Item(idioma)
        lblDesde.Text = lanDs.Tables(0).Rows(59).Item(idioma)
        lblHasta.Text = lanDs.Tables(0).Rows(60).Item(idioma)
        cmdOk.Text = lanDs.Tables(0).Rows(287).Item(idioma)
        cmdCancel.Text = lanDs.Tables(0).Rows(5).Item(idioma)
    End Sub

    ''' <summary>
    ''' Las habitaciones libres todas las noches de la entrada a la salida (buscaHabDisponibles,
    ''' sin quitar ninguna).
    ''' </summary>
    Public Sub cargaDatos()
        ' Como en la reserva, la salida ha de ser posterior a la entrada.
        If Not IsDate(txtDesde.Text) OrElse Not IsDate(txtHasta.Text) OrElse CDate(txtHasta.Text) <= CDate(txtDesde.Text) Then
            MessageBox.Show(lanDs.Tables(0).Rows(104).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim ds As DataSet = buscaHabDisponibles(CDate(txtDesde.Text), CDate(txtHasta.Text), "")
        If dgLista.TableStyles.Count = 0 Then
            Dim estilo As New DataGridTableStyle
            estilo.MappingName = ds.Tables(0).TableName
            columnaLista(estilo, "Numero", 58, 80)
            columnaLista(estilo, "Tipo", 3, 200)
            dgLista.TableStyles.Add(estilo)
        End If
        enlazaLista(dgLista, ds.Tables(0))
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        cargaDatos()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
