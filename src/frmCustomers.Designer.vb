Partial Class frmCustomers
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCustomers))
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblCIF = New System.Windows.Forms.Label
        Me.txtCIF = New System.Windows.Forms.TextBox
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblnombre = New System.Windows.Forms.Label
        Me.txtDireccion = New System.Windows.Forms.TextBox
        Me.lbldireccion = New System.Windows.Forms.Label
        Me.lblPoblacion = New System.Windows.Forms.Label
        Me.txtCP = New System.Windows.Forms.TextBox
        Me.txtPoblacion = New System.Windows.Forms.TextBox
        Me.lbltelefono = New System.Windows.Forms.Label
        Me.txtFechaNac = New System.Windows.Forms.TextBox
        Me.txtTlf = New System.Windows.Forms.TextBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.txtApellidos = New System.Windows.Forms.TextBox
        Me.lblApellidos = New System.Windows.Forms.Label
        Me.lblPais = New System.Windows.Forms.Label
        Me.lblTipocli = New System.Windows.Forms.Label
        Me.cmbTipoCli = New System.Windows.Forms.ComboBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblemail = New System.Windows.Forms.Label
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.lblObservaciones = New System.Windows.Forms.Label
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblProvincia = New System.Windows.Forms.Label
        Me.txtapellidos2 = New System.Windows.Forms.TextBox
        Me.cmdTipoDoc = New System.Windows.Forms.ComboBox
        Me.lblFechaExp = New System.Windows.Forms.Label
        Me.txtFechaExp = New System.Windows.Forms.TextBox
        Me.rbHombre = New System.Windows.Forms.RadioButton
        Me.rbMujer = New System.Windows.Forms.RadioButton
        Me.txtNacionalidad = New System.Windows.Forms.TextBox
        Me.lblNacionalidad = New System.Windows.Forms.Label
        Me.lblFechaNac = New System.Windows.Forms.Label
        Me.lblLugarNac = New System.Windows.Forms.Label
        Me.txtLugarNac = New System.Windows.Forms.TextBox
        Me.txtMovil = New System.Windows.Forms.TextBox
        Me.cmbProv = New System.Windows.Forms.ComboBox
        Me.txtComunidad = New System.Windows.Forms.TextBox
        Me.cmbpais = New System.Windows.Forms.ComboBox
        Me.txtCodProv = New System.Windows.Forms.TextBox
        Me.txtCodPais = New System.Windows.Forms.TextBox
        Me.btnInfo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(384, 368)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(496, 368)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 1
        '
        'lblCIF
        '
        Me.lblCIF.Location = New System.Drawing.Point(40, 48)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(104, 16)
        Me.lblCIF.TabIndex = 2
        Me.lblCIF.Text = "lblCif"
        '
        'txtCIF
        '
        Me.txtCIF.Enabled = False
        Me.txtCIF.Location = New System.Drawing.Point(248, 48)
        Me.txtCIF.Name = "txtCIF"
        Me.txtCIF.Size = New System.Drawing.Size(104, 20)
        Me.txtCIF.TabIndex = 1
        Me.txtCIF.Text = "TextBox1"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(152, 72)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(384, 20)
        Me.txtNombre.TabIndex = 3
        Me.txtNombre.Text = "TextBox2"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(40, 72)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(104, 16)
        Me.lblnombre.TabIndex = 4
        Me.lblnombre.Text = "lblnombre"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(152, 120)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(384, 20)
        Me.txtDireccion.TabIndex = 6
        Me.txtDireccion.Text = "TextBox3"
        '
        'lbldireccion
        '
        Me.lbldireccion.Location = New System.Drawing.Point(40, 120)
        Me.lbldireccion.Name = "lbldireccion"
        Me.lbldireccion.Size = New System.Drawing.Size(104, 16)
        Me.lbldireccion.TabIndex = 6
        Me.lbldireccion.Text = "lbldireccion"
        '
        'lblPoblacion
        '
        Me.lblPoblacion.Location = New System.Drawing.Point(40, 144)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(104, 16)
        Me.lblPoblacion.TabIndex = 8
        Me.lblPoblacion.Text = "lblpoblacion"
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(152, 144)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(80, 20)
        Me.txtCP.TabIndex = 7
        Me.txtCP.Text = "TextBox4"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.Location = New System.Drawing.Point(240, 144)
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(296, 20)
        Me.txtPoblacion.TabIndex = 8
        Me.txtPoblacion.Text = "TextBox5"
        '
        'lbltelefono
        '
        Me.lbltelefono.Location = New System.Drawing.Point(40, 240)
        Me.lbltelefono.Name = "lbltelefono"
        Me.lbltelefono.Size = New System.Drawing.Size(104, 16)
        Me.lbltelefono.TabIndex = 11
        Me.lbltelefono.Text = "lbltelfono"
        '
        'txtFechaNac
        '
        Me.txtFechaNac.Location = New System.Drawing.Point(408, 216)
        Me.txtFechaNac.Name = "txtFechaNac"
        Me.txtFechaNac.Size = New System.Drawing.Size(128, 20)
        Me.txtFechaNac.TabIndex = 13
        Me.txtFechaNac.Text = "TextBox6"
        '
        'txtTlf
        '
        Me.txtTlf.Location = New System.Drawing.Point(152, 240)
        Me.txtTlf.Name = "txtTlf"
        Me.txtTlf.Size = New System.Drawing.Size(176, 20)
        Me.txtTlf.TabIndex = 14
        Me.txtTlf.Text = "TextBox7"
        '
        'txtID
        '
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(152, 24)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(88, 20)
        Me.txtID.TabIndex = 15
        Me.txtID.Text = "TextBox8"
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(40, 24)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(104, 16)
        Me.lblID.TabIndex = 14
        Me.lblID.Text = "lblID"
        '
        'txtApellidos
        '
        Me.txtApellidos.Location = New System.Drawing.Point(152, 96)
        Me.txtApellidos.Name = "txtApellidos"
        Me.txtApellidos.Size = New System.Drawing.Size(184, 20)
        Me.txtApellidos.TabIndex = 4
        Me.txtApellidos.Text = "TextBox9"
        '
        'lblApellidos
        '
        Me.lblApellidos.Location = New System.Drawing.Point(40, 96)
        Me.lblApellidos.Name = "lblApellidos"
        Me.lblApellidos.Size = New System.Drawing.Size(104, 16)
        Me.lblApellidos.TabIndex = 16
        Me.lblApellidos.Text = "lblApellidos"
        '
        'lblPais
        '
        Me.lblPais.Location = New System.Drawing.Point(40, 192)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(104, 16)
        Me.lblPais.TabIndex = 18
        Me.lblPais.Text = "lblpais"
        '
        'lblTipocli
        '
        Me.lblTipocli.Location = New System.Drawing.Point(40, 288)
        Me.lblTipocli.Name = "lblTipocli"
        Me.lblTipocli.Size = New System.Drawing.Size(104, 16)
        Me.lblTipocli.TabIndex = 20
        Me.lblTipocli.Text = "lbltipo"
        '
        'cmbTipoCli
        '
        Me.cmbTipoCli.Location = New System.Drawing.Point(152, 288)
        Me.cmbTipoCli.Name = "cmbTipoCli"
        Me.cmbTipoCli.Size = New System.Drawing.Size(136, 21)
        Me.cmbTipoCli.TabIndex = 17
        Me.cmbTipoCli.Text = "ComboBox1"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(152, 264)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(384, 20)
        Me.txtEmail.TabIndex = 16
        Me.txtEmail.Text = "TextBox11"
        '
        'lblemail
        '
        Me.lblemail.Location = New System.Drawing.Point(40, 264)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(104, 16)
        Me.lblemail.TabIndex = 24
        Me.lblemail.Text = "lblemail"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(152, 312)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(384, 48)
        Me.txtObservaciones.TabIndex = 19
        Me.txtObservaciones.Text = "TextBox12"
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Location = New System.Drawing.Point(40, 312)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(104, 16)
        Me.lblObservaciones.TabIndex = 26
        Me.lblObservaciones.Text = "lblObservaciones"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(248, 8)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
        Me.cmdBuscar.TabIndex = 28
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(48, 368)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 48)
        Me.Button1.TabIndex = 29
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(152, 368)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 54
        '
        'lblProvincia
        '
        Me.lblProvincia.Location = New System.Drawing.Point(40, 168)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(104, 16)
        Me.lblProvincia.TabIndex = 56
        Me.lblProvincia.Text = "lblprovincia"
        '
        'txtapellidos2
        '
        Me.txtapellidos2.Location = New System.Drawing.Point(344, 96)
        Me.txtapellidos2.Name = "txtapellidos2"
        Me.txtapellidos2.Size = New System.Drawing.Size(192, 20)
        Me.txtapellidos2.TabIndex = 5
        Me.txtapellidos2.Text = "TextBox9"
        '
        'cmdTipoDoc
        '
        Me.cmdTipoDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdTipoDoc.Location = New System.Drawing.Point(152, 48)
        Me.cmdTipoDoc.Name = "cmdTipoDoc"
        Me.cmdTipoDoc.Size = New System.Drawing.Size(88, 21)
        Me.cmdTipoDoc.TabIndex = 0
        '
        'lblFechaExp
        '
        Me.lblFechaExp.Location = New System.Drawing.Point(360, 32)
        Me.lblFechaExp.Name = "lblFechaExp"
        Me.lblFechaExp.Size = New System.Drawing.Size(64, 32)
        Me.lblFechaExp.TabIndex = 60
        Me.lblFechaExp.Text = "lblFechaExp"
        '
        'txtFechaExp
        '
        Me.txtFechaExp.Location = New System.Drawing.Point(424, 48)
        Me.txtFechaExp.Name = "txtFechaExp"
        Me.txtFechaExp.Size = New System.Drawing.Size(112, 20)
        Me.txtFechaExp.TabIndex = 2
        Me.txtFechaExp.Text = "txtFechaExp"
        '
        'rbHombre
        '
        Me.rbHombre.Location = New System.Drawing.Point(304, 288)
        Me.rbHombre.Name = "rbHombre"
        Me.rbHombre.TabIndex = 18
        Me.rbHombre.Text = "rbHombre"
        '
        'rbMujer
        '
        Me.rbMujer.Location = New System.Drawing.Point(424, 288)
        Me.rbMujer.Name = "rbMujer"
        Me.rbMujer.TabIndex = 63
        Me.rbMujer.Text = "rbMujer"
        '
        'txtNacionalidad
        '
        Me.txtNacionalidad.Location = New System.Drawing.Point(408, 192)
        Me.txtNacionalidad.Name = "txtNacionalidad"
        Me.txtNacionalidad.Size = New System.Drawing.Size(128, 20)
        Me.txtNacionalidad.TabIndex = 11
        Me.txtNacionalidad.Text = "TextBox10"
        '
        'lblNacionalidad
        '
        Me.lblNacionalidad.Location = New System.Drawing.Point(296, 192)
        Me.lblNacionalidad.Name = "lblNacionalidad"
        Me.lblNacionalidad.Size = New System.Drawing.Size(104, 16)
        Me.lblNacionalidad.TabIndex = 65
        Me.lblNacionalidad.Text = "lblNacionalidad"
        '
        'lblFechaNac
        '
        Me.lblFechaNac.Location = New System.Drawing.Point(296, 216)
        Me.lblFechaNac.Name = "lblFechaNac"
        Me.lblFechaNac.Size = New System.Drawing.Size(104, 16)
        Me.lblFechaNac.TabIndex = 66
        Me.lblFechaNac.Text = "lblFechaNac"
        '
        'lblLugarNac
        '
        Me.lblLugarNac.Location = New System.Drawing.Point(40, 216)
        Me.lblLugarNac.Name = "lblLugarNac"
        Me.lblLugarNac.Size = New System.Drawing.Size(104, 16)
        Me.lblLugarNac.TabIndex = 67
        Me.lblLugarNac.Text = "lblLugarNac"
        '
        'txtLugarNac
        '
        Me.txtLugarNac.Location = New System.Drawing.Point(152, 216)
        Me.txtLugarNac.Name = "txtLugarNac"
        Me.txtLugarNac.Size = New System.Drawing.Size(136, 20)
        Me.txtLugarNac.TabIndex = 12
        Me.txtLugarNac.Text = "TextBox10"
        '
        'txtMovil
        '
        Me.txtMovil.Location = New System.Drawing.Point(344, 240)
        Me.txtMovil.Name = "txtMovil"
        Me.txtMovil.Size = New System.Drawing.Size(192, 20)
        Me.txtMovil.TabIndex = 15
        Me.txtMovil.Text = "TextBox7"
        '
        'cmbProv
        '
        Me.cmbProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProv.Location = New System.Drawing.Point(152, 168)
        Me.cmbProv.Name = "cmbProv"
        Me.cmbProv.Size = New System.Drawing.Size(248, 21)
        Me.cmbProv.TabIndex = 68
        '
        'txtComunidad
        '
        Me.txtComunidad.Location = New System.Drawing.Point(408, 168)
        Me.txtComunidad.Name = "txtComunidad"
        Me.txtComunidad.ReadOnly = True
        Me.txtComunidad.Size = New System.Drawing.Size(128, 20)
        Me.txtComunidad.TabIndex = 69
        Me.txtComunidad.Text = "txtComunidad"
        '
        'cmbpais
        '
        Me.cmbpais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpais.Location = New System.Drawing.Point(152, 192)
        Me.cmbpais.Name = "cmbpais"
        Me.cmbpais.Size = New System.Drawing.Size(136, 21)
        Me.cmbpais.TabIndex = 70
        '
        'txtCodProv
        '
        Me.txtCodProv.Location = New System.Drawing.Point(528, 0)
        Me.txtCodProv.Name = "txtCodProv"
        Me.txtCodProv.Size = New System.Drawing.Size(64, 20)
        Me.txtCodProv.TabIndex = 71
        Me.txtCodProv.Text = "txtCodProv"
        Me.txtCodProv.Visible = False
        '
        'txtCodPais
        '
        Me.txtCodPais.Location = New System.Drawing.Point(528, 24)
        Me.txtCodPais.Name = "txtCodPais"
        Me.txtCodPais.Size = New System.Drawing.Size(64, 20)
        Me.txtCodPais.TabIndex = 72
        Me.txtCodPais.Text = "txtCodPais"
        Me.txtCodPais.Visible = False
        '
        'btnInfo
        '
        Me.btnInfo.Image = CType(resources.GetObject("btnInfo.Image"), System.Drawing.Image)
        Me.btnInfo.Location = New System.Drawing.Point(264, 368)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(64, 48)
        Me.btnInfo.TabIndex = 73
        '
        'frmCustomers
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(594, 424)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.txtCodPais)
        Me.Controls.Add(Me.txtCodProv)
        Me.Controls.Add(Me.cmbpais)
        Me.Controls.Add(Me.txtComunidad)
        Me.Controls.Add(Me.cmbProv)
        Me.Controls.Add(Me.txtMovil)
        Me.Controls.Add(Me.txtLugarNac)
        Me.Controls.Add(Me.lblLugarNac)
        Me.Controls.Add(Me.lblFechaNac)
        Me.Controls.Add(Me.txtNacionalidad)
        Me.Controls.Add(Me.lblNacionalidad)
        Me.Controls.Add(Me.rbMujer)
        Me.Controls.Add(Me.rbHombre)
        Me.Controls.Add(Me.txtFechaExp)
        Me.Controls.Add(Me.lblFechaExp)
        Me.Controls.Add(Me.cmdTipoDoc)
        Me.Controls.Add(Me.txtapellidos2)
        Me.Controls.Add(Me.lblProvincia)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.lblObservaciones)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblemail)
        Me.Controls.Add(Me.cmbTipoCli)
        Me.Controls.Add(Me.lblTipocli)
        Me.Controls.Add(Me.lblPais)
        Me.Controls.Add(Me.txtApellidos)
        Me.Controls.Add(Me.lblApellidos)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.txtFechaNac)
        Me.Controls.Add(Me.txtTlf)
        Me.Controls.Add(Me.lbltelefono)
        Me.Controls.Add(Me.txtPoblacion)
        Me.Controls.Add(Me.txtCP)
        Me.Controls.Add(Me.lblPoblacion)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.lbldireccion)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblnombre)
        Me.Controls.Add(Me.txtCIF)
        Me.Controls.Add(Me.lblCIF)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer
	Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents lblCIF As System.Windows.Forms.Label
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents lbldireccion As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblApellidos As System.Windows.Forms.Label
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents lblTipocli As System.Windows.Forms.Label
    Friend WithEvents lblemail As System.Windows.Forms.Label
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtCIF As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents txtTlf As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtApellidos As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipoCli As System.Windows.Forms.ComboBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents lbltelefono As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblProvincia As System.Windows.Forms.Label
    Friend WithEvents txtFechaNac As System.Windows.Forms.TextBox
    Friend WithEvents txtapellidos2 As System.Windows.Forms.TextBox
	Friend WithEvents cmdTipoDoc As System.Windows.Forms.ComboBox
	Friend WithEvents lblFechaExp As System.Windows.Forms.Label
	Friend WithEvents txtFechaExp As System.Windows.Forms.TextBox
	Friend WithEvents rbHombre As System.Windows.Forms.RadioButton
	Friend WithEvents rbMujer As System.Windows.Forms.RadioButton
	Friend WithEvents txtNacionalidad As System.Windows.Forms.TextBox
	Friend WithEvents lblNacionalidad As System.Windows.Forms.Label
	Friend WithEvents lblFechaNac As System.Windows.Forms.Label
	Friend WithEvents lblLugarNac As System.Windows.Forms.Label
	Friend WithEvents txtLugarNac As System.Windows.Forms.TextBox
	Friend WithEvents txtMovil As System.Windows.Forms.TextBox
	Friend WithEvents cmbProv As System.Windows.Forms.ComboBox
	Friend WithEvents txtComunidad As System.Windows.Forms.TextBox
	Friend WithEvents cmbpais As System.Windows.Forms.ComboBox
	Friend WithEvents txtCodProv As System.Windows.Forms.TextBox
	Friend WithEvents txtCodPais As System.Windows.Forms.TextBox
	Friend WithEvents btnInfo As System.Windows.Forms.Button
#End Region
End Class
