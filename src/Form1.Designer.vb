Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuPral1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSecEmpresa As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSecHabita As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSecTipoHab As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSecTipoCli As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSecSalir As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents lblPromo As System.Windows.Forms.Label
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents btnGestion As System.Windows.Forms.Button
    Friend WithEvents btnCfg As System.Windows.Forms.Button
    Friend WithEvents Grupo11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHotel As System.Windows.Forms.Button
    Friend WithEvents btnIdioma As System.Windows.Forms.Button
    Friend WithEvents btnTipoHab As System.Windows.Forms.Button
    Friend WithEvents btnTipoCliente As System.Windows.Forms.Button
    Friend WithEvents btnProd As System.Windows.Forms.Button
    Friend WithEvents btnTemporada As System.Windows.Forms.Button
    Friend WithEvents grupo12 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMsg As System.Windows.Forms.Button
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnAgencias As System.Windows.Forms.Button
    Friend WithEvents btnCardex As System.Windows.Forms.Button
    Friend WithEvents btnCargos As System.Windows.Forms.Button
    Friend WithEvents btnReserva As System.Windows.Forms.Button
    Friend WithEvents btnPlanning As System.Windows.Forms.Button
    Friend WithEvents grupo1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFacturacion As System.Windows.Forms.Button
    Friend WithEvents btnAtras11 As System.Windows.Forms.Button
    Friend WithEvents btnRoom As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnUsers As System.Windows.Forms.Button
    Friend WithEvents btnAcerca As System.Windows.Forms.Button
    Friend WithEvents btnPolicia As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnCards As System.Windows.Forms.Button
    Friend WithEvents btnFactura As System.Windows.Forms.Button
    Friend WithEvents grupo111 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIva As System.Windows.Forms.Button
    Friend WithEvents btnDatosFactura As System.Windows.Forms.Button
    Friend WithEvents btnAtras111 As System.Windows.Forms.Button
    Friend WithEvents btnFormaPago As System.Windows.Forms.Button
    Friend WithEvents grupo211 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFacturacion211 As System.Windows.Forms.Button
    Friend WithEvents btnAtras211 As System.Windows.Forms.Button
    Friend WithEvents btnAgrupa As System.Windows.Forms.Button
    Friend WithEvents btnNueva As System.Windows.Forms.Button
    Friend WithEvents btnStats As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents grupo121 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDetalle As System.Windows.Forms.Button
    Friend WithEvents btnMensual As System.Windows.Forms.Button
    Friend WithEvents btnAtras121 As System.Windows.Forms.Button
    Friend WithEvents btnScreen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuPral1 = New System.Windows.Forms.MenuItem
        Me.mnuSecEmpresa = New System.Windows.Forms.MenuItem
        Me.mnuSecHabita = New System.Windows.Forms.MenuItem
        Me.mnuSecTipoHab = New System.Windows.Forms.MenuItem
        Me.mnuSecTipoCli = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.mnuSecSalir = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblPromo = New System.Windows.Forms.Label
        Me.grupo12 = New System.Windows.Forms.GroupBox
        Me.btnStats = New System.Windows.Forms.Button
        Me.btnCards = New System.Windows.Forms.Button
        Me.btnAtras = New System.Windows.Forms.Button
        Me.btnFacturacion = New System.Windows.Forms.Button
        Me.btnMsg = New System.Windows.Forms.Button
        Me.btnReports = New System.Windows.Forms.Button
        Me.btnPolicia = New System.Windows.Forms.Button
        Me.btnAgencias = New System.Windows.Forms.Button
        Me.btnCardex = New System.Windows.Forms.Button
        Me.btnCargos = New System.Windows.Forms.Button
        Me.btnReserva = New System.Windows.Forms.Button
        Me.btnPlanning = New System.Windows.Forms.Button
        Me.grupo1 = New System.Windows.Forms.GroupBox
        Me.btnGestion = New System.Windows.Forms.Button
        Me.btnCfg = New System.Windows.Forms.Button
        Me.Grupo11 = New System.Windows.Forms.GroupBox
        Me.btnScreen = New System.Windows.Forms.Button
        Me.btnAcerca = New System.Windows.Forms.Button
        Me.btnUsers = New System.Windows.Forms.Button
        Me.btnRoom = New System.Windows.Forms.Button
        Me.btnFactura = New System.Windows.Forms.Button
        Me.btnAtras11 = New System.Windows.Forms.Button
        Me.btnTemporada = New System.Windows.Forms.Button
        Me.btnProd = New System.Windows.Forms.Button
        Me.btnTipoCliente = New System.Windows.Forms.Button
        Me.btnTipoHab = New System.Windows.Forms.Button
        Me.btnHotel = New System.Windows.Forms.Button
        Me.btnIdioma = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.grupo111 = New System.Windows.Forms.GroupBox
        Me.btnIva = New System.Windows.Forms.Button
        Me.btnDatosFactura = New System.Windows.Forms.Button
        Me.btnAtras111 = New System.Windows.Forms.Button
        Me.btnFormaPago = New System.Windows.Forms.Button
        Me.grupo211 = New System.Windows.Forms.GroupBox
        Me.btnNueva = New System.Windows.Forms.Button
        Me.btnFacturacion211 = New System.Windows.Forms.Button
        Me.btnAtras211 = New System.Windows.Forms.Button
        Me.btnAgrupa = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.grupo121 = New System.Windows.Forms.GroupBox
        Me.btnMensual = New System.Windows.Forms.Button
        Me.btnDetalle = New System.Windows.Forms.Button
        Me.btnAtras121 = New System.Windows.Forms.Button
        Me.grupo12.SuspendLayout()
        Me.grupo1.SuspendLayout()
        Me.Grupo11.SuspendLayout()
        Me.grupo111.SuspendLayout()
        Me.grupo211.SuspendLayout()
        Me.grupo121.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPral1, Me.MenuItem1, Me.MenuItem5, Me.MenuItem8, Me.MenuItem17, Me.MenuItem11})
        '
        'mnuPral1
        '
        Me.mnuPral1.Index = 0
        Me.mnuPral1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSecEmpresa, Me.mnuSecHabita, Me.mnuSecTipoHab, Me.mnuSecTipoCli, Me.MenuItem15, Me.MenuItem16, Me.mnuSecSalir})
        Me.mnuPral1.Text = "General"
        Me.mnuPral1.Visible = False
        '
        'mnuSecEmpresa
        '
        Me.mnuSecEmpresa.Index = 0
        Me.mnuSecEmpresa.Text = "Hotel"
        '
        'mnuSecHabita
        '
        Me.mnuSecHabita.Index = 1
        Me.mnuSecHabita.Text = "Habitaciones"
        '
        'mnuSecTipoHab
        '
        Me.mnuSecTipoHab.Index = 2
        Me.mnuSecTipoHab.Text = "Tipos de Habitación"
        '
        'mnuSecTipoCli
        '
        Me.mnuSecTipoCli.Index = 3
        Me.mnuSecTipoCli.Text = "Tipos de cliente"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 5
        Me.MenuItem16.Text = "Idiomas"
        '
        'mnuSecSalir
        '
        Me.mnuSecSalir.Index = 6
        Me.mnuSecSalir.Text = "Salir"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem6, Me.MenuItem19})
        Me.MenuItem1.Text = "Gestion"
        Me.MenuItem1.Visible = False
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Productos"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Facturacion"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "Reservas"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "Clientes"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 4
        Me.MenuItem19.Text = "Contratos"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem13, Me.MenuItem14})
        Me.MenuItem5.Text = "Comercial"
        Me.MenuItem5.Visible = False
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "Cargos"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "Listado de Salidas"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "Listado de Entradas"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem10})
        Me.MenuItem8.Text = "Temporadas"
        Me.MenuItem8.Visible = False
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.Text = "Definir Temporadas"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "Calendario"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 4
        Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem18})
        Me.MenuItem17.Text = "Registro"
        Me.MenuItem17.Visible = False
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 0
        Me.MenuItem18.Text = "Registro de software"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 5
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12})
        Me.MenuItem11.Text = "Ayuda"
        Me.MenuItem11.Visible = False
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.Text = "Acerca de.."
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton2, Me.ToolBarButton1, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(32, 32)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(874, 44)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.Visible = False
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 1
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 4
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 5
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblPromo
        '
        Me.lblPromo.BackColor = System.Drawing.Color.Transparent
        Me.lblPromo.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPromo.Location = New System.Drawing.Point(424, 352)
        Me.lblPromo.Name = "lblPromo"
        Me.lblPromo.Size = New System.Drawing.Size(192, 32)
        Me.lblPromo.TabIndex = 1
        Me.lblPromo.Text = "elriRo.NET"
        '
        'grupo12
        '
        Me.grupo12.BackColor = System.Drawing.Color.Transparent
        Me.grupo12.Controls.Add(Me.btnStats)
        Me.grupo12.Controls.Add(Me.btnCards)
        Me.grupo12.Controls.Add(Me.btnAtras)
        Me.grupo12.Controls.Add(Me.btnFacturacion)
        Me.grupo12.Controls.Add(Me.btnMsg)
        Me.grupo12.Controls.Add(Me.btnReports)
        Me.grupo12.Controls.Add(Me.btnPolicia)
        Me.grupo12.Controls.Add(Me.btnAgencias)
        Me.grupo12.Controls.Add(Me.btnCardex)
        Me.grupo12.Controls.Add(Me.btnCargos)
        Me.grupo12.Controls.Add(Me.btnReserva)
        Me.grupo12.Controls.Add(Me.btnPlanning)
        Me.grupo12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grupo12.Location = New System.Drawing.Point(312, 56)
        Me.grupo12.Name = "grupo12"
        Me.grupo12.Size = New System.Drawing.Size(632, 560)
        Me.grupo12.TabIndex = 2
        Me.grupo12.TabStop = False
        '
        'btnStats
        '
        Me.btnStats.BackColor = System.Drawing.Color.SkyBlue
        Me.btnStats.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStats.Image = CType(resources.GetObject("btnStats.Image"), System.Drawing.Image)
        Me.btnStats.Location = New System.Drawing.Point(240, 440)
        Me.btnStats.Name = "btnStats"
        Me.btnStats.Size = New System.Drawing.Size(152, 104)
        Me.btnStats.TabIndex = 11
        Me.btnStats.Text = "Estadisticas"
        Me.btnStats.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnCards
        '
        Me.btnCards.BackColor = System.Drawing.Color.SkyBlue
        Me.btnCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCards.Image = CType(resources.GetObject("btnCards.Image"), System.Drawing.Image)
        Me.btnCards.Location = New System.Drawing.Point(32, 440)
        Me.btnCards.Name = "btnCards"
        Me.btnCards.Size = New System.Drawing.Size(152, 104)
        Me.btnCards.TabIndex = 10
        Me.btnCards.Text = "Tarjetas"
        Me.btnCards.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAtras
        '
        Me.btnAtras.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras.Image = CType(resources.GetObject("btnAtras.Image"), System.Drawing.Image)
        Me.btnAtras.Location = New System.Drawing.Point(448, 440)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(152, 104)
        Me.btnAtras.TabIndex = 9
        Me.btnAtras.Text = "Atras"
        Me.btnAtras.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnFacturacion
        '
        Me.btnFacturacion.BackColor = System.Drawing.Color.SkyBlue
        Me.btnFacturacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFacturacion.Image = CType(resources.GetObject("btnFacturacion.Image"), System.Drawing.Image)
        Me.btnFacturacion.Location = New System.Drawing.Point(32, 304)
        Me.btnFacturacion.Name = "btnFacturacion"
        Me.btnFacturacion.Size = New System.Drawing.Size(152, 104)
        Me.btnFacturacion.TabIndex = 8
        Me.btnFacturacion.Text = "Facturacion"
        Me.btnFacturacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnMsg
        '
        Me.btnMsg.BackColor = System.Drawing.Color.SkyBlue
        Me.btnMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMsg.Image = CType(resources.GetObject("btnMsg.Image"), System.Drawing.Image)
        Me.btnMsg.Location = New System.Drawing.Point(32, 168)
        Me.btnMsg.Name = "btnMsg"
        Me.btnMsg.Size = New System.Drawing.Size(152, 104)
        Me.btnMsg.TabIndex = 7
        Me.btnMsg.Text = "Mensajes"
        Me.btnMsg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnReports
        '
        Me.btnReports.BackColor = System.Drawing.Color.SkyBlue
        Me.btnReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.Image = CType(resources.GetObject("btnReports.Image"), System.Drawing.Image)
        Me.btnReports.Location = New System.Drawing.Point(240, 304)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(152, 104)
        Me.btnReports.TabIndex = 6
        Me.btnReports.Text = "Informes"
        Me.btnReports.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnPolicia
        '
        Me.btnPolicia.BackColor = System.Drawing.Color.SkyBlue
        Me.btnPolicia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPolicia.Image = CType(resources.GetObject("btnPolicia.Image"), System.Drawing.Image)
        Me.btnPolicia.Location = New System.Drawing.Point(448, 304)
        Me.btnPolicia.Name = "btnPolicia"
        Me.btnPolicia.Size = New System.Drawing.Size(152, 104)
        Me.btnPolicia.TabIndex = 5
        Me.btnPolicia.Text = "Atras"
        Me.btnPolicia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAgencias
        '
        Me.btnAgencias.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAgencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgencias.Image = CType(resources.GetObject("btnAgencias.Image"), System.Drawing.Image)
        Me.btnAgencias.Location = New System.Drawing.Point(448, 32)
        Me.btnAgencias.Name = "btnAgencias"
        Me.btnAgencias.Size = New System.Drawing.Size(152, 104)
        Me.btnAgencias.TabIndex = 4
        Me.btnAgencias.Text = "Agencias"
        Me.btnAgencias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnCardex
        '
        Me.btnCardex.BackColor = System.Drawing.Color.SkyBlue
        Me.btnCardex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCardex.Image = CType(resources.GetObject("btnCardex.Image"), System.Drawing.Image)
        Me.btnCardex.Location = New System.Drawing.Point(448, 168)
        Me.btnCardex.Name = "btnCardex"
        Me.btnCardex.Size = New System.Drawing.Size(152, 104)
        Me.btnCardex.TabIndex = 3
        Me.btnCardex.Text = "Clientes"
        Me.btnCardex.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnCargos
        '
        Me.btnCargos.BackColor = System.Drawing.Color.SkyBlue
        Me.btnCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCargos.Image = CType(resources.GetObject("btnCargos.Image"), System.Drawing.Image)
        Me.btnCargos.Location = New System.Drawing.Point(240, 168)
        Me.btnCargos.Name = "btnCargos"
        Me.btnCargos.Size = New System.Drawing.Size(152, 104)
        Me.btnCargos.TabIndex = 2
        Me.btnCargos.Text = "Cargos"
        Me.btnCargos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnReserva
        '
        Me.btnReserva.BackColor = System.Drawing.Color.SkyBlue
        Me.btnReserva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReserva.Image = CType(resources.GetObject("btnReserva.Image"), System.Drawing.Image)
        Me.btnReserva.Location = New System.Drawing.Point(240, 32)
        Me.btnReserva.Name = "btnReserva"
        Me.btnReserva.Size = New System.Drawing.Size(152, 104)
        Me.btnReserva.TabIndex = 1
        Me.btnReserva.Text = "Reservas"
        Me.btnReserva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnPlanning
        '
        Me.btnPlanning.BackColor = System.Drawing.Color.SkyBlue
        Me.btnPlanning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlanning.Image = CType(resources.GetObject("btnPlanning.Image"), System.Drawing.Image)
        Me.btnPlanning.Location = New System.Drawing.Point(32, 32)
        Me.btnPlanning.Name = "btnPlanning"
        Me.btnPlanning.Size = New System.Drawing.Size(152, 104)
        Me.btnPlanning.TabIndex = 0
        Me.btnPlanning.Text = "Planing"
        Me.btnPlanning.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'grupo1
        '
        Me.grupo1.BackColor = System.Drawing.Color.Transparent
        Me.grupo1.Controls.Add(Me.btnGestion)
        Me.grupo1.Controls.Add(Me.btnCfg)
        Me.grupo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grupo1.Location = New System.Drawing.Point(24, 64)
        Me.grupo1.Name = "grupo1"
        Me.grupo1.Size = New System.Drawing.Size(424, 160)
        Me.grupo1.TabIndex = 3
        Me.grupo1.TabStop = False
        '
        'btnGestion
        '
        Me.btnGestion.BackColor = System.Drawing.Color.SkyBlue
        Me.btnGestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGestion.Image = CType(resources.GetObject("btnGestion.Image"), System.Drawing.Image)
        Me.btnGestion.Location = New System.Drawing.Point(240, 32)
        Me.btnGestion.Name = "btnGestion"
        Me.btnGestion.Size = New System.Drawing.Size(152, 104)
        Me.btnGestion.TabIndex = 1
        Me.btnGestion.Text = "Gestion"
        Me.btnGestion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnCfg
        '
        Me.btnCfg.BackColor = System.Drawing.Color.SkyBlue
        Me.btnCfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCfg.Image = CType(resources.GetObject("btnCfg.Image"), System.Drawing.Image)
        Me.btnCfg.Location = New System.Drawing.Point(32, 32)
        Me.btnCfg.Name = "btnCfg"
        Me.btnCfg.Size = New System.Drawing.Size(160, 104)
        Me.btnCfg.TabIndex = 0
        Me.btnCfg.Text = "Configuracion"
        Me.btnCfg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Grupo11
        '
        Me.Grupo11.BackColor = System.Drawing.Color.Transparent
        Me.Grupo11.Controls.Add(Me.btnScreen)
        Me.Grupo11.Controls.Add(Me.btnAcerca)
        Me.Grupo11.Controls.Add(Me.btnUsers)
        Me.Grupo11.Controls.Add(Me.btnRoom)
        Me.Grupo11.Controls.Add(Me.btnFactura)
        Me.Grupo11.Controls.Add(Me.btnAtras11)
        Me.Grupo11.Controls.Add(Me.btnTemporada)
        Me.Grupo11.Controls.Add(Me.btnProd)
        Me.Grupo11.Controls.Add(Me.btnTipoCliente)
        Me.Grupo11.Controls.Add(Me.btnTipoHab)
        Me.Grupo11.Controls.Add(Me.btnHotel)
        Me.Grupo11.Controls.Add(Me.btnIdioma)
        Me.Grupo11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Grupo11.Location = New System.Drawing.Point(24, 232)
        Me.Grupo11.Name = "Grupo11"
        Me.Grupo11.Size = New System.Drawing.Size(616, 496)
        Me.Grupo11.TabIndex = 4
        Me.Grupo11.TabStop = False
        '
        'btnScreen
        '
        Me.btnScreen.BackColor = System.Drawing.Color.SkyBlue
        Me.btnScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScreen.Image = CType(resources.GetObject("btnScreen.Image"), System.Drawing.Image)
        Me.btnScreen.Location = New System.Drawing.Point(32, 376)
        Me.btnScreen.Name = "btnScreen"
        Me.btnScreen.Size = New System.Drawing.Size(152, 104)
        Me.btnScreen.TabIndex = 12
        Me.btnScreen.Text = "Pantalla"
        Me.btnScreen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAcerca
        '
        Me.btnAcerca.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAcerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcerca.Image = CType(resources.GetObject("btnAcerca.Image"), System.Drawing.Image)
        Me.btnAcerca.Location = New System.Drawing.Point(240, 376)
        Me.btnAcerca.Name = "btnAcerca"
        Me.btnAcerca.Size = New System.Drawing.Size(152, 104)
        Me.btnAcerca.TabIndex = 11
        Me.btnAcerca.Text = "Acerca de"
        Me.btnAcerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnUsers
        '
        Me.btnUsers.BackColor = System.Drawing.Color.SkyBlue
        Me.btnUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsers.Image = CType(resources.GetObject("btnUsers.Image"), System.Drawing.Image)
        Me.btnUsers.Location = New System.Drawing.Point(32, 256)
        Me.btnUsers.Name = "btnUsers"
        Me.btnUsers.Size = New System.Drawing.Size(152, 104)
        Me.btnUsers.TabIndex = 10
        Me.btnUsers.Text = "Usuarios"
        Me.btnUsers.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnRoom
        '
        Me.btnRoom.BackColor = System.Drawing.Color.SkyBlue
        Me.btnRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoom.Image = CType(resources.GetObject("btnRoom.Image"), System.Drawing.Image)
        Me.btnRoom.Location = New System.Drawing.Point(32, 136)
        Me.btnRoom.Name = "btnRoom"
        Me.btnRoom.Size = New System.Drawing.Size(152, 104)
        Me.btnRoom.TabIndex = 9
        Me.btnRoom.Text = "Habitaciones"
        Me.btnRoom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnFactura
        '
        Me.btnFactura.BackColor = System.Drawing.Color.SkyBlue
        Me.btnFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactura.Image = CType(resources.GetObject("btnFactura.Image"), System.Drawing.Image)
        Me.btnFactura.Location = New System.Drawing.Point(240, 256)
        Me.btnFactura.Name = "btnFactura"
        Me.btnFactura.Size = New System.Drawing.Size(152, 104)
        Me.btnFactura.TabIndex = 8
        Me.btnFactura.Text = "Facturacion"
        Me.btnFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAtras11
        '
        Me.btnAtras11.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAtras11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras11.Image = CType(resources.GetObject("btnAtras11.Image"), System.Drawing.Image)
        Me.btnAtras11.Location = New System.Drawing.Point(440, 376)
        Me.btnAtras11.Name = "btnAtras11"
        Me.btnAtras11.Size = New System.Drawing.Size(152, 104)
        Me.btnAtras11.TabIndex = 6
        Me.btnAtras11.Text = "Atras"
        Me.btnAtras11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnTemporada
        '
        Me.btnTemporada.BackColor = System.Drawing.Color.SkyBlue
        Me.btnTemporada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemporada.Image = CType(resources.GetObject("btnTemporada.Image"), System.Drawing.Image)
        Me.btnTemporada.Location = New System.Drawing.Point(440, 136)
        Me.btnTemporada.Name = "btnTemporada"
        Me.btnTemporada.Size = New System.Drawing.Size(152, 104)
        Me.btnTemporada.TabIndex = 5
        Me.btnTemporada.Text = "Temporadas"
        Me.btnTemporada.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnProd
        '
        Me.btnProd.BackColor = System.Drawing.Color.SkyBlue
        Me.btnProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProd.Image = CType(resources.GetObject("btnProd.Image"), System.Drawing.Image)
        Me.btnProd.Location = New System.Drawing.Point(440, 256)
        Me.btnProd.Name = "btnProd"
        Me.btnProd.Size = New System.Drawing.Size(152, 104)
        Me.btnProd.TabIndex = 4
        Me.btnProd.Text = "Productos"
        Me.btnProd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnTipoCliente
        '
        Me.btnTipoCliente.BackColor = System.Drawing.Color.SkyBlue
        Me.btnTipoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoCliente.Image = CType(resources.GetObject("btnTipoCliente.Image"), System.Drawing.Image)
        Me.btnTipoCliente.Location = New System.Drawing.Point(240, 136)
        Me.btnTipoCliente.Name = "btnTipoCliente"
        Me.btnTipoCliente.Size = New System.Drawing.Size(152, 104)
        Me.btnTipoCliente.TabIndex = 3
        Me.btnTipoCliente.Text = "Tipos Cliente"
        Me.btnTipoCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnTipoHab
        '
        Me.btnTipoHab.BackColor = System.Drawing.Color.SkyBlue
        Me.btnTipoHab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTipoHab.Image = CType(resources.GetObject("btnTipoHab.Image"), System.Drawing.Image)
        Me.btnTipoHab.Location = New System.Drawing.Point(440, 16)
        Me.btnTipoHab.Name = "btnTipoHab"
        Me.btnTipoHab.Size = New System.Drawing.Size(152, 104)
        Me.btnTipoHab.TabIndex = 2
        Me.btnTipoHab.Text = "Tipos de Habitacion"
        Me.btnTipoHab.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnHotel
        '
        Me.btnHotel.BackColor = System.Drawing.Color.SkyBlue
        Me.btnHotel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHotel.Image = CType(resources.GetObject("btnHotel.Image"), System.Drawing.Image)
        Me.btnHotel.Location = New System.Drawing.Point(240, 16)
        Me.btnHotel.Name = "btnHotel"
        Me.btnHotel.Size = New System.Drawing.Size(152, 104)
        Me.btnHotel.TabIndex = 1
        Me.btnHotel.Text = "Hotel"
        Me.btnHotel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnIdioma
        '
        Me.btnIdioma.BackColor = System.Drawing.Color.SkyBlue
        Me.btnIdioma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdioma.Image = CType(resources.GetObject("btnIdioma.Image"), System.Drawing.Image)
        Me.btnIdioma.Location = New System.Drawing.Point(32, 16)
        Me.btnIdioma.Name = "btnIdioma"
        Me.btnIdioma.Size = New System.Drawing.Size(152, 104)
        Me.btnIdioma.TabIndex = 0
        Me.btnIdioma.Text = "Idioma"
        Me.btnIdioma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "ElriRo Beta"
        Me.Label1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-16, 72)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(-16, 120)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Button2"
        Me.Button2.Visible = False
        '
        'grupo111
        '
        Me.grupo111.BackColor = System.Drawing.Color.Transparent
        Me.grupo111.Controls.Add(Me.btnIva)
        Me.grupo111.Controls.Add(Me.btnDatosFactura)
        Me.grupo111.Controls.Add(Me.btnAtras111)
        Me.grupo111.Controls.Add(Me.btnFormaPago)
        Me.grupo111.Location = New System.Drawing.Point(165, 239)
        Me.grupo111.Name = "grupo111"
        Me.grupo111.Size = New System.Drawing.Size(544, 256)
        Me.grupo111.TabIndex = 13
        Me.grupo111.TabStop = False
        '
        'btnIva
        '
        Me.btnIva.BackColor = System.Drawing.Color.SkyBlue
        Me.btnIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIva.Image = CType(resources.GetObject("btnIva.Image"), System.Drawing.Image)
        Me.btnIva.Location = New System.Drawing.Point(376, 24)
        Me.btnIva.Name = "btnIva"
        Me.btnIva.Size = New System.Drawing.Size(152, 104)
        Me.btnIva.TabIndex = 11
        Me.btnIva.Text = "IVA"
        Me.btnIva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnDatosFactura
        '
        Me.btnDatosFactura.BackColor = System.Drawing.Color.SkyBlue
        Me.btnDatosFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatosFactura.Image = CType(resources.GetObject("btnDatosFactura.Image"), System.Drawing.Image)
        Me.btnDatosFactura.Location = New System.Drawing.Point(200, 24)
        Me.btnDatosFactura.Name = "btnDatosFactura"
        Me.btnDatosFactura.Size = New System.Drawing.Size(152, 104)
        Me.btnDatosFactura.TabIndex = 10
        Me.btnDatosFactura.Text = "Facturacion"
        Me.btnDatosFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAtras111
        '
        Me.btnAtras111.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAtras111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras111.Image = CType(resources.GetObject("btnAtras111.Image"), System.Drawing.Image)
        Me.btnAtras111.Location = New System.Drawing.Point(200, 144)
        Me.btnAtras111.Name = "btnAtras111"
        Me.btnAtras111.Size = New System.Drawing.Size(152, 104)
        Me.btnAtras111.TabIndex = 9
        Me.btnAtras111.Text = "Atras"
        Me.btnAtras111.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnFormaPago
        '
        Me.btnFormaPago.BackColor = System.Drawing.Color.SkyBlue
        Me.btnFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormaPago.Image = CType(resources.GetObject("btnFormaPago.Image"), System.Drawing.Image)
        Me.btnFormaPago.Location = New System.Drawing.Point(24, 24)
        Me.btnFormaPago.Name = "btnFormaPago"
        Me.btnFormaPago.Size = New System.Drawing.Size(152, 104)
        Me.btnFormaPago.TabIndex = 8
        Me.btnFormaPago.Text = "Formas de Pago"
        Me.btnFormaPago.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'grupo211
        '
        Me.grupo211.BackColor = System.Drawing.Color.Transparent
        Me.grupo211.Controls.Add(Me.btnNueva)
        Me.grupo211.Controls.Add(Me.btnFacturacion211)
        Me.grupo211.Controls.Add(Me.btnAtras211)
        Me.grupo211.Controls.Add(Me.btnAgrupa)
        Me.grupo211.Location = New System.Drawing.Point(104, 208)
        Me.grupo211.Name = "grupo211"
        Me.grupo211.Size = New System.Drawing.Size(376, 256)
        Me.grupo211.TabIndex = 14
        Me.grupo211.TabStop = False
        '
        'btnNueva
        '
        Me.btnNueva.BackColor = System.Drawing.Color.SkyBlue
        Me.btnNueva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNueva.Image = CType(resources.GetObject("btnNueva.Image"), System.Drawing.Image)
        Me.btnNueva.Location = New System.Drawing.Point(24, 144)
        Me.btnNueva.Name = "btnNueva"
        Me.btnNueva.Size = New System.Drawing.Size(152, 104)
        Me.btnNueva.TabIndex = 11
        Me.btnNueva.Text = "Nueva"
        Me.btnNueva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnFacturacion211
        '
        Me.btnFacturacion211.BackColor = System.Drawing.Color.SkyBlue
        Me.btnFacturacion211.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFacturacion211.Image = CType(resources.GetObject("btnFacturacion211.Image"), System.Drawing.Image)
        Me.btnFacturacion211.Location = New System.Drawing.Point(200, 24)
        Me.btnFacturacion211.Name = "btnFacturacion211"
        Me.btnFacturacion211.Size = New System.Drawing.Size(152, 104)
        Me.btnFacturacion211.TabIndex = 10
        Me.btnFacturacion211.Text = "Facturacion"
        Me.btnFacturacion211.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAtras211
        '
        Me.btnAtras211.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAtras211.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras211.Image = CType(resources.GetObject("btnAtras211.Image"), System.Drawing.Image)
        Me.btnAtras211.Location = New System.Drawing.Point(200, 144)
        Me.btnAtras211.Name = "btnAtras211"
        Me.btnAtras211.Size = New System.Drawing.Size(152, 104)
        Me.btnAtras211.TabIndex = 9
        Me.btnAtras211.Text = "Atras"
        Me.btnAtras211.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAgrupa
        '
        Me.btnAgrupa.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAgrupa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgrupa.Image = CType(resources.GetObject("btnAgrupa.Image"), System.Drawing.Image)
        Me.btnAgrupa.Location = New System.Drawing.Point(24, 24)
        Me.btnAgrupa.Name = "btnAgrupa"
        Me.btnAgrupa.Size = New System.Drawing.Size(152, 104)
        Me.btnAgrupa.TabIndex = 8
        Me.btnAgrupa.Text = "Agrupado"
        Me.btnAgrupa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(280, 48)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 15
        Me.ComboBox1.Text = "ComboBox1"
        Me.ComboBox1.Visible = False
        '
        'grupo121
        '
        Me.grupo121.BackColor = System.Drawing.Color.Transparent
        Me.grupo121.Controls.Add(Me.btnMensual)
        Me.grupo121.Controls.Add(Me.btnDetalle)
        Me.grupo121.Controls.Add(Me.btnAtras121)
        Me.grupo121.Location = New System.Drawing.Point(216, 56)
        Me.grupo121.Name = "grupo121"
        Me.grupo121.Size = New System.Drawing.Size(376, 256)
        Me.grupo121.TabIndex = 15
        Me.grupo121.TabStop = False
        '
        'btnMensual
        '
        Me.btnMensual.BackColor = System.Drawing.Color.SkyBlue
        Me.btnMensual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMensual.Image = CType(resources.GetObject("btnMensual.Image"), System.Drawing.Image)
        Me.btnMensual.Location = New System.Drawing.Point(200, 24)
        Me.btnMensual.Name = "btnMensual"
        Me.btnMensual.Size = New System.Drawing.Size(152, 104)
        Me.btnMensual.TabIndex = 18
        Me.btnMensual.Text = "Estadisticas"
        Me.btnMensual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnDetalle
        '
        Me.btnDetalle.BackColor = System.Drawing.Color.SkyBlue
        Me.btnDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetalle.Image = CType(resources.GetObject("btnDetalle.Image"), System.Drawing.Image)
        Me.btnDetalle.Location = New System.Drawing.Point(24, 24)
        Me.btnDetalle.Name = "btnDetalle"
        Me.btnDetalle.Size = New System.Drawing.Size(152, 104)
        Me.btnDetalle.TabIndex = 17
        Me.btnDetalle.Text = "Detalle"
        Me.btnDetalle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAtras121
        '
        Me.btnAtras121.BackColor = System.Drawing.Color.SkyBlue
        Me.btnAtras121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtras121.Image = CType(resources.GetObject("btnAtras121.Image"), System.Drawing.Image)
        Me.btnAtras121.Location = New System.Drawing.Point(200, 144)
        Me.btnAtras121.Name = "btnAtras121"
        Me.btnAtras121.Size = New System.Drawing.Size(152, 104)
        Me.btnAtras121.TabIndex = 9
        Me.btnAtras121.Text = "Atras"
        Me.btnAtras121.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(874, 735)
        Me.Controls.Add(Me.grupo12)
        Me.Controls.Add(Me.grupo121)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.grupo211)
        Me.Controls.Add(Me.grupo111)
        Me.Controls.Add(Me.Grupo11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grupo1)
        Me.Controls.Add(Me.lblPromo)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElriRo.NET"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grupo12.ResumeLayout(False)
        Me.grupo1.ResumeLayout(False)
        Me.Grupo11.ResumeLayout(False)
        Me.grupo111.ResumeLayout(False)
        Me.grupo211.ResumeLayout(False)
        Me.grupo121.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
