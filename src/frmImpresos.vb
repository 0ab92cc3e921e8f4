' Guards a print-options screen behind permission 4 and opens the chosen listing as a modal
' dialog. On load, a failed permission check shows a localized message and closes the form.
' Otherwise the title and six radio buttons are labelled from the language table column selected
' by idioma, and the first option is preselected. OK opens the dialog for whichever option is
' checked, assigning the shared tipoLista first for every option except the first. Cancel hides
' and closes the form.
Partial Public Class frmImpresos

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub


    Private Sub frmImpresos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '// Miramos si el usuario tiene permisos para acceder a esta pantalla.
        If Not compruebaPermisos(4) Then
            ' The message body joins two language rows with a line break, and a third row supplies
            ' the caption; the form closes once it is dismissed.
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            rellenaIdiomas()
        End If

    End Sub

    Sub rellenaIdiomas()
        Me.Text = lanDs.Tables(0).Rows(156).Item(idioma)
        rb1.Text = lanDs.Tables(0).Rows(217).Item(idioma)
        rb2.Text = lanDs.Tables(0).Rows(158).Item(idioma)
        rb3.Text = lanDs.Tables(0).Rows(13).Item(idioma)
        rb4.Text = lanDs.Tables(0).Rows(14).Item(idioma)
        rb5.Text = lanDs.Tables(0).Rows(157).Item(idioma)
        rb6.Text = lanDs.Tables(0).Rows(225).Item(idioma)
        ' Preselecting the first option means OK opens a dialog even if the user changes nothing.
        rb1.Checked = True
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Select Case True runs only the first branch whose radio button is checked; the first
        ' branch leaves tipoLista unchanged.
        Select Case True
            Case rb1.Checked
                Dim frmlista As New frmDisponibilidad
                frmlista.ShowDialog()
            Case rb2.Checked
                Dim frmlista As New frmListaTipo
                tipoLista = 4
                frmlista.ShowDialog()
            Case rb3.Checked
                ' The last four options open the same form and differ only in the tipoLista value
                ' (6 to 9) assigned before it is shown.
                Dim frmlista As New frmListaImpreso
                tipoLista = 6
                frmlista.ShowDialog()

            Case rb4.Checked
                Dim frmlista As New frmListaImpreso
                tipoLista = 7
                frmlista.ShowDialog()

            Case rb5.Checked
                Dim frmlista As New frmListaImpreso
                tipoLista = 8
                frmlista.ShowDialog()

            Case rb6.Checked
                Dim frmlista As New frmListaImpreso
                tipoLista = 9
                frmlista.ShowDialog()
        End Select

    End Sub

    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged

    End Sub
End Class
