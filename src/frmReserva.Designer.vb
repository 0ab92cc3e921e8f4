<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReserva
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblNumHab As System.Windows.Forms.Label
    Friend WithEvents cmbNumHab As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoHab As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents lblFechaIn As System.Windows.Forms.Label
    Friend WithEvents txtFechaIn As System.Windows.Forms.TextBox
    Friend WithEvents calendario As System.Windows.Forms.MonthCalendar
    Friend WithEvents cmCalendario As System.Windows.Forms.Button
    Friend WithEvents txtEstancia As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaOut As System.Windows.Forms.TextBox
    Friend WithEvents lblFechaOut As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblemail As System.Windows.Forms.Label
    Friend WithEvents cmbTipoCli As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipocli As System.Windows.Forms.Label
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents txtApellidos As System.Windows.Forms.TextBox
    Friend WithEvents lblApellidos As System.Windows.Forms.Label
    Friend WithEvents txtMovil As System.Windows.Forms.TextBox
    Friend WithEvents txtTlf As System.Windows.Forms.TextBox
    Friend WithEvents lbltelefono As System.Windows.Forms.Label
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents lblPoblacion As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents lbldireccion As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents txtCIF As System.Windows.Forms.TextBox
    Friend WithEvents lblCIF As System.Windows.Forms.Label
    Friend WithEvents txtDto As System.Windows.Forms.TextBox
    Friend WithEvents lblDto As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lblReserva As System.Windows.Forms.Label
    Friend WithEvents lblEstancia As System.Windows.Forms.Label
    Friend WithEvents txtFechaReserva As System.Windows.Forms.TextBox
    Friend WithEvents cmdFicha As System.Windows.Forms.Button
    Friend WithEvents cmdFactura As System.Windows.Forms.Button
    Friend WithEvents chkFacturado As System.Windows.Forms.CheckBox
    Friend WithEvents txtFra As System.Windows.Forms.TextBox
    Friend WithEvents txtapellidos2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAdultos As System.Windows.Forms.Label
    Friend WithEvents txtAdulto As System.Windows.Forms.TextBox
    Friend WithEvents txtNino As System.Windows.Forms.TextBox
    Friend WithEvents lblNinos As System.Windows.Forms.Label
    Friend WithEvents cmdPartes As System.Windows.Forms.Button
    Friend WithEvents lblContrato As System.Windows.Forms.Label
    Friend WithEvents cbContrato As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegimen As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegimen As System.Windows.Forms.Label
    Friend WithEvents txtAlb As System.Windows.Forms.TextBox
    Friend WithEvents ImgAnterior As System.Windows.Forms.PictureBox
    Friend WithEvents lblAnterior As System.Windows.Forms.Label
    Friend WithEvents txtAnterior As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaCambio As System.Windows.Forms.TextBox
    Friend WithEvents btnCard As System.Windows.Forms.Button
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents btnMail As System.Windows.Forms.Button
    Friend WithEvents txtNumSerie As System.Windows.Forms.TextBox
    Friend WithEvents lblProvincia As System.Windows.Forms.Label
    Friend WithEvents txtComunidad As System.Windows.Forms.TextBox
    Friend WithEvents cmbProv As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodPais As System.Windows.Forms.TextBox
    Friend WithEvents cmbPais As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodProv As System.Windows.Forms.TextBox
    Friend WithEvents btnLibera As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReserva))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.lblNumHab = New System.Windows.Forms.Label
        Me.cmbNumHab = New System.Windows.Forms.ComboBox
        Me.lblTipoHab = New System.Windows.Forms.Label
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.lblFechaIn = New System.Windows.Forms.Label
        Me.txtFechaIn = New System.Windows.Forms.TextBox
        Me.calendario = New System.Windows.Forms.MonthCalendar
        Me.cmCalendario = New System.Windows.Forms.Button
        Me.txtEstancia = New System.Windows.Forms.TextBox
        Me.lblEstancia = New System.Windows.Forms.Label
        Me.txtFechaOut = New System.Windows.Forms.TextBox
        Me.lblFechaOut = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.lblObservaciones = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblemail = New System.Windows.Forms.Label
        Me.cmbTipoCli = New System.Windows.Forms.ComboBox
        Me.lblTipocli = New System.Windows.Forms.Label
        Me.lblPais = New System.Windows.Forms.Label
        Me.txtApellidos = New System.Windows.Forms.TextBox
        Me.lblApellidos = New System.Windows.Forms.Label
        Me.txtMovil = New System.Windows.Forms.TextBox
        Me.txtTlf = New System.Windows.Forms.TextBox
        Me.lbltelefono = New System.Windows.Forms.Label
        Me.txtPoblacion = New System.Windows.Forms.TextBox
        Me.txtCP = New System.Windows.Forms.TextBox
        Me.lblPoblacion = New System.Windows.Forms.Label
        Me.txtDireccion = New System.Windows.Forms.TextBox
        Me.lbldireccion = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblnombre = New System.Windows.Forms.Label
        Me.txtCIF = New System.Windows.Forms.TextBox
        Me.lblCIF = New System.Windows.Forms.Label
        Me.txtDto = New System.Windows.Forms.TextBox
        Me.lblDto = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdFicha = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.lblReserva = New System.Windows.Forms.Label
        Me.txtFechaReserva = New System.Windows.Forms.TextBox
        Me.cmdFactura = New System.Windows.Forms.Button
        Me.chkFacturado = New System.Windows.Forms.CheckBox
        Me.txtFra = New System.Windows.Forms.TextBox
        Me.txtapellidos2 = New System.Windows.Forms.TextBox
        Me.lblAdultos = New System.Windows.Forms.Label
        Me.txtAdulto = New System.Windows.Forms.TextBox
        Me.txtNino = New System.Windows.Forms.TextBox
        Me.lblNinos = New System.Windows.Forms.Label
        Me.cmdPartes = New System.Windows.Forms.Button
        Me.lblContrato = New System.Windows.Forms.Label
        Me.cbContrato = New System.Windows.Forms.ComboBox
        Me.cbRegimen = New System.Windows.Forms.ComboBox
        Me.lblRegimen = New System.Windows.Forms.Label
        Me.txtAlb = New System.Windows.Forms.TextBox
        Me.ImgAnterior = New System.Windows.Forms.PictureBox
        Me.lblAnterior = New System.Windows.Forms.Label
        Me.txtAnterior = New System.Windows.Forms.TextBox
        Me.txtFechaCambio = New System.Windows.Forms.TextBox
        Me.btnCard = New System.Windows.Forms.Button
        Me.btnMail = New System.Windows.Forms.Button
        Me.txtSerie = New System.Windows.Forms.TextBox
        Me.txtNumSerie = New System.Windows.Forms.TextBox
        Me.lblProvincia = New System.Windows.Forms.Label
        Me.txtComunidad = New System.Windows.Forms.TextBox
        Me.cmbProv = New System.Windows.Forms.ComboBox
        Me.txtCodPais = New System.Windows.Forms.TextBox
        Me.cmbPais = New System.Windows.Forms.ComboBox
        Me.txtCodProv = New System.Windows.Forms.TextBox
        Me.btnLibera = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(576, 480)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 32
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(16, 480)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 48)
        Me.Button3.TabIndex = 15
        '
        'lblNumHab
        '
        Me.lblNumHab.Location = New System.Drawing.Point(24, 48)
        Me.lblNumHab.Name = "lblNumHab"
        Me.lblNumHab.Size = New System.Drawing.Size(104, 23)
        Me.lblNumHab.TabIndex = 34
        Me.lblNumHab.Text = "lblNumHab"
        '
        'cmbNumHab
        '
        Me.cmbNumHab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumHab.Location = New System.Drawing.Point(136, 48)
        Me.cmbNumHab.Name = "cmbNumHab"
        Me.cmbNumHab.Size = New System.Drawing.Size(88, 21)
        Me.cmbNumHab.TabIndex = 35
        '
        'lblTipoHab
        '
        Me.lblTipoHab.Location = New System.Drawing.Point(232, 48)
        Me.lblTipoHab.Name = "lblTipoHab"
        Me.lblTipoHab.Size = New System.Drawing.Size(112, 23)
        Me.lblTipoHab.TabIndex = 36
        Me.lblTipoHab.Text = "lbltipoHab"
        '
        'txtTipo
        '
        Me.txtTipo.Enabled = False
        Me.txtTipo.Location = New System.Drawing.Point(344, 48)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(88, 20)
        Me.txtTipo.TabIndex = 37
        Me.txtTipo.Text = "TextBox1"
        '
        'lblFechaIn
        '
        Me.lblFechaIn.Location = New System.Drawing.Point(24, 112)
        Me.lblFechaIn.Name = "lblFechaIn"
        Me.lblFechaIn.TabIndex = 38
        Me.lblFechaIn.Text = "lblFechaIn"
        '
        'txtFechaIn
        '
        Me.txtFechaIn.Enabled = False
        Me.txtFechaIn.Location = New System.Drawing.Point(136, 112)
        Me.txtFechaIn.Name = "txtFechaIn"
        Me.txtFechaIn.Size = New System.Drawing.Size(72, 20)
        Me.txtFechaIn.TabIndex = 39
        Me.txtFechaIn.Text = "TextBox1"
        '
        'calendario
        '
        Me.calendario.Location = New System.Drawing.Point(464, 136)
        Me.calendario.Name = "calendario"
        Me.calendario.TabIndex = 40
        Me.calendario.Visible = False
        '
        'cmCalendario
        '
        Me.cmCalendario.Image = CType(resources.GetObject("cmCalendario.Image"), System.Drawing.Image)
        Me.cmCalendario.Location = New System.Drawing.Point(216, 112)
        Me.cmCalendario.Name = "cmCalendario"
        Me.cmCalendario.Size = New System.Drawing.Size(32, 23)
        Me.cmCalendario.TabIndex = 41
        '
        'txtEstancia
        '
        Me.txtEstancia.Location = New System.Drawing.Point(352, 112)
        Me.txtEstancia.Name = "txtEstancia"
        Me.txtEstancia.Size = New System.Drawing.Size(56, 20)
        Me.txtEstancia.TabIndex = 1
        Me.txtEstancia.Text = "TextBox1"
        '
        'lblEstancia
        '
        Me.lblEstancia.Location = New System.Drawing.Point(280, 112)
        Me.lblEstancia.Name = "lblEstancia"
        Me.lblEstancia.Size = New System.Drawing.Size(72, 23)
        Me.lblEstancia.TabIndex = 42
        Me.lblEstancia.Text = "lblEstancia"
        '
        'txtFechaOut
        '
        Me.txtFechaOut.Enabled = False
        Me.txtFechaOut.Location = New System.Drawing.Point(528, 112)
        Me.txtFechaOut.Name = "txtFechaOut"
        Me.txtFechaOut.Size = New System.Drawing.Size(72, 20)
        Me.txtFechaOut.TabIndex = 45
        Me.txtFechaOut.Text = "TextBox1"
        '
        'lblFechaOut
        '
        Me.lblFechaOut.Location = New System.Drawing.Point(416, 112)
        Me.lblFechaOut.Name = "lblFechaOut"
        Me.lblFechaOut.TabIndex = 44
        Me.lblFechaOut.Text = "lblFechaOut"
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(608, 112)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 23)
        Me.Button4.TabIndex = 46
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(248, 160)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
        Me.cmdBuscar.TabIndex = 71
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(136, 416)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(368, 48)
        Me.txtObservaciones.TabIndex = 15
        Me.txtObservaciones.Text = "TextBox12"
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Location = New System.Drawing.Point(24, 416)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(104, 16)
        Me.lblObservaciones.TabIndex = 69
        Me.lblObservaciones.Text = "lblObservaciones"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(136, 368)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(304, 20)
        Me.txtEmail.TabIndex = 12
        Me.txtEmail.Text = "TextBox11"
        '
        'lblemail
        '
        Me.lblemail.Location = New System.Drawing.Point(24, 368)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(104, 16)
        Me.lblemail.TabIndex = 67
        Me.lblemail.Text = "lblemail"
        '
        'cmbTipoCli
        '
        Me.cmbTipoCli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoCli.Location = New System.Drawing.Point(136, 392)
        Me.cmbTipoCli.Name = "cmbTipoCli"
        Me.cmbTipoCli.Size = New System.Drawing.Size(136, 21)
        Me.cmbTipoCli.TabIndex = 13
        '
        'lblTipocli
        '
        Me.lblTipocli.Location = New System.Drawing.Point(24, 392)
        Me.lblTipocli.Name = "lblTipocli"
        Me.lblTipocli.Size = New System.Drawing.Size(104, 16)
        Me.lblTipocli.TabIndex = 65
        Me.lblTipocli.Text = "lbltipocli"
        '
        'lblPais
        '
        Me.lblPais.Location = New System.Drawing.Point(24, 320)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(104, 16)
        Me.lblPais.TabIndex = 63
        Me.lblPais.Text = "lblpais"
        '
        'txtApellidos
        '
        Me.txtApellidos.Location = New System.Drawing.Point(136, 224)
        Me.txtApellidos.Name = "txtApellidos"
        Me.txtApellidos.Size = New System.Drawing.Size(144, 20)
        Me.txtApellidos.TabIndex = 4
        Me.txtApellidos.Text = "TextBox9"
        '
        'lblApellidos
        '
        Me.lblApellidos.Location = New System.Drawing.Point(24, 224)
        Me.lblApellidos.Name = "lblApellidos"
        Me.lblApellidos.Size = New System.Drawing.Size(104, 16)
        Me.lblApellidos.TabIndex = 61
        Me.lblApellidos.Text = "lblApellidos"
        '
        'txtMovil
        '
        Me.txtMovil.Location = New System.Drawing.Point(288, 344)
        Me.txtMovil.Name = "txtMovil"
        Me.txtMovil.Size = New System.Drawing.Size(152, 20)
        Me.txtMovil.TabIndex = 11
        Me.txtMovil.Text = "TextBox6"
        '
        'txtTlf
        '
        Me.txtTlf.Location = New System.Drawing.Point(136, 344)
        Me.txtTlf.Name = "txtTlf"
        Me.txtTlf.Size = New System.Drawing.Size(136, 20)
        Me.txtTlf.TabIndex = 10
        Me.txtTlf.Text = "TextBox7"
        '
        'lbltelefono
        '
        Me.lbltelefono.Location = New System.Drawing.Point(24, 344)
        Me.lbltelefono.Name = "lbltelefono"
        Me.lbltelefono.Size = New System.Drawing.Size(104, 16)
        Me.lbltelefono.TabIndex = 56
        Me.lbltelefono.Text = "lbltelfono"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.Location = New System.Drawing.Point(224, 272)
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(216, 20)
        Me.txtPoblacion.TabIndex = 8
        Me.txtPoblacion.Text = "TextBox5"
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(136, 272)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(80, 20)
        Me.txtCP.TabIndex = 7
        Me.txtCP.Text = "TextBox4"
        '
        'lblPoblacion
        '
        Me.lblPoblacion.Location = New System.Drawing.Point(24, 272)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(104, 16)
        Me.lblPoblacion.TabIndex = 53
        Me.lblPoblacion.Text = "lblpoblacion"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(136, 248)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(304, 20)
        Me.txtDireccion.TabIndex = 6
        Me.txtDireccion.Text = "TextBox3"
        '
        'lbldireccion
        '
        Me.lbldireccion.Location = New System.Drawing.Point(24, 248)
        Me.lbldireccion.Name = "lbldireccion"
        Me.lbldireccion.Size = New System.Drawing.Size(104, 16)
        Me.lbldireccion.TabIndex = 51
        Me.lbldireccion.Text = "lbldireccion"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(136, 200)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(304, 20)
        Me.txtNombre.TabIndex = 3
        Me.txtNombre.Text = "TextBox2"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(24, 200)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(104, 16)
        Me.lblnombre.TabIndex = 49
        Me.lblnombre.Text = "lblnombre"
        '
        'txtCIF
        '
        Me.txtCIF.Location = New System.Drawing.Point(136, 176)
        Me.txtCIF.Name = "txtCIF"
        Me.txtCIF.TabIndex = 2
        Me.txtCIF.Text = "TextBox1"
        '
        'lblCIF
        '
        Me.lblCIF.Location = New System.Drawing.Point(24, 176)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(104, 16)
        Me.lblCIF.TabIndex = 47
        Me.lblCIF.Text = "lblCif"
        '
        'txtDto
        '
        Me.txtDto.Location = New System.Drawing.Point(368, 392)
        Me.txtDto.Name = "txtDto"
        Me.txtDto.Size = New System.Drawing.Size(72, 20)
        Me.txtDto.TabIndex = 14
        Me.txtDto.Text = "TextBox3"
        '
        'lblDto
        '
        Me.lblDto.Location = New System.Drawing.Point(304, 392)
        Me.lblDto.Name = "lblDto"
        Me.lblDto.Size = New System.Drawing.Size(56, 23)
        Me.lblDto.TabIndex = 72
        Me.lblDto.Text = "lblDto"
        Me.lblDto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(256, 480)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 48)
        Me.Button1.TabIndex = 74
        '
        'cmdFicha
        '
        Me.cmdFicha.Image = CType(resources.GetObject("cmdFicha.Image"), System.Drawing.Image)
        Me.cmdFicha.Location = New System.Drawing.Point(176, 480)
        Me.cmdFicha.Name = "cmdFicha"
        Me.cmdFicha.Size = New System.Drawing.Size(64, 48)
        Me.cmdFicha.TabIndex = 75
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(416, 480)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 48)
        Me.Button6.TabIndex = 76
        '
        'lblReserva
        '
        Me.lblReserva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReserva.Location = New System.Drawing.Point(440, 8)
        Me.lblReserva.Name = "lblReserva"
        Me.lblReserva.Size = New System.Drawing.Size(80, 23)
        Me.lblReserva.TabIndex = 77
        Me.lblReserva.Text = "Label2"
        '
        'txtFechaReserva
        '
        Me.txtFechaReserva.Enabled = False
        Me.txtFechaReserva.Location = New System.Drawing.Point(528, 8)
        Me.txtFechaReserva.Name = "txtFechaReserva"
        Me.txtFechaReserva.Size = New System.Drawing.Size(112, 20)
        Me.txtFechaReserva.TabIndex = 78
        Me.txtFechaReserva.Text = "TextBox1"
        '
        'cmdFactura
        '
        Me.cmdFactura.Image = CType(resources.GetObject("cmdFactura.Image"), System.Drawing.Image)
        Me.cmdFactura.Location = New System.Drawing.Point(336, 480)
        Me.cmdFactura.Name = "cmdFactura"
        Me.cmdFactura.Size = New System.Drawing.Size(64, 48)
        Me.cmdFactura.TabIndex = 79
        '
        'chkFacturado
        '
        Me.chkFacturado.Enabled = False
        Me.chkFacturado.Location = New System.Drawing.Point(528, 416)
        Me.chkFacturado.Name = "chkFacturado"
        Me.chkFacturado.TabIndex = 81
        '
        'txtFra
        '
        Me.txtFra.Enabled = False
        Me.txtFra.Location = New System.Drawing.Point(544, 440)
        Me.txtFra.Name = "txtFra"
        Me.txtFra.Size = New System.Drawing.Size(40, 20)
        Me.txtFra.TabIndex = 82
        Me.txtFra.Text = ""
        '
        'txtapellidos2
        '
        Me.txtapellidos2.Location = New System.Drawing.Point(288, 224)
        Me.txtapellidos2.Name = "txtapellidos2"
        Me.txtapellidos2.Size = New System.Drawing.Size(152, 20)
        Me.txtapellidos2.TabIndex = 5
        Me.txtapellidos2.Text = "TextBox9"
        '
        'lblAdultos
        '
        Me.lblAdultos.Location = New System.Drawing.Point(472, 296)
        Me.lblAdultos.Name = "lblAdultos"
        Me.lblAdultos.Size = New System.Drawing.Size(80, 16)
        Me.lblAdultos.TabIndex = 83
        Me.lblAdultos.Text = "lblAdultos"
        '
        'txtAdulto
        '
        Me.txtAdulto.Location = New System.Drawing.Point(560, 296)
        Me.txtAdulto.Name = "txtAdulto"
        Me.txtAdulto.Size = New System.Drawing.Size(40, 20)
        Me.txtAdulto.TabIndex = 84
        Me.txtAdulto.Text = "TextBox1"
        '
        'txtNino
        '
        Me.txtNino.Location = New System.Drawing.Point(560, 320)
        Me.txtNino.Name = "txtNino"
        Me.txtNino.Size = New System.Drawing.Size(40, 20)
        Me.txtNino.TabIndex = 86
        Me.txtNino.Text = "TextBox2"
        '
        'lblNinos
        '
        Me.lblNinos.Location = New System.Drawing.Point(472, 320)
        Me.lblNinos.Name = "lblNinos"
        Me.lblNinos.Size = New System.Drawing.Size(80, 16)
        Me.lblNinos.TabIndex = 85
        Me.lblNinos.Text = "lblNinos"
        '
        'cmdPartes
        '
        Me.cmdPartes.Image = CType(resources.GetObject("cmdPartes.Image"), System.Drawing.Image)
        Me.cmdPartes.Location = New System.Drawing.Point(552, 344)
        Me.cmdPartes.Name = "cmdPartes"
        Me.cmdPartes.Size = New System.Drawing.Size(64, 40)
        Me.cmdPartes.TabIndex = 87
        '
        'lblContrato
        '
        Me.lblContrato.Location = New System.Drawing.Point(24, 8)
        Me.lblContrato.Name = "lblContrato"
        Me.lblContrato.Size = New System.Drawing.Size(104, 23)
        Me.lblContrato.TabIndex = 88
        Me.lblContrato.Text = "lblContrato"
        '
        'cbContrato
        '
        Me.cbContrato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContrato.Location = New System.Drawing.Point(136, 8)
        Me.cbContrato.Name = "cbContrato"
        Me.cbContrato.Size = New System.Drawing.Size(144, 21)
        Me.cbContrato.TabIndex = 89
        '
        'cbRegimen
        '
        Me.cbRegimen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRegimen.Location = New System.Drawing.Point(544, 48)
        Me.cbRegimen.Name = "cbRegimen"
        Me.cbRegimen.Size = New System.Drawing.Size(96, 21)
        Me.cbRegimen.TabIndex = 91
        '
        'lblRegimen
        '
        Me.lblRegimen.Location = New System.Drawing.Point(440, 48)
        Me.lblRegimen.Name = "lblRegimen"
        Me.lblRegimen.Size = New System.Drawing.Size(88, 23)
        Me.lblRegimen.TabIndex = 90
        Me.lblRegimen.Text = "lblRegimen"
        '
        'txtAlb
        '
        Me.txtAlb.Enabled = False
        Me.txtAlb.Location = New System.Drawing.Point(592, 440)
        Me.txtAlb.Name = "txtAlb"
        Me.txtAlb.Size = New System.Drawing.Size(40, 20)
        Me.txtAlb.TabIndex = 92
        Me.txtAlb.Text = ""
        '
        'ImgAnterior
        '
        Me.ImgAnterior.Image = CType(resources.GetObject("ImgAnterior.Image"), System.Drawing.Image)
        Me.ImgAnterior.Location = New System.Drawing.Point(8, 72)
        Me.ImgAnterior.Name = "ImgAnterior"
        Me.ImgAnterior.Size = New System.Drawing.Size(32, 32)
        Me.ImgAnterior.TabIndex = 93
        Me.ImgAnterior.TabStop = False
        Me.ImgAnterior.Visible = False
        '
        'lblAnterior
        '
        Me.lblAnterior.Location = New System.Drawing.Point(48, 80)
        Me.lblAnterior.Name = "lblAnterior"
        Me.lblAnterior.Size = New System.Drawing.Size(168, 16)
        Me.lblAnterior.TabIndex = 94
        Me.lblAnterior.Text = "lblAnterior"
        Me.lblAnterior.Visible = False
        '
        'txtAnterior
        '
        Me.txtAnterior.Enabled = False
        Me.txtAnterior.Location = New System.Drawing.Point(224, 80)
        Me.txtAnterior.Name = "txtAnterior"
        Me.txtAnterior.Size = New System.Drawing.Size(88, 20)
        Me.txtAnterior.TabIndex = 95
        Me.txtAnterior.Text = "txtAnterior"
        Me.txtAnterior.Visible = False
        '
        'txtFechaCambio
        '
        Me.txtFechaCambio.Enabled = False
        Me.txtFechaCambio.Location = New System.Drawing.Point(320, 80)
        Me.txtFechaCambio.Name = "txtFechaCambio"
        Me.txtFechaCambio.Size = New System.Drawing.Size(88, 20)
        Me.txtFechaCambio.TabIndex = 96
        Me.txtFechaCambio.Text = "txtFechaCambio"
        Me.txtFechaCambio.Visible = False
        '
        'btnCard
        '
        Me.btnCard.Image = CType(resources.GetObject("btnCard.Image"), System.Drawing.Image)
        Me.btnCard.Location = New System.Drawing.Point(96, 480)
        Me.btnCard.Name = "btnCard"
        Me.btnCard.Size = New System.Drawing.Size(64, 48)
        Me.btnCard.TabIndex = 97
        '
        'btnMail
        '
        Me.btnMail.Enabled = False
        Me.btnMail.Image = CType(resources.GetObject("btnMail.Image"), System.Drawing.Image)
        Me.btnMail.Location = New System.Drawing.Point(304, 160)
        Me.btnMail.Name = "btnMail"
        Me.btnMail.Size = New System.Drawing.Size(40, 32)
        Me.btnMail.TabIndex = 98
        '
        'txtSerie
        '
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(512, 440)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(24, 20)
        Me.txtSerie.TabIndex = 99
        Me.txtSerie.Text = ""
        '
        'txtNumSerie
        '
        Me.txtNumSerie.Enabled = False
        Me.txtNumSerie.Location = New System.Drawing.Point(544, 464)
        Me.txtNumSerie.Name = "txtNumSerie"
        Me.txtNumSerie.Size = New System.Drawing.Size(16, 20)
        Me.txtNumSerie.TabIndex = 100
        Me.txtNumSerie.Text = ""
        Me.txtNumSerie.Visible = False
        '
        'lblProvincia
        '
        Me.lblProvincia.Location = New System.Drawing.Point(24, 296)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(104, 16)
        Me.lblProvincia.TabIndex = 101
        Me.lblProvincia.Text = "lblprovincia"
        '
        'txtComunidad
        '
        Me.txtComunidad.Location = New System.Drawing.Point(304, 296)
        Me.txtComunidad.Name = "txtComunidad"
        Me.txtComunidad.ReadOnly = True
        Me.txtComunidad.Size = New System.Drawing.Size(136, 20)
        Me.txtComunidad.TabIndex = 103
        Me.txtComunidad.Text = "txtComunidad"
        '
        'cmbProv
        '
        Me.cmbProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProv.Location = New System.Drawing.Point(136, 296)
        Me.cmbProv.Name = "cmbProv"
        Me.cmbProv.Size = New System.Drawing.Size(160, 21)
        Me.cmbProv.TabIndex = 104
        '
        'txtCodPais
        '
        Me.txtCodPais.Location = New System.Drawing.Point(376, 320)
        Me.txtCodPais.Name = "txtCodPais"
        Me.txtCodPais.ReadOnly = True
        Me.txtCodPais.Size = New System.Drawing.Size(64, 20)
        Me.txtCodPais.TabIndex = 105
        Me.txtCodPais.Text = "txtCodPais"
        '
        'cmbPais
        '
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.Location = New System.Drawing.Point(136, 320)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(232, 21)
        Me.cmbPais.TabIndex = 106
        '
        'txtCodProv
        '
        Me.txtCodProv.Location = New System.Drawing.Point(448, 392)
        Me.txtCodProv.Name = "txtCodProv"
        Me.txtCodProv.Size = New System.Drawing.Size(56, 20)
        Me.txtCodProv.TabIndex = 107
        Me.txtCodProv.Text = "txtCodProv"
        Me.txtCodProv.Visible = False
        '
        'btnLibera
        '
        Me.btnLibera.Image = CType(resources.GetObject("btnLibera.Image"), System.Drawing.Image)
        Me.btnLibera.Location = New System.Drawing.Point(496, 480)
        Me.btnLibera.Name = "btnLibera"
        Me.btnLibera.Size = New System.Drawing.Size(64, 48)
        Me.btnLibera.TabIndex = 108
        '
        'frmReserva
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(658, 535)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnLibera)
        Me.Controls.Add(Me.txtCodProv)
        Me.Controls.Add(Me.cmbPais)
        Me.Controls.Add(Me.txtCodPais)
        Me.Controls.Add(Me.cmbProv)
        Me.Controls.Add(Me.txtComunidad)
        Me.Controls.Add(Me.lblProvincia)
        Me.Controls.Add(Me.txtNumSerie)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.btnMail)
        Me.Controls.Add(Me.btnCard)
        Me.Controls.Add(Me.txtFechaCambio)
        Me.Controls.Add(Me.txtAnterior)
        Me.Controls.Add(Me.txtAlb)
        Me.Controls.Add(Me.txtNino)
        Me.Controls.Add(Me.txtAdulto)
        Me.Controls.Add(Me.txtapellidos2)
        Me.Controls.Add(Me.txtFra)
        Me.Controls.Add(Me.txtFechaReserva)
        Me.Controls.Add(Me.txtDto)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtApellidos)
        Me.Controls.Add(Me.txtMovil)
        Me.Controls.Add(Me.txtTlf)
        Me.Controls.Add(Me.txtPoblacion)
        Me.Controls.Add(Me.txtCP)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtCIF)
        Me.Controls.Add(Me.txtFechaOut)
        Me.Controls.Add(Me.txtEstancia)
        Me.Controls.Add(Me.txtFechaIn)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.lblAnterior)
        Me.Controls.Add(Me.ImgAnterior)
        Me.Controls.Add(Me.cbRegimen)
        Me.Controls.Add(Me.lblRegimen)
        Me.Controls.Add(Me.cbContrato)
        Me.Controls.Add(Me.lblContrato)
        Me.Controls.Add(Me.cmdPartes)
        Me.Controls.Add(Me.lblNinos)
        Me.Controls.Add(Me.lblAdultos)
        Me.Controls.Add(Me.chkFacturado)
        Me.Controls.Add(Me.cmdFactura)
        Me.Controls.Add(Me.lblReserva)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.cmdFicha)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblDto)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.lblObservaciones)
        Me.Controls.Add(Me.lblemail)
        Me.Controls.Add(Me.cmbTipoCli)
        Me.Controls.Add(Me.lblTipocli)
        Me.Controls.Add(Me.lblPais)
        Me.Controls.Add(Me.lblApellidos)
        Me.Controls.Add(Me.lbltelefono)
        Me.Controls.Add(Me.lblPoblacion)
        Me.Controls.Add(Me.lbldireccion)
        Me.Controls.Add(Me.lblnombre)
        Me.Controls.Add(Me.lblCIF)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.lblFechaOut)
        Me.Controls.Add(Me.lblEstancia)
        Me.Controls.Add(Me.cmCalendario)
        Me.Controls.Add(Me.calendario)
        Me.Controls.Add(Me.lblFechaIn)
        Me.Controls.Add(Me.lblTipoHab)
        Me.Controls.Add(Me.cmbNumHab)
        Me.Controls.Add(Me.lblNumHab)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReserva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
