Option Strict Off
Option Explicit On
Partial Public Class frmTipoFormaPago
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Guards cfgLista so the table style is added only once, because actualizaLista runs again
    ''' after every save and delete.
    ''' </summary>
    Dim listaConfigurada As Boolean = False
    Private Sub frmTipoFormaPago_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If compruebaPermisos(1) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            borraFicha(Me)
            RellenaIdioma()
            actualizaLista()
        End If
    End Sub
    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(167).Item(idioma)
        lblNumero.Text = lanDs.Tables(0).Rows(33).Item(idioma)
        lblDes.Text = lanDs.Tables(0).Rows(34).Item(idioma)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
    Public Sub actualizaLista()
        actualiza("SELECT codigo, Descripcion FROM FormaPago")
        enlazaLista(ListaHab, dbDataSet.Tables(0))
        If listaConfigurada = False Then
            cfgLista(dbDataSet.Tables(0).ToString)
            listaConfigurada = True
        End If
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            RellenaForma(ListaHab.Item(0, 0))
        Else
            borraFicha(Me)
        End If
    End Sub
    Public Sub cfgLista(ByVal tabla As String)
        Dim columna As DataGridTextBoxColumn
        Dim mStyle As New DataGridTableStyle
        mStyle.MappingName = tabla
        mStyle.ColumnHeadersVisible = False
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "codigo"
            .HeaderText = lanDs.Tables(0).Rows(33).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 30
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        columna = New DataGridTextBoxColumn
        With columna
            .MappingName = "Descripcion"
            .HeaderText = lanDs.Tables(0).Rows(34).Item(idioma)
            .Alignment = HorizontalAlignment.Left
            .Width = 140
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(columna)
        ListaHab.TableStyles.Add(mStyle)
    End Sub
    Public Sub RellenaForma(ByVal codigo As String)
        actualiza("SELECT * FROM FormaPago WHERE codigo=?", Val(codigo))
        txtNumero.Text = dbDataSet.Tables(0).Rows(0).Item("codigo")
        txtDes.Text = dbDataSet.Tables(0).Rows(0).Item("Descripcion")
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim mRow As DataRow

        If compruebaCampos(Me) = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Loads the row of this code, if any, so NewRow gets the table's columns and the count
        ' tells an update from a new payment method.
        actualiza("SELECT * FROM FormaPago WHERE codigo=?", Val(txtNumero.Text))
        mRow = dbDataSet.Tables(0).NewRow
        mRow.Item("codigo") = Val(txtNumero.Text)
        mRow.Item("Descripcion") = txtDes.Text
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            guardar_datos(mRow, ruta, "SELECT * FROM FormaPago WHERE codigo=" & Val(txtNumero.Text), "MODIFICA")
        Else
            guardar_datos(mRow, ruta, "SELECT * FROM FormaPago", "NUEVO")
        End If
        If todoOk = True Then
            actualizaLista()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        borraFicha(Me)
        ' txtNumero is disabled: a new payment method takes the next code.
        txtNumero.Text = CStr(buscaUltimo("FormaPago", "codigo"))
        txtDes.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        If MessageBox.Show(lanDs.Tables(0).Rows(100).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Ejecomand("DELETE FROM FormaPago WHERE codigo=?", Val(txtNumero.Text))
            actualizaLista()
        End If
    End Sub

    Private Sub ListaHab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaHab.Click
        ' Column 0 is the code.
        RellenaForma(ListaHab.Item(ListaHab.CurrentCell.RowNumber, 0))
    End Sub
End Class
