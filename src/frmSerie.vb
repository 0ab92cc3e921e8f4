Option Strict Off
Option Explicit On
''' <summary>
''' Elección de la serie de una factura: pone tipoSerie a 0 (CFG.SerieFactura) o 1
''' (CFG.SerieFactura2); cerrada sin elegir (cmdCancel) lo deja en -1.
''' </summary>
Partial Public Class frmSerie
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmSerie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tipoSerie = -1
        RellenaIdioma()
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(43).Item(idioma)
        btnSerie1.Text = lanDs.Tables(0).Rows(43).Item(idioma) & " " & Lee_cfg("SerieFactura")
        btnSerie2.Text = lanDs.Tables(0).Rows(43).Item(idioma) & " " & Lee_cfg("SerieFactura2")
    End Sub

    Private Sub btnSerie1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerie1.Click
        tipoSerie = 0
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnSerie2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerie2.Click
        tipoSerie = 1
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
