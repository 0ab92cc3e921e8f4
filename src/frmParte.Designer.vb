<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmParte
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmParte))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.lblFechaNac = New System.Windows.Forms.Label
        Me.txtNacionalidad = New System.Windows.Forms.TextBox
        Me.lblNacionalidad = New System.Windows.Forms.Label
        Me.txtFechaExp = New System.Windows.Forms.TextBox
        Me.lblFechaExp = New System.Windows.Forms.Label
        Me.cmdTipoDoc = New System.Windows.Forms.ComboBox
        Me.txtapellidos2 = New System.Windows.Forms.TextBox
        Me.txtApellidos = New System.Windows.Forms.TextBox
        Me.lblApellidos = New System.Windows.Forms.Label
        Me.txtFechaNac = New System.Windows.Forms.TextBox
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblnombre = New System.Windows.Forms.Label
        Me.txtCIF = New System.Windows.Forms.TextBox
        Me.lblCIF = New System.Windows.Forms.Label
        Me.txtReserva = New System.Windows.Forms.TextBox
        Me.lblReserva = New System.Windows.Forms.Label
        Me.lblPais = New System.Windows.Forms.Label
        Me.rbMujer = New System.Windows.Forms.RadioButton
        Me.rbHombre = New System.Windows.Forms.RadioButton
        Me.txtFechaIn = New System.Windows.Forms.TextBox
        Me.lblFechaIn = New System.Windows.Forms.Label
        Me.lblNumAdult = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblNum = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAdelante = New System.Windows.Forms.Button
        Me.btnAtras = New System.Windows.Forms.Button
        Me.lblPaisRes = New System.Windows.Forms.Label
        Me.lblProv = New System.Windows.Forms.Label
        Me.txtPaisCode = New System.Windows.Forms.TextBox
        Me.txtCom = New System.Windows.Forms.TextBox
        Me.GbResidencia = New System.Windows.Forms.GroupBox
        Me.cmbProv = New System.Windows.Forms.ComboBox
        Me.cmbPaisRes = New System.Windows.Forms.ComboBox
        Me.txtCodProv = New System.Windows.Forms.TextBox
        Me.cmbPais = New System.Windows.Forms.ComboBox
        Me.GbResidencia.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(464, 352)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(272, 352)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'lblFechaNac
        '
        Me.lblFechaNac.Location = New System.Drawing.Point(80, 184)
        Me.lblFechaNac.Name = "lblFechaNac"
        Me.lblFechaNac.Size = New System.Drawing.Size(104, 16)
        Me.lblFechaNac.TabIndex = 82
        Me.lblFechaNac.Text = "lblFechaNac"
        '
        'txtNacionalidad
        '
        Me.txtNacionalidad.Location = New System.Drawing.Point(448, 160)
        Me.txtNacionalidad.Name = "txtNacionalidad"
        Me.txtNacionalidad.Size = New System.Drawing.Size(128, 20)
        Me.txtNacionalidad.TabIndex = 76
        Me.txtNacionalidad.Text = "TextBox10"
        '
        'lblNacionalidad
        '
        Me.lblNacionalidad.Location = New System.Drawing.Point(336, 160)
        Me.lblNacionalidad.Name = "lblNacionalidad"
        Me.lblNacionalidad.Size = New System.Drawing.Size(104, 16)
        Me.lblNacionalidad.TabIndex = 81
        Me.lblNacionalidad.Text = "lblNacionalidad"
        '
        'txtFechaExp
        '
        Me.txtFechaExp.Location = New System.Drawing.Point(192, 88)
        Me.txtFechaExp.Name = "txtFechaExp"
        Me.txtFechaExp.Size = New System.Drawing.Size(136, 20)
        Me.txtFechaExp.TabIndex = 69
        Me.txtFechaExp.Text = "txtFechaExp"
        '
        'lblFechaExp
        '
        Me.lblFechaExp.Location = New System.Drawing.Point(80, 88)
        Me.lblFechaExp.Name = "lblFechaExp"
        Me.lblFechaExp.Size = New System.Drawing.Size(104, 24)
        Me.lblFechaExp.TabIndex = 80
        Me.lblFechaExp.Text = "lblFechaExp"
        '
        'cmdTipoDoc
        '
        Me.cmdTipoDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdTipoDoc.Location = New System.Drawing.Point(192, 64)
        Me.cmdTipoDoc.Name = "cmdTipoDoc"
        Me.cmdTipoDoc.Size = New System.Drawing.Size(88, 21)
        Me.cmdTipoDoc.TabIndex = 67
        '
        'txtapellidos2
        '
        Me.txtapellidos2.Location = New System.Drawing.Point(384, 136)
        Me.txtapellidos2.Name = "txtapellidos2"
        Me.txtapellidos2.Size = New System.Drawing.Size(192, 20)
        Me.txtapellidos2.TabIndex = 74
        Me.txtapellidos2.Text = "TextBox9"
        '
        'txtApellidos
        '
        Me.txtApellidos.Location = New System.Drawing.Point(192, 136)
        Me.txtApellidos.Name = "txtApellidos"
        Me.txtApellidos.Size = New System.Drawing.Size(184, 20)
        Me.txtApellidos.TabIndex = 73
        Me.txtApellidos.Text = "TextBox9"
        '
        'lblApellidos
        '
        Me.lblApellidos.Location = New System.Drawing.Point(80, 136)
        Me.lblApellidos.Name = "lblApellidos"
        Me.lblApellidos.Size = New System.Drawing.Size(104, 16)
        Me.lblApellidos.TabIndex = 79
        Me.lblApellidos.Text = "lblApellidos"
        '
        'txtFechaNac
        '
        Me.txtFechaNac.Location = New System.Drawing.Point(192, 184)
        Me.txtFechaNac.Name = "txtFechaNac"
        Me.txtFechaNac.Size = New System.Drawing.Size(136, 20)
        Me.txtFechaNac.TabIndex = 78
        Me.txtFechaNac.Text = "TextBox6"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(192, 112)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(384, 20)
        Me.txtNombre.TabIndex = 71
        Me.txtNombre.Text = "TextBox2"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(80, 112)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(104, 16)
        Me.lblnombre.TabIndex = 72
        Me.lblnombre.Text = "lblnombre"
        '
        'txtCIF
        '
        Me.txtCIF.Location = New System.Drawing.Point(288, 64)
        Me.txtCIF.Name = "txtCIF"
        Me.txtCIF.Size = New System.Drawing.Size(104, 20)
        Me.txtCIF.TabIndex = 68
        Me.txtCIF.Text = "TextBox1"
        '
        'lblCIF
        '
        Me.lblCIF.Location = New System.Drawing.Point(80, 64)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(104, 16)
        Me.lblCIF.TabIndex = 70
        Me.lblCIF.Text = "lblCif"
        '
        'txtReserva
        '
        Me.txtReserva.Enabled = False
        Me.txtReserva.Location = New System.Drawing.Point(192, 16)
        Me.txtReserva.Name = "txtReserva"
        Me.txtReserva.Size = New System.Drawing.Size(80, 20)
        Me.txtReserva.TabIndex = 84
        Me.txtReserva.Text = "TextBox1"
        '
        'lblReserva
        '
        Me.lblReserva.Location = New System.Drawing.Point(80, 16)
        Me.lblReserva.Name = "lblReserva"
        Me.lblReserva.TabIndex = 83
        Me.lblReserva.Text = "lblReserva"
        '
        'lblPais
        '
        Me.lblPais.Location = New System.Drawing.Point(80, 160)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(104, 16)
        Me.lblPais.TabIndex = 85
        Me.lblPais.Text = "lblpais"
        '
        'rbMujer
        '
        Me.rbMujer.Location = New System.Drawing.Point(320, 312)
        Me.rbMujer.Name = "rbMujer"
        Me.rbMujer.TabIndex = 88
        Me.rbMujer.Text = "rbMujer"
        '
        'rbHombre
        '
        Me.rbHombre.Location = New System.Drawing.Point(200, 312)
        Me.rbHombre.Name = "rbHombre"
        Me.rbHombre.TabIndex = 87
        Me.rbHombre.Text = "rbHombre"
        '
        'txtFechaIn
        '
        Me.txtFechaIn.Location = New System.Drawing.Point(192, 40)
        Me.txtFechaIn.Name = "txtFechaIn"
        Me.txtFechaIn.Size = New System.Drawing.Size(80, 20)
        Me.txtFechaIn.TabIndex = 90
        Me.txtFechaIn.Text = "TextBox1"
        '
        'lblFechaIn
        '
        Me.lblFechaIn.Location = New System.Drawing.Point(80, 40)
        Me.lblFechaIn.Name = "lblFechaIn"
        Me.lblFechaIn.TabIndex = 89
        Me.lblFechaIn.Text = "lblFechaIn"
        '
        'lblNumAdult
        '
        Me.lblNumAdult.Location = New System.Drawing.Point(544, 8)
        Me.lblNumAdult.Name = "lblNumAdult"
        Me.lblNumAdult.Size = New System.Drawing.Size(40, 23)
        Me.lblNumAdult.TabIndex = 91
        Me.lblNumAdult.Text = "Label1"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(512, 72)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(64, 20)
        Me.txtID.TabIndex = 93
        Me.txtID.Text = "txtID"
        Me.txtID.Visible = False
        '
        'lblNum
        '
        Me.lblNum.Location = New System.Drawing.Point(488, 8)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(40, 23)
        Me.lblNum.TabIndex = 94
        Me.lblNum.Text = "Label1"
        Me.lblNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(528, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 23)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "/"
        '
        'btnAdelante
        '
        Me.btnAdelante.Enabled = False
        Me.btnAdelante.Image = CType(resources.GetObject("btnAdelante.Image"), System.Drawing.Image)
        Me.btnAdelante.Location = New System.Drawing.Point(104, 352)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(64, 48)
        Me.btnAdelante.TabIndex = 97
        '
        'btnAtras
        '
        Me.btnAtras.Enabled = False
        Me.btnAtras.Image = CType(resources.GetObject("btnAtras.Image"), System.Drawing.Image)
        Me.btnAtras.Location = New System.Drawing.Point(32, 352)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(64, 48)
        Me.btnAtras.TabIndex = 96
        '
        'lblPaisRes
        '
        Me.lblPaisRes.Location = New System.Drawing.Point(32, 24)
        Me.lblPaisRes.Name = "lblPaisRes"
        Me.lblPaisRes.Size = New System.Drawing.Size(104, 16)
        Me.lblPaisRes.TabIndex = 101
        Me.lblPaisRes.Text = "lblpais"
        '
        'lblProv
        '
        Me.lblProv.Location = New System.Drawing.Point(32, 48)
        Me.lblProv.Name = "lblProv"
        Me.lblProv.Size = New System.Drawing.Size(104, 16)
        Me.lblProv.TabIndex = 100
        Me.lblProv.Text = "Label3"
        '
        'txtPaisCode
        '
        Me.txtPaisCode.Location = New System.Drawing.Point(312, 16)
        Me.txtPaisCode.Name = "txtPaisCode"
        Me.txtPaisCode.ReadOnly = True
        Me.txtPaisCode.Size = New System.Drawing.Size(120, 20)
        Me.txtPaisCode.TabIndex = 98
        Me.txtPaisCode.Text = "TextBox10"
        '
        'txtCom
        '
        Me.txtCom.Location = New System.Drawing.Point(312, 40)
        Me.txtCom.Name = "txtCom"
        Me.txtCom.ReadOnly = True
        Me.txtCom.Size = New System.Drawing.Size(120, 20)
        Me.txtCom.TabIndex = 99
        Me.txtCom.Text = "TextBox6"
        '
        'GbResidencia
        '
        Me.GbResidencia.Controls.Add(Me.cmbProv)
        Me.GbResidencia.Controls.Add(Me.cmbPaisRes)
        Me.GbResidencia.Controls.Add(Me.lblPaisRes)
        Me.GbResidencia.Controls.Add(Me.txtPaisCode)
        Me.GbResidencia.Controls.Add(Me.lblProv)
        Me.GbResidencia.Controls.Add(Me.txtCom)
        Me.GbResidencia.Location = New System.Drawing.Point(72, 208)
        Me.GbResidencia.Name = "GbResidencia"
        Me.GbResidencia.Size = New System.Drawing.Size(488, 80)
        Me.GbResidencia.TabIndex = 102
        Me.GbResidencia.TabStop = False
        Me.GbResidencia.Text = "gbResidencia"
        '
        'cmbProv
        '
        Me.cmbProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProv.Location = New System.Drawing.Point(144, 40)
        Me.cmbProv.Name = "cmbProv"
        Me.cmbProv.Size = New System.Drawing.Size(160, 21)
        Me.cmbProv.TabIndex = 103
        '
        'cmbPaisRes
        '
        Me.cmbPaisRes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaisRes.Location = New System.Drawing.Point(144, 16)
        Me.cmbPaisRes.Name = "cmbPaisRes"
        Me.cmbPaisRes.Size = New System.Drawing.Size(160, 21)
        Me.cmbPaisRes.TabIndex = 102
        '
        'txtCodProv
        '
        Me.txtCodProv.Location = New System.Drawing.Point(480, 296)
        Me.txtCodProv.Name = "txtCodProv"
        Me.txtCodProv.Size = New System.Drawing.Size(72, 20)
        Me.txtCodProv.TabIndex = 103
        Me.txtCodProv.Text = "txtCodProv"
        Me.txtCodProv.Visible = False
        '
        'cmbPais
        '
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.Location = New System.Drawing.Point(192, 160)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(144, 21)
        Me.cmbPais.TabIndex = 104
        '
        'frmParte
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(618, 415)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbPais)
        Me.Controls.Add(Me.txtCodProv)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtFechaIn)
        Me.Controls.Add(Me.txtReserva)
        Me.Controls.Add(Me.txtNacionalidad)
        Me.Controls.Add(Me.txtFechaExp)
        Me.Controls.Add(Me.txtapellidos2)
        Me.Controls.Add(Me.txtApellidos)
        Me.Controls.Add(Me.txtFechaNac)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtCIF)
        Me.Controls.Add(Me.GbResidencia)
        Me.Controls.Add(Me.btnAdelante)
        Me.Controls.Add(Me.btnAtras)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNum)
        Me.Controls.Add(Me.lblNumAdult)
        Me.Controls.Add(Me.lblFechaIn)
        Me.Controls.Add(Me.rbMujer)
        Me.Controls.Add(Me.rbHombre)
        Me.Controls.Add(Me.lblPais)
        Me.Controls.Add(Me.lblReserva)
        Me.Controls.Add(Me.lblFechaNac)
        Me.Controls.Add(Me.lblNacionalidad)
        Me.Controls.Add(Me.lblFechaExp)
        Me.Controls.Add(Me.cmdTipoDoc)
        Me.Controls.Add(Me.lblApellidos)
        Me.Controls.Add(Me.lblnombre)
        Me.Controls.Add(Me.lblCIF)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.GbResidencia.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblFechaNac As System.Windows.Forms.Label
    Friend WithEvents txtNacionalidad As System.Windows.Forms.TextBox
    Friend WithEvents lblNacionalidad As System.Windows.Forms.Label
    Friend WithEvents txtFechaExp As System.Windows.Forms.TextBox
    Friend WithEvents lblFechaExp As System.Windows.Forms.Label
    Friend WithEvents cmdTipoDoc As System.Windows.Forms.ComboBox
    Friend WithEvents txtapellidos2 As System.Windows.Forms.TextBox
    Friend WithEvents txtApellidos As System.Windows.Forms.TextBox
    Friend WithEvents lblApellidos As System.Windows.Forms.Label
    Friend WithEvents txtFechaNac As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents txtCIF As System.Windows.Forms.TextBox
    Friend WithEvents lblCIF As System.Windows.Forms.Label
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents txtReserva As System.Windows.Forms.TextBox
    Friend WithEvents lblReserva As System.Windows.Forms.Label
    Friend WithEvents rbMujer As System.Windows.Forms.RadioButton
    Friend WithEvents rbHombre As System.Windows.Forms.RadioButton
    Friend WithEvents txtFechaIn As System.Windows.Forms.TextBox
    Friend WithEvents lblFechaIn As System.Windows.Forms.Label
    Friend WithEvents lblNumAdult As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents lblPaisRes As System.Windows.Forms.Label
    Friend WithEvents lblProv As System.Windows.Forms.Label
    Friend WithEvents txtPaisCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCom As System.Windows.Forms.TextBox
    Friend WithEvents GbResidencia As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPaisRes As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProv As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodProv As System.Windows.Forms.TextBox
    Friend WithEvents cmbPais As System.Windows.Forms.ComboBox
End Class
