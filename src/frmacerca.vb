Option Strict Off
Option Explicit On
Imports System.Data
Public Class frmacerca
	Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each visible caption is looked up in lanDs by a fixed row index, with the column chosen by
    ''' idioma, so the row numbers must stay in step with the language table.
    ''' </summary>
    Private Sub frmacerca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = lanDs.Tables(0).Rows(68)(idioma)
        lblRegCode.Text = lanDs.Tables(0).Rows(141)(idioma)
        Me.lblversion.Text = versionText
        ' The code reads dbDataSet right after this call, so it relies on actualiza filling
        ' dbDataSet.Tables(0) with the single Seg row that criterio selects.
        criterio = "SELECT * FROM Seg WHERE id=1"
        actualiza(criterio)
        ' lblReg keeps the stored registration code, and btnEmail_Click later compares the typed
        ' code against this label's text.
        lblReg.Text = dbDataSet.Tables(0).Rows(0).Item("codRegistro")
        ' When already registered, the entry box shows a localized text and both controls are
        ' disabled, so the registration path below cannot be started again.
        If dbDataSet.Tables(0).Rows(0).Item("registrado") = True Then
            txtReg.Text = lanDs.Tables(0).Rows(142)(idioma)
            txtReg.Enabled = False
            btnEmail.Enabled = False
        End If

    End Sub


    Private Sub linkWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWeb.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        Dim rw As DataRow
        Dim fechaAux As Date
        ' In demo mode only a notice is shown, and the form stays open.
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
        Else
            If txtReg.Enabled Then
                '==========================================================
                'verificamos codigo de reg
                criterio = "SELECT * FROM Seg WHERE id=1"
                ' The Seg row is reloaded so the copies below start from current values, not from
                ' what the form loaded.
                actualiza(criterio)
                ' A code that matches the stored registration code sends the activation data; any
                ' other code falls through to the fixed literal check further down.
                If Compara_codigo(lblReg.Text, txtReg.Text) Then
                    'el codigo es correcto
                    MessageBox.Show(lanDs.Tables(0).Rows(208)(idioma), lanDs.Tables(0).Rows(98)(idioma), MessageBoxButtons.OK)
                    'creamos fichero y mandamos por email
                    If DataSend("Activacion") = 1 Then
                        'modificamos la base y ponemos fecha de actualizacion
                        rw = dbDataSet.Tables(0).NewRow
                        ' guardar_datos receives a whole row, so every kept column is copied from
                        ' the loaded row, and only the flags below change.
                        rw.Item("ID") = dbDataSet.Tables(0).Rows(0).Item("id")
                        rw.Item("discoDuro") = dbDataSet.Tables(0).Rows(0).Item("discoDuro")
                        rw.Item("fechaInstalacion") = dbDataSet.Tables(0).Rows(0).Item("fechaInstalacion")
                        rw.Item("FECHANOTIFICACION") = dbDataSet.Tables(0).Rows(0).Item("FECHANOTIFICACION")
                        rw.Item("Limite") = dbDataSet.Tables(0).Rows(0).Item("Limite")
                        rw.Item("codRegistro") = dbDataSet.Tables(0).Rows(0).Item("codRegistro")
                        rw.Item("configurado") = True
                        rw.Item("registrado") = True
                        rw.Item("notificado") = False
                        criterio = "SELECT * FROM Seg WHERE ID=1"
                        guardar_datos(rw, ruta, criterio, "MODIFICA")
                        If todoOk = False Then
                            MessageBox.Show(lanDs.Tables(0).Rows(138)(idioma), lanDs.Tables(0).Rows(106)(idioma), MessageBoxButtons.OK)
                            End
                        End If
                    Else
                        ' If DataSend does not return 1, the application ends without saving any
                        ' flags.
                        MessageBox.Show(lanDs.Tables(0).Rows(210)(idioma), lanDs.Tables(0).Rows(106)(idioma), MessageBoxButtons.OK)
                        End
                    End If
                Else
                    'no es la activacion requerida,
                    'comprobamos si es codigo de expiracion
                    If (dbDataSet.Tables(0).Rows(0).Item("activado") = False) And (txtReg.Text = "107321") Then
                        'activamos la licencia
                        fechaAux = DateAdd(DateInterval.Day, 15, dbDataSet.Tables(0).Rows(0).Item("fechainstalacion"))
                        ' This row also sets activado, which makes the literal check fail on any
                        ' later attempt with the same code.
                        rw = dbDataSet.Tables(0).NewRow
                        rw.Item("ID") = dbDataSet.Tables(0).Rows(0).Item("id")
                        rw.Item("discoDuro") = dbDataSet.Tables(0).Rows(0).Item("discoDuro")
                        ' The stored installation date moves 15 days later, computed from the date
                        ' just loaded.
                        rw.Item("fechaInstalacion") = fechaAux
                        rw.Item("Limite") = dbDataSet.Tables(0).Rows(0).Item("Limite")
                        rw.Item("codRegistro") = dbDataSet.Tables(0).Rows(0).Item("codRegistro")
                        rw.Item("configurado") = True
                        rw.Item("registrado") = True
                        rw.Item("notificado") = False
                        rw.Item("activado") = True
                        criterio = "SELECT * FROM Seg WHERE ID=1"
                        guardar_datos(rw, ruta, criterio, "MODIFICA")
                        If todoOk = False Then
                            MessageBox.Show(lanDs.Tables(0).Rows(138)(idioma), lanDs.Tables(0).Rows(106)(idioma), MessageBoxButtons.OK)
                            End
                        End If
                    Else
                        ' A code that passes neither check ends the application.
                        MessageBox.Show(lanDs.Tables(0).Rows(145)(idioma), lanDs.Tables(0).Rows(106)(idioma), MessageBoxButtons.OK)
                        End
                    End If


                End If
            End If
            ' This is reached only after a successful save, because every failing branch above has
            ' already ended the program.
            Me.Hide()
            Me.Close()
        End If
    End Sub
End Class
