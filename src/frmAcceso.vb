Option Strict Off
Option Explicit On

''' <summary>
''' Entrada al programa: usuario y contraseña de la tabla Usuarios. Si se cierra sin entrar, el
''' programa termina.
''' </summary>
Public Class frmAcceso
    Dim dentro As Boolean = False

    Private Sub frmAcceso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = lanDs.Tables(0).Rows(282).Item(idioma)
        lblUsuario.Text = lanDs.Tables(0).Rows(188).Item(idioma)
        lblPassword.Text = lanDs.Tables(0).Rows(189).Item(idioma)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        actualiza("SELECT * FROM Usuarios WHERE nombre=? AND password=?", txtUsuario.Text, txtPassword.Text)
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            permisos = dbDataSet.Tables(0).Rows(0).Item("permisos")
            dentro = True
            Me.Close()
        Else
            MessageBox.Show(lanDs.Tables(0).Rows(283).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            txtPassword.Text = ""
            txtUsuario.Focus()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmAcceso_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not dentro Then End
    End Sub
End Class
