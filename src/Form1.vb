Option Strict Off
Option Explicit On

Imports InterGH

''' <summary>
''' Main window. Shows one tile group at a time and opens every other screen as a modal dialog,
''' so only one screen is open at a time.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Entry point. Windows Forms needs a single-threaded apartment for common dialogs and
    ''' clipboard access.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)

    End Sub

    ''' <summary>
    ''' Mono no libera los diálogos ni los mensajes al cerrarlos: los finaliza más tarde, o al
    ''' terminar el programa, y entonces recoloca su dueño desde el hilo del finalizador, lo que
    ''' termina el programa. Cada ventana modal pierde su dueño al cerrarse.
    ''' </summary>
    Private Shared Sub vigilaDialogos(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Modal Then
                RemoveHandler f.HandleDestroyed, AddressOf sinDueno
                AddHandler f.HandleDestroyed, AddressOf sinDueno
            End If
        Next
    End Sub

    Private Shared Sub sinDueno(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Form).Owner = Nothing
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The case numbers follow the order of ToolBar1.Buttons, where ToolBarButton2 comes
        ' first. Index 5 (ToolBarButton6) has no case and does nothing. Reordering the buttons
        ' in the designer changes which action each one runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 ' Salir
                End
            Case 1 ' crear Cliente
                MenuItem6_Click(Nothing, Nothing)
            Case 2 ' crear reserva
                MenuItem4_Click(Nothing, Nothing)
            Case 3 ' definir temporadas fechas
                MenuItem10_Click(Nothing, Nothing)
            Case 4 ' Cargos
                MenuItem7_Click(Nothing, Nothing)

        End Select
    End Sub

    Private Sub mnuSecHabita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecHabita.Click
        Dim frm As New frmRoom

        frm.ShowDialog()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim frm As New frmProducts

        frm.ShowDialog()
    End Sub

    Private Sub mnuSecTipoHab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecTipoHab.Click
        Dim frm As New frmTipoHab

        frm.ShowDialog()
    End Sub

    Private Sub mnuSecTipoCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecTipoCli.Click
        Dim frm As New frmTipoCli

        frm.ShowDialog()
    End Sub

    Private Sub mnuSecEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecEmpresa.Click

        Dim frm As New frmHotel

        frm.ShowDialog()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frm As New frmfacturacion

        frm.ShowDialog()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cfgDs As New DataSet

        RemoveHandler Application.Idle, AddressOf vigilaDialogos
        AddHandler Application.Idle, AddressOf vigilaDialogos

        ' buscamos los datos para la empresa
        posiciona(grupo1)
        ' The database path is set before any query. The later saves pass ruta explicitly.
        General.ruta = Application.StartupPath + "\elriRo.mdb"
        compruebaNuevasTablas()
        criterio = "SELECT * FROM CFG"
        actualiza(criterio)

        ' With an empty CFG table the designer title stays, xgestHotel and WiFi keep their
        ' defaults, and the key card tile refuses to open.
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            Me.Text = "elriRo.Net  -  " & dbDataSet.Tables(0).Rows(0)("Nombre")
            xgestHotel = dbDataSet.Tables(0).Rows(0)("Gesthotel")
            WiFi = dbDataSet.Tables(0).Rows(0)("wifi")
        End If

        dbDataSet.Dispose()

        ' buscamos el fichero de parametros del programa
        If IO.File.Exists(Application.StartupPath + cfgFile) Then
            cfgDs.ReadXml(Application.StartupPath + cfgFile)
            'leemos el idioma:
            idioma = cfgDs.Tables(0).Rows(0)("Language")
        Else
            cfgDs = crearDs()
            Dim dRow As DataRow
            dRow = cfgDs.Tables(0).NewRow
            dRow(0) = "ES"
            cfgDs.Tables(0).Rows.Add(dRow)
            cfgDs.AcceptChanges()
            cfgDs.WriteXml(Application.StartupPath + General.cfgFile)
            idioma = "ES"
        End If
        ' The language table must be loaded before traduceMenu and before any message box
        ' below, because they all read their text from lanDs by row number and idioma column.
        lanDs.ReadXml(langDef)
        traduceMenu()
        Dim dRow0 As DataRow
        Dim dRow1 As DataRow
        ' Keeps the label 200 px left of and 100 px above the window's bottom-right corner.
        ' Form1_Resize repeats this.
        lblPromo.Location = New Point(Me.Width - 200, Me.Height - 100)

        ' comprobamos la configuracion del programa
        criterio = "SELECT * FROM Seg WHERE id=1"
        actualiza(criterio)
        ' First start only: stores the disk id, today's date, a new registration code and
        ' Configurado = True. If the save fails, the application ends, so the Seg row stays
        ' unconfigured and the next start tries again.
        If dbDataSet.Tables(0).Rows(0)("Configurado") = False Then
            'Si no esta configura, actualizo
            dRow0 = dbDataSet.Tables(0).NewRow
            dRow0("ID") = 1
            dRow0("discoDuro") = lee_HD()
            ' Stored as today's date with no time part.
            dRow0("fechaInstalacion") = CDate(Today.ToShortDateString)
            dRow0("activado") = False
            dRow0("notificado") = False
            ' Limite is carried over from the existing row, not reset.
            dRow0("Limite") = dbDataSet.Tables(0).Rows(0)("Limite")
            dRow0("codRegistro") = genera_numero()
            dRow0("configurado") = True
            criterio = "SELECT * FROM Seg WHERE ID=1"
            guardar_datos(dRow0, ruta, criterio, "MODIFICA")
            If Not todoOk Then
                MessageBox.Show(lanDs.Tables(0).Rows(138).Item(idioma), lanDs.Tables(0).Rows(106).Item(idioma), MessageBoxButtons.OK)
                End
            End If

        End If
        ' Re-read so the checks below see the row as saved, including a first-start update.
        criterio = "SELECT * FROM Seg WHERE ID=1"
        actualiza(criterio)

        ' Binds the installation to the disk id. On a mismatch the message also shows the
        ' current lee_HD value and the application ends.
        If Not comprobando_hd() Then
            MessageBox.Show(lanDs.Tables(0).Rows(138).Item(idioma) & " - " & lee_HD(), lanDs.Tables(0).Rows(106).Item(idioma), MessageBoxButtons.OK)
            End
        End If
        limiteDemo = dbDataSet.Tables(0).Rows(0)("Limite")
        Dim diasTrans As Short
        ' Days past the 60-day mark since installation; positive only once that mark is
        ' passed. Example: 61 days after installation gives 1, 60 days gives 0.
        diasTrans = DateDiff(DateInterval.Day, dbDataSet.Tables(0).Rows(0)("fechainstalacion").adddays(60), Date.Today)
        ' The whole trial check is skipped when Limite is 3.
        If limiteDemo <> 3 Then
            ' Once notificado is True this branch is taken on every later start, whatever
            ' diasTrans or Registrado say.
            If ((dbDataSet.Tables(0).Rows(0)("Registrado") = False And diasTrans > 0) Or _
                (dbDataSet.Tables(0).Rows(0)("notificado") = True)) Then
                ' The row is rebuilt field by field for the MODIFICA save. Only activado
                ' (False) and notificado (True) change; the rest is copied from the current
                ' row.
                dRow1 = dbDataSet.Tables(0).NewRow
                dRow1("ID") = dbDataSet.Tables(0).Rows(0)("id")
                dRow1("discoDuro") = dbDataSet.Tables(0).Rows(0)("discoDuro")
                dRow1("fechaInstalacion") = dbDataSet.Tables(0).Rows(0)("fechaInstalacion")
                dRow1("activado") = False
                dRow1("Limite") = dbDataSet.Tables(0).Rows(0)("Limite")
                dRow1("codRegistro") = dbDataSet.Tables(0).Rows(0)("codRegistro")
                dRow1("configurado") = dbDataSet.Tables(0).Rows(0)("configurado")
                dRow1("notificado") = True
                criterio = "SELECT * FROM Seg WHERE ID=1"
                guardar_datos(dRow1, ruta, criterio, "MODIFICA")
                If Not todoOk Then
                    MessageBox.Show(lanDs.Tables(0).Rows(138).Item(idioma), lanDs.Tables(0).Rows(106).Item(idioma), MessageBoxButtons.OK)
                    End
                End If
                ' After this message and the about box the application always ends.
                MessageBox.Show(lanDs.Tables(0).Rows(139).Item(idioma), lanDs.Tables(0).Rows(106).Item(idioma), MessageBoxButtons.OK)
                ' Sacar el proceso de registro

                Dim frm As New frmAcerca

                frm.ShowDialog()
                End
            Else
                ' Same calculation with a 45-day mark. It only warns and start-up continues.
                ' Example: 50 days after installation gives 5 and shows the warning.
                diasTrans = DateDiff(DateInterval.Day, dbDataSet.Tables(0).Rows(0)("fechainstalacion").adddays(45), Date.Today)
                If ((dbDataSet.Tables(0).Rows(0)("Registrado") = False And diasTrans > 0) Or _
                    (dbDataSet.Tables(0).Rows(0)("notificado") = True)) Then
                    MessageBox.Show(lanDs.Tables(0).Rows(143).Item(idioma), lanDs.Tables(0).Rows(106).Item(idioma), MessageBoxButtons.OK)
                End If

            End If
        End If


        criterio = "SELECT * FROM USUARIOS"
        actualiza(criterio)
        ' The login dialog appears when there is more than one user or the first user has a
        ' password. Otherwise every permission flag is set to 1.
        If dbDataSet.Tables(0).Rows.Count > 1 Or dbDataSet.Tables(0).Rows(0)("password") <> "" Then

            'Comprobamos los usuarios definidos
            Dim frm As New frmAcceso
            frm.ShowDialog()

        Else
            permisos = "11111111"
        End If

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim frm As New frmPlanning

        frm.ShowDialog()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim frm As New frmCustomers

        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Re-centres whichever group is showing. posiciona leaves exactly one visible, and
    ''' grupo111 is the fallback when none of the others is. A new group must be added here and
    ''' to the hide list in posiciona.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        lblPromo.Location = New Point(Me.Width - 200, Me.Height - 100)
        If grupo1.Visible Then
            posiciona(grupo1)
        ElseIf Grupo11.Visible Then
            posiciona(Grupo11)
        ElseIf grupo12.Visible Then
            posiciona(grupo12)
        ElseIf grupo211.Visible Then
            posiciona(grupo211)
        ElseIf grupo121.Visible Then
            posiciona(grupo121)
        Else
            posiciona(grupo111)
        End If
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim frm As New frmMesesTmp
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim frm As New frmTemporada

        frm.ShowDialog()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim frm As New frmCargos

        ' The charges form starts cleared with only the room field editable. The date is fixed
        ' to today; code, quantity and price stay disabled until a room with a stay today is typed.
        borraFicha(frm)
        frm.txtHab.Enabled = True
        frm.txtFecha.Text = Today
        frm.txtFecha.Enabled = False
        frm.txtHab.Focus()
        frm.txtCodigo.Enabled = False
        frm.txtQty.Enabled = False
        frm.txtPrecio.Enabled = False
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim frm As New frmAcerca
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim frm As New frmListaImpreso
        ' tipoLista is shared state; it must be set before the dialog opens so the list form
        ' picks the right kind.
        tipoLista = 6
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim frm As New frmListaImpreso
        tipoLista = 7
        frm.ShowDialog()
    End Sub


    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim frm As New frmIdiomas

        frm.ShowDialog()
        ' Re-applies all texts, since the dialog may have changed idioma.
        traduceMenu()
    End Sub

    ''' <summary>
    ''' Each caption is a fixed row number of the language table, read from the column named by
    ''' idioma. Inserting or removing rows in that table shifts every caption after it. Several
    ''' controls share a row, such as 166 for all back tiles.
    ''' </summary>
    Sub traduceMenu()
        mnuPral1.Text = lanDs.Tables(0).Rows(0).Item(idioma)
        mnuSecEmpresa.Text = lanDs.Tables(0).Rows(1).Item(idioma)
        mnuSecHabita.Text = lanDs.Tables(0).Rows(2).Item(idioma)
        mnuSecTipoHab.Text = lanDs.Tables(0).Rows(3).Item(idioma)
        mnuSecTipoCli.Text = lanDs.Tables(0).Rows(4).Item(idioma)
        MenuItem16.Text = lanDs.Tables(0).Rows(87).Item(idioma)
        mnuSecSalir.Text = lanDs.Tables(0).Rows(5).Item(idioma)

        MenuItem1.Text = lanDs.Tables(0).Rows(6).Item(idioma)
        MenuItem2.Text = lanDs.Tables(0).Rows(7).Item(idioma)
        MenuItem3.Text = lanDs.Tables(0).Rows(8).Item(idioma)
        MenuItem4.Text = lanDs.Tables(0).Rows(9).Item(idioma)
        MenuItem6.Text = lanDs.Tables(0).Rows(10).Item(idioma)
        MenuItem5.Text = lanDs.Tables(0).Rows(11).Item(idioma)
        MenuItem7.Text = lanDs.Tables(0).Rows(12).Item(idioma)
        MenuItem13.Text = lanDs.Tables(0).Rows(13).Item(idioma)
        MenuItem14.Text = lanDs.Tables(0).Rows(14).Item(idioma)
        MenuItem8.Text = lanDs.Tables(0).Rows(15).Item(idioma)
        MenuItem9.Text = lanDs.Tables(0).Rows(15).Item(idioma)
        MenuItem10.Text = lanDs.Tables(0).Rows(16).Item(idioma)
        MenuItem17.Text = lanDs.Tables(0).Rows(140).Item(idioma)
        MenuItem18.Text = lanDs.Tables(0).Rows(140).Item(idioma)
        MenuItem19.Text = lanDs.Tables(0).Rows(148).Item(idioma)
        MenuItem11.Text = lanDs.Tables(0).Rows(17).Item(idioma)
        MenuItem12.Text = lanDs.Tables(0).Rows(68).Item(idioma)

        btnCfg.Text = lanDs.Tables(0).Rows(165).Item(idioma)
        btnGestion.Text = lanDs.Tables(0).Rows(6).Item(idioma)

        btnIdioma.Text = lanDs.Tables(0).Rows(87).Item(idioma)
        btnHotel.Text = lanDs.Tables(0).Rows(1).Item(idioma)
        btnTipoHab.Text = lanDs.Tables(0).Rows(3).Item(idioma)
        btnTipoCliente.Text = lanDs.Tables(0).Rows(4).Item(idioma)


        btnProd.Text = lanDs.Tables(0).Rows(7).Item(idioma)
        btnTemporada.Text = lanDs.Tables(0).Rows(15).Item(idioma)
        btnAtras11.Text = lanDs.Tables(0).Rows(166).Item(idioma)
        btnAtras111.Text = lanDs.Tables(0).Rows(166).Item(idioma)
        btnAtras211.Text = lanDs.Tables(0).Rows(166).Item(idioma)
        btnAtras.Text = lanDs.Tables(0).Rows(166).Item(idioma)
        btnPlanning.Text = lanDs.Tables(0).Rows(45).Item(idioma)
        btnReserva.Text = lanDs.Tables(0).Rows(236).Item(idioma)
        btnAgencias.Text = lanDs.Tables(0).Rows(148).Item(idioma)
        btnMsg.Text = lanDs.Tables(0).Rows(154).Item(idioma)
        btnCargos.Text = lanDs.Tables(0).Rows(12).Item(idioma)
        btnReports.Text = lanDs.Tables(0).Rows(156).Item(idioma)
        btnCardex.Text = lanDs.Tables(0).Rows(10).Item(idioma)

        btnFormaPago.Text = lanDs.Tables(0).Rows(167).Item(idioma)
        btnDatosFactura.Text = lanDs.Tables(0).Rows(101).Item(idioma)
        btnFactura.Text = lanDs.Tables(0).Rows(101).Item(idioma)
        btnRoom.Text = lanDs.Tables(0).Rows(2).Item(idioma)
        btnUsers.Text = lanDs.Tables(0).Rows(188).Item(idioma)
        btnAcerca.Text = lanDs.Tables(0).Rows(68).Item(idioma)
        btnPolicia.Text = lanDs.Tables(0).Rows(243).Item(idioma)
        btnCards.Text = lanDs.Tables(0).Rows(206).Item(idioma)
        btnIva.Text = lanDs.Tables(0).Rows(124).Item(idioma)

        btnFacturacion.Text = lanDs.Tables(0).Rows(8).Item(idioma)
        btnFacturacion211.Text = lanDs.Tables(0).Rows(8).Item(idioma)
        btnAgrupa.Text = lanDs.Tables(0).Rows(180).Item(idioma)
        btnNueva.Text = lanDs.Tables(0).Rows(262).Item(idioma)

        btnStats.Text = lanDs.Tables(0).Rows(268).Item(idioma)
        btnDetalle.Text = lanDs.Tables(0).Rows(273).Item(idioma)
        btnAtras121.Text = lanDs.Tables(0).Rows(166).Item(idioma)
        btnMensual.Text = lanDs.Tables(0).Rows(219).Item(idioma)

        btnScreen.Text = lanDs.Tables(0).Rows(277).Item(idioma)
    End Sub


    Private Sub mnuSecSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecSalir.Click
        End
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim frm As New frmAcerca
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Hides all six groups, then shows and centres the given one, 50 px above the middle.
    ''' Navigation tree: grupo1 leads to Grupo11 (settings, which leads to grupo111) and to
    ''' grupo12 (operations, which leads to grupo211 and grupo121). Example: width 874 and group
    ''' width 424 give x = 225.
    ''' </summary>
    Sub posiciona(ByVal grupo As GroupBox)
        Dim largo, alto As Short
        Dim x, y As Short

        largo = Me.Width
        alto = Me.Height
        grupo1.Visible = False
        Grupo11.Visible = False
        grupo12.Visible = False
        grupo111.Visible = False
        grupo211.Visible = False
        grupo121.Visible = False

        grupo.Visible = True
        ' "/" yields a Double; with Option Strict Off it is rounded into Short on assignment.
        x = (largo - grupo.Width) / 2
        y = (alto - grupo.Height) / 2 - 50
        grupo.Location = New Point(x, y)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanning.Click
        Dim frm As New frmPlanning

        ' Both the planning and reservation tiles open frmPlanning; tipoPlanning 0 or 1
        ' selects the mode.
        frm.tipoPlanning = 0
        frm.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReserva.Click
        Dim frm As New frmPlanning

        frm.tipoPlanning = 1
        frm.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargos.Click
        MenuItem7_Click(Nothing, Nothing)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardex.Click
        Dim frm As New frmCustomers

        frm.ShowDialog()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim frm As New frmContrato

        frm.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPolicia.Click
        Dim frm As New frmPartesPolicia
        frm.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgencias.Click
        MenuItem19_Click(Nothing, Nothing)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsg.Click
        Dim frm As New frmmsg

        frm.ShowDialog()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        Dim frm As New frmImpresos

        frm.ShowDialog()
    End Sub

    Private Sub btnCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCfg.Click
        posiciona(Grupo11)
    End Sub

    Private Sub btnGestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGestion.Click
        posiciona(grupo12)

    End Sub

    Private Sub btnAtras11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras11.Click
        posiciona(grupo1)
    End Sub

    Private Sub btnIdioma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdioma.Click
        Dim frm As New frmIdiomas

        frm.ShowDialog()
        traduceMenu()
    End Sub

    Private Sub btnHotel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHotel.Click
        Dim frm As New frmHotel

        frm.ShowDialog()
    End Sub

    Private Sub btnTipoHab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTipoHab.Click
        Dim frm As New frmTipoHab

        frm.ShowDialog()
    End Sub

    Private Sub btnTipoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTipoCliente.Click
        Dim frm As New frmTipoCli

        frm.ShowDialog()
    End Sub

    Private Sub btnProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProd.Click
        Dim frm As New frmProducts

        frm.ShowDialog()
    End Sub

    Private Sub btnTemporada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemporada.Click
        Dim frm As New frmTemporada

        frm.ShowDialog()
    End Sub

    Private Sub btnFormaPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Despite its name this handles btnFactura and opens the billing-settings group.
    ''' </summary>
    Private Sub btnDatosFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFactura.Click
        posiciona(grupo111)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoom.Click
        Dim frm As New frmRoom

        frm.ShowDialog()
    End Sub

    Private Sub btnFacturacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFacturacion.Click
        posiciona(grupo211)
    End Sub

    ''' <summary>
    ''' Handler for a hidden button. For each client matching the filter, it copies identity
    ''' fields from the first PartesViajeros row whose NumDocEsp equals the client's CIF and
    ''' saves that client. Clients without a match are left unchanged.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dsTmp As New DataSet
        Dim n As Short
        Dim dvTmp As New DataView
        Dim dvPartes As New DataView
        Dim dvFras As New DataView
        Dim dsFras As New DataSet
        Dim dsPartes As New DataSet


        criterio = "SELECT * FROM CLIENTES"
        actualiza(criterio)

        n = 0
        dsTmp = dbDataSet.Copy
        dvTmp.Table = dsTmp.Tables(0)

        criterio = "SELECT * FROM CABFRAS"
        actualiza(criterio)
        dsFras = dbDataSet.Copy
        dvFras.Table = dsFras.Tables(0)

        criterio = "SELECT * FROM PartesViajeros"
        actualiza(criterio)
        ' Copied so the view keeps these rows after the next actualiza reloads dbDataSet.
        dsPartes = dbDataSet.Copy
        dvPartes.Table = dsPartes.Tables(0)
        Dim dRow As DataRow


        criterio = "SELECT * FROM clientes where fechaexpedicion='20000101'"
        actualiza(criterio)
        For n = 0 To dbDataSet.Tables(0).Rows.Count - 1
            criterio = "NumDocEsp='" & dbDataSet.Tables(0).Rows(n).Item("CIF") & "'"
            dvPartes.RowFilter = criterio
            If dvPartes.Count > 0 Then
                dRow = dbDataSet.Tables(0).Rows(n)
                dRow("tipodoc") = dvPartes(0)("tipodoc")
                dRow("fechaexpedicion") = dvPartes(0)("fechaexp")
                dRow("nombre") = dvPartes(0)("Nombre")
                dRow("apellidos") = dvPartes(0)("primerapellido")
                dRow("apellidos2") = dvPartes(0)("segundoapellido")
                dRow("provincia") = dvPartes(0)("provincia")
                dRow("estado") = dvPartes(0)("pais")
                dRow("Nacionalidad") = dvPartes(0)("nacionalidad")
                dRow("fechanacimiento") = dvPartes(0)("fechanac")
                dRow("sexo") = dvPartes(0)("sexo")
                dRow("comunidad") = dvPartes(0)("comunidad")
                dRow("codprovincia") = dvPartes(0)("codprovincia")
                dRow("codpais") = dvPartes(0)("codpais")
                ' Each client is saved by its own id, one save per matched row.
                criterio = "SELECT * FROM clientes where id=" & dbDataSet.Tables(0).Rows(n).Item("id")
                guardar_datos(dRow, ruta, criterio, "MODIFICA")
            End If
        Next
    End Sub

    Private Sub grupo12_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grupo12.Enter

    End Sub

    Private Sub btnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsers.Click
        Dim frm As New frmUsers

        frm.ShowDialog()
    End Sub

    Private Sub btnAcerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcerca.Click
        Dim frm As New frmAcerca
        frm.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras.Click
        posiciona(grupo1)
    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If GestHotel.ExisteGH() Then
            MessageBox.Show(GestHotel.rutaBDGH)
            Dim frmgh As New InterGH.clsPrincipal
            MessageBox.Show(frmgh.InterGH_TarjetaUsuario(101, "20100616", "1200", "20100620", "1200", 0, 0, "0", "111111111", 1, 1, Nothing, Nothing, Nothing, Nothing))
        End If


    End Sub

    ''' <summary>
    ''' Key cards are available only when the CFG Gesthotel flag read at start-up is True.
    ''' </summary>
    Private Sub btnCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards.Click
        If xgestHotel = False Then
            MessageBox.Show(lanDs.Tables(0).Rows(250).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim frm As New frmCards


        frm.ShowDialog()
    End Sub

    Private Sub Grupo11_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grupo11.Enter

    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmfacturacion

        frm.ShowDialog()
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmTipoFormaPago

        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        posiciona(Grupo11)
    End Sub

    Private Sub btnIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmIVA

        frm.ShowDialog()
    End Sub

    Private Sub btnFormaPago_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormaPago.Click
        Dim frm As New frmTipoFormaPago

        frm.ShowDialog()
    End Sub

    Private Sub btnDatosFactura_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatosFactura.Click
        Dim frm As New frmfacturacion

        frm.ShowDialog()
    End Sub

    Private Sub btnIva_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIva.Click
        Dim frm As New frmIVA

        frm.ShowDialog()
    End Sub

    Private Sub btnAtras111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras111.Click
        posiciona(Grupo11)
    End Sub

    Private Sub btnAgrupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgrupa.Click
        Dim frm As New frmAgrupa

        frm.ShowDialog()
    End Sub

    Private Sub btnFacturacion211_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFacturacion211.Click
        tipoLista = 10
        Dim frm As New frmListaDocs

        frm.ShowDialog()
    End Sub

    Private Sub btnAtras211_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras211.Click
        posiciona(grupo12)
    End Sub

    Private Sub btnNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNueva.Click
        tipoLista = 12
        Dim frm As New frmListaDocs

        frm.ShowDialog()
    End Sub

    Private Sub grupo1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grupo1.Enter

    End Sub

    Private Sub btnStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStats.Click
        posiciona(grupo121)

    End Sub

    Private Sub btnDetalle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmDetalles

        frm.ShowDialog()
    End Sub

    Private Sub Button5_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtras121.Click
        posiciona(grupo12)
    End Sub

    Private Sub btnMensual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMensual.Click
        Dim frm As New frmStats

        frm.ShowDialog()
    End Sub

    Private Sub btnDetalle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetalle.Click
        Dim frm As New frmDetalles

        frm.ShowDialog()
    End Sub

    Private Sub btnScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScreen.Click
        Dim frm As New frmPantalla

        frm.ShowDialog()
    End Sub
End Class
