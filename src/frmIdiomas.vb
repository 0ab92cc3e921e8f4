' Lets the user pick the interface language held in the shared idioma code. Load saves the current
' code, sets captions from the lanDs translation table and checks the radio button for that code.
' Each radio button's CheckedChanged handler then overwrites idioma with its own two-letter code.
' OK stores that code in the Language field of the config XML file, and Cancel puts the saved code
' back. Button1 rebuilds lanDs from an Access database and rewrites the langDef XML.
Imports System.Data.OleDb
Public Class frmIdiomas
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set in Load before any radio button is checked, so it keeps the code in force when the form
    ''' opened, even though checking a button in Load fires its handler.
    ''' </summary>
    Dim idiomaAnterior As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub


#End Region

    ''' <summary>
    ''' idioma goes back to the language the form opened with, so a language clicked before
    ''' cancelling is discarded.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        idioma = idiomaAnterior
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub frmIdiomas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before the Select Case below, because checking a radio button there runs a
        ' handler that writes idioma.
        idiomaAnterior = idioma
        ' Rows are fixed positions in the first table, and the column is named by the current
        ' code, so every code a radio button can store must exist as a column of lanDs.Tables(0)
        ' or Item throws.
        Me.Text = lanDs.Tables(0).Rows(87).Item(idioma)
        rbtUk.Text = lanDs.Tables(0).Rows(137).Item(idioma)
        ' A code with no matching case leaves every button unchecked, and idioma keeps its value
        ' until the user clicks one.
        Select Case idioma
            Case "ES"
                rbtEspanol.Checked = True
            Case "EN"
                rbtIngles.Checked = True
            Case "UK"
                rbtUk.Checked = True
            Case "RU"
                rbtRumano.Checked = True
            Case "HU"
                rbtHungaro.Checked = True
            Case "RS"
                rbtRuso.Checked = True
            Case "LV"
                rbtLetonio.Checked = True
            Case "LT"
                rbtLituano.Checked = True
            Case "SK"
                rbtSlovako.Checked = True
            Case "PT"
                rbtPortugal.Checked = True
            Case "FR"
                RbtFrancia.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' lanDs takes whatever dataset Conectar leaves in dbDataSet after querying idioma.mdb next to
    ''' the executable, and that table is then saved as XML to langDef.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sSql As String
        sSql = "SELECT * FROM idioma"
        Conectar(Application.StartupPath & "\idioma.mdb", sSql)
        lanDs = dbDataSet
        lanDs.WriteXml(langDef)
    End Sub

    ''' <summary>
    ''' Each radio handler's code matches the Load Select Case: for example rbtRuso stores "RS"
    ''' while rbtRumano stores "RU", so reopening the form checks the same button.
    ''' </summary>
    Private Sub rbtEspanol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtEspanol.CheckedChanged
        idioma = "ES"
    End Sub

    Private Sub rbtIngles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtIngles.CheckedChanged
        idioma = "EN"
    End Sub

    ''' <summary>
    ''' cfgFile is appended to StartupPath with no separator added, so it must supply its own. Only
    ''' the Language column of the first row of the first table is changed before the whole file is
    ''' rewritten.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim cfgDs As New DataSet
        cfgDs.ReadXml(Application.StartupPath & cfgFile)
        cfgDs.Tables(0).Rows(0)("Language") = idioma
        cfgDs.Tables(0).AcceptChanges()
        cfgDs.AcceptChanges()
        cfgDs.WriteXml(Application.StartupPath & cfgFile)
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtRumano.CheckedChanged
        idioma = "RU"
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtUk.CheckedChanged
        idioma = "UK"
    End Sub

    Private Sub RadioButton1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtRuso.CheckedChanged
        idioma = "RS"
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

    End Sub

    Private Sub rbtHungaro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtHungaro.CheckedChanged
        idioma = "HU"
    End Sub

    Private Sub rbtLetonio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtLetonio.CheckedChanged
        idioma = "LV"
    End Sub

    Private Sub rbtLituano_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtLituano.CheckedChanged
        idioma = "LT"
    End Sub

    Private Sub rbtSlovako_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSlovako.CheckedChanged
        idioma = "SK"
    End Sub

    Private Sub rbtPortugal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPortugal.CheckedChanged
        idioma = "PT"
    End Sub

    Private Sub RbtFrancia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtFrancia.CheckedChanged
        idioma = "FR"
    End Sub

End Class
