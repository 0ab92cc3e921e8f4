<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCfgPartes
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
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents lblRuta As System.Windows.Forms.Label
	Friend WithEvents txtMail As System.Windows.Forms.TextBox
	Friend WithEvents lblMail As System.Windows.Forms.Label
	Friend WithEvents lblFecha As System.Windows.Forms.Label
	Friend WithEvents lblNumero As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents carpetas As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents txtruta As System.Windows.Forms.TextBox
	Friend WithEvents txtFecha As System.Windows.Forms.TextBox
	Friend WithEvents txtNumero As System.Windows.Forms.TextBox
	Friend WithEvents txtPass As System.Windows.Forms.TextBox
	Friend WithEvents lblPass As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtFTP As System.Windows.Forms.TextBox
	Friend WithEvents chkEnviar As System.Windows.Forms.CheckBox
	Friend WithEvents lblUser As System.Windows.Forms.Label
	Friend WithEvents txtUser As System.Windows.Forms.TextBox


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCfgPartes))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtruta = New System.Windows.Forms.TextBox
        Me.lblRuta = New System.Windows.Forms.Label
        Me.txtFecha = New System.Windows.Forms.TextBox
        Me.lblFecha = New System.Windows.Forms.Label
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.lblMail = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.lblNumero = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.carpetas = New System.Windows.Forms.FolderBrowserDialog
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.lblPass = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtFTP = New System.Windows.Forms.TextBox
        Me.chkEnviar = New System.Windows.Forms.CheckBox
        Me.lblUser = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(288, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(96, 208)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'txtruta
        '
        Me.txtruta.Location = New System.Drawing.Point(184, 72)
        Me.txtruta.Name = "txtruta"
        Me.txtruta.Size = New System.Drawing.Size(272, 20)
        Me.txtruta.TabIndex = 39
        Me.txtruta.Text = "txtRuta"
        '
        'lblRuta
        '
        Me.lblRuta.Location = New System.Drawing.Point(56, 72)
        Me.lblRuta.Name = "lblRuta"
        Me.lblRuta.Size = New System.Drawing.Size(120, 23)
        Me.lblRuta.TabIndex = 38
        Me.lblRuta.Text = "lblRuta"
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(184, 24)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(104, 20)
        Me.txtFecha.TabIndex = 37
        Me.txtFecha.Text = "txtFecha"
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(56, 24)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(120, 23)
        Me.lblFecha.TabIndex = 36
        Me.lblFecha.Text = "lblFecha"
        '
        'txtMail
        '
        Me.txtMail.Location = New System.Drawing.Point(136, 40)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(272, 20)
        Me.txtMail.TabIndex = 43
        Me.txtMail.Text = "txtMail"
        '
        'lblMail
        '
        Me.lblMail.Location = New System.Drawing.Point(8, 40)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(120, 23)
        Me.lblMail.TabIndex = 42
        Me.lblMail.Text = "lblMail"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(184, 48)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(104, 20)
        Me.txtNumero.TabIndex = 45
        Me.txtNumero.Text = "txtNumero"
        '
        'lblNumero
        '
        Me.lblNumero.Location = New System.Drawing.Point(56, 48)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(120, 23)
        Me.lblNumero.TabIndex = 44
        Me.lblNumero.Text = "lblNumero"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(464, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 61
        Me.PictureBox1.TabStop = False
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(136, 16)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(104, 20)
        Me.txtPass.TabIndex = 65
        Me.txtPass.Text = "txtPass"
        '
        'lblPass
        '
        Me.lblPass.Location = New System.Drawing.Point(8, 16)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(120, 23)
        Me.lblPass.TabIndex = 64
        Me.lblPass.Text = "lblPass"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPass)
        Me.GroupBox1.Controls.Add(Me.lblPass)
        Me.GroupBox1.Controls.Add(Me.lblMail)
        Me.GroupBox1.Controls.Add(Me.txtMail)
        Me.GroupBox1.Location = New System.Drawing.Point(48, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 72)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        '
        'txtFTP
        '
        Me.txtFTP.Location = New System.Drawing.Point(376, 208)
        Me.txtFTP.Name = "txtFTP"
        Me.txtFTP.TabIndex = 67
        Me.txtFTP.Text = "txtFTP"
        Me.txtFTP.Visible = False
        '
        'chkEnviar
        '
        Me.chkEnviar.Location = New System.Drawing.Point(376, 232)
        Me.chkEnviar.Name = "chkEnviar"
        Me.chkEnviar.Size = New System.Drawing.Size(80, 16)
        Me.chkEnviar.TabIndex = 68
        Me.chkEnviar.Text = "CheckBox1"
        Me.chkEnviar.Visible = False
        '
        'lblUser
        '
        Me.lblUser.Location = New System.Drawing.Point(56, 96)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(120, 23)
        Me.lblUser.TabIndex = 69
        Me.lblUser.Text = "lblUser"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(184, 96)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(104, 20)
        Me.txtUser.TabIndex = 70
        Me.txtUser.Text = "txtUser"
        '
        'frmCfgPartes
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(490, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.chkEnviar)
        Me.Controls.Add(Me.txtFTP)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.txtruta)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.lblRuta)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCfgPartes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
