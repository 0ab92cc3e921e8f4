Option Strict Off
Option Explicit On

''' <summary>
''' Usuarios del programa: nombre, contraseña y los permisos que lee compruebaPermisos (un
''' carácter por permiso, "1" lo concede).
''' </summary>
Public Class frmUsers
    Dim listaConfigurada As Boolean = False

    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If compruebaPermisos(1) = False Then
            Dim mens As String = lanDs.Tables(0).Rows(213).Item(idioma) & vbLf & vbCr & lanDs.Tables(0).Rows(214).Item(idioma)
            MessageBox.Show(mens, lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Me.Close()
            Me.Hide()
        Else
            borraFicha(Me)
            RellenaIdioma()
            actualizaLista()
        End If
    End Sub

    Public Sub RellenaIdioma()
        Me.Text = lanDs.Tables(0).Rows(188).Item(idioma)
        lblNumero.Text = lanDs.Tables(0).Rows(41).Item(idioma)
        lblNombre.Text = lanDs.Tables(0).Rows(188).Item(idioma)
        lblPassword.Text = lanDs.Tables(0).Rows(189).Item(idioma)
        grpPermisos.Text = lanDs.Tables(0).Rows(284).Item(idioma)
        chkPermiso1.Text = lanDs.Tables(0).Rows(165).Item(idioma)
        chkPermiso3.Text = lanDs.Tables(0).Rows(148).Item(idioma)
        chkPermiso4.Text = lanDs.Tables(0).Rows(156).Item(idioma)
        chkPermiso5.Text = lanDs.Tables(0).Rows(101).Item(idioma) & " / " & lanDs.Tables(0).Rows(243).Item(idioma)
        chkPermiso6.Text = lanDs.Tables(0).Rows(6).Item(idioma)
    End Sub

    Public Sub actualizaLista()
        criterio = "SELECT id, nombre FROM Usuarios"
        actualiza(criterio)
        ListaUsu.DataSource = dbDataSet.Tables(0)
        If listaConfigurada = False Then
            cfgLista(dbDataSet.Tables(0).ToString)
            listaConfigurada = True
        End If
        If dbDataSet.Tables(0).Rows.Count > 0 Then RellenaUsuario(ListaUsu.Item(0, 0))
    End Sub

    Public Sub cfgLista(ByVal tabla As String)
        Dim cfgCol As DataGridTextBoxColumn
        Dim mStyle As New DataGridTableStyle
        mStyle.MappingName = tabla
        mStyle.ColumnHeadersVisible = False
        cfgCol = New DataGridTextBoxColumn
        With cfgCol
            .MappingName = "id"
            .Width = 25
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(cfgCol)
        cfgCol = New DataGridTextBoxColumn
        With cfgCol
            .MappingName = "nombre"
            .Width = 140
            .ReadOnly = True
        End With
        mStyle.GridColumnStyles.Add(cfgCol)
        ListaUsu.TableStyles.Add(mStyle)
    End Sub

    Public Sub RellenaUsuario(ByVal idUsuario As String)
        actualiza("SELECT * FROM Usuarios WHERE id=?", Val(idUsuario))
        Dim fila As DataRow = dbDataSet.Tables(0).Rows(0)
        txtNumero.Text = fila.Item("id")
        txtNombre.Text = fila.Item("nombre")
        txtPassword.Text = fila.Item("password")
        Dim p As String = fila.Item("permisos")
        chkPermiso1.Checked = Mid(p, 1, 1) = "1"
        chkPermiso3.Checked = Mid(p, 3, 1) = "1"
        chkPermiso4.Checked = Mid(p, 4, 1) = "1"
        chkPermiso5.Checked = Mid(p, 5, 1) = "1"
        chkPermiso6.Checked = Mid(p, 6, 1) = "1"
    End Sub

    Private Function marca(ByVal chk As CheckBox) As String
        Return IIf(chk.Checked, "1", "0")
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim mRow As DataRow
        If Len(txtNombre.Text) = 0 Then
            MessageBox.Show(lanDs.Tables(0).Rows(102).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        actualiza("SELECT * FROM Usuarios WHERE id=?", Val(txtNumero.Text))
        mRow = dbDataSet.Tables(0).NewRow
        mRow.Item("nombre") = txtNombre.Text
        mRow.Item("password") = txtPassword.Text
        mRow.Item("permisos") = marca(chkPermiso1) & "0" & marca(chkPermiso3) & marca(chkPermiso4) & marca(chkPermiso5) & marca(chkPermiso6) & "00"
        ' Un usuario nuevo no tiene número hasta que se guarda.
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            guardar_datos(mRow, ruta, "SELECT * FROM Usuarios WHERE id=" & Val(txtNumero.Text), "MODIFICA")
        Else
            guardar_datos(mRow, ruta, "SELECT * FROM Usuarios", "NUEVO")
        End If
        If todoOk Then actualizaLista()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        borraFicha(Me)
        txtNumero.Text = ""
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
            Exit Sub
        End If
        If MessageBox.Show(lanDs.Tables(0).Rows(100).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Form1 lee el primer usuario al arrancar: el último no se borra.
            actualiza("SELECT id FROM Usuarios")
            If dbDataSet.Tables(0).Rows.Count > 1 Then
                Ejecomand("DELETE FROM Usuarios WHERE id=?", Val(txtNumero.Text))
                actualizaLista()
            End If
        End If
    End Sub

    Private Sub ListaUsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaUsu.Click
        RellenaUsuario(ListaUsu.Item(ListaUsu.CurrentCell.RowNumber, 0))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub
End Class
