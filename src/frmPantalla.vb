Option Strict Off
Option Explicit On
Partial Public Class frmPantalla
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmPantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If compruebaPermisos(1) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            RellenaIdioma()
            txtHabxPag.Text = Lee_cfg("habxpag")
        End If
    End Sub
    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(277).Item(idioma)
        lblHabxPag.Text = lanDs.Tables(0).Rows(285).Item(idioma)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim mRow As DataRow

        If compruebaCampos(Me) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' frmPlanning divides by the rooms per page, so it takes a whole number from 1 up.
        If IsNumeric(txtHabxPag.Text) = False OrElse Val(txtHabxPag.Text) < 1 Then
            MessageBox.Show(lanDs.Tables(0).Rows(108).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Only habxpag is given a value, so the save leaves the rest of CFG as it is.
        actualiza("SELECT * FROM CFG WHERE id=1")
        mRow = dbDataSet.Tables(0).NewRow
        mRow.Item("habxpag") = Val(txtHabxPag.Text)
        guardar_datos(mRow, ruta, "SELECT * FROM CFG WHERE id=1", "MODIFICA")
        If todoOk = True Then
            Me.Hide()
            Me.Close()
        End If
    End Sub
End Class
