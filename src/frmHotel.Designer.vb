<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHotel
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
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblemail As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents lblPais As System.Windows.Forms.Label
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
    Friend WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents lblWeb As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents chkGesthotel As System.Windows.Forms.CheckBox
    Friend WithEvents chkWifi As System.Windows.Forms.CheckBox
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHotel))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblemail = New System.Windows.Forms.Label
        Me.txtPais = New System.Windows.Forms.TextBox
        Me.lblPais = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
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
        Me.txtWeb = New System.Windows.Forms.TextBox
        Me.lblWeb = New System.Windows.Forms.Label
        Me.pbLogo = New System.Windows.Forms.PictureBox
        Me.txtLogo = New System.Windows.Forms.TextBox
        Me.lblLogo = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.lblcode = New System.Windows.Forms.Label
        Me.chkGesthotel = New System.Windows.Forms.CheckBox
        Me.chkWifi = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(456, 320)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(112, 320)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(160, 160)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(368, 20)
        Me.txtEmail.TabIndex = 54
        Me.txtEmail.Text = "TextBox11"
        '
        'lblemail
        '
        Me.lblemail.Location = New System.Drawing.Point(48, 160)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(104, 16)
        Me.lblemail.TabIndex = 53
        Me.lblemail.Text = "lblemail"
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(160, 112)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(368, 20)
        Me.txtPais.TabIndex = 50
        Me.txtPais.Text = "TextBox10"
        '
        'lblPais
        '
        Me.lblPais.Location = New System.Drawing.Point(48, 112)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(104, 16)
        Me.lblPais.TabIndex = 49
        Me.lblPais.Text = "lblpais"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(312, 136)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(216, 20)
        Me.txtFax.TabIndex = 44
        Me.txtFax.Text = "TextBox6"
        '
        'txtTlf
        '
        Me.txtTlf.Location = New System.Drawing.Point(160, 136)
        Me.txtTlf.Name = "txtTlf"
        Me.txtTlf.Size = New System.Drawing.Size(136, 20)
        Me.txtTlf.TabIndex = 43
        Me.txtTlf.Text = "TextBox7"
        '
        'lbltelefono
        '
        Me.lbltelefono.Location = New System.Drawing.Point(48, 136)
        Me.lbltelefono.Name = "lbltelefono"
        Me.lbltelefono.Size = New System.Drawing.Size(104, 16)
        Me.lbltelefono.TabIndex = 42
        Me.lbltelefono.Text = "lbltelfono"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.Location = New System.Drawing.Point(248, 88)
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(280, 20)
        Me.txtPoblacion.TabIndex = 41
        Me.txtPoblacion.Text = "TextBox5"
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(160, 88)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(80, 20)
        Me.txtCP.TabIndex = 40
        Me.txtCP.Text = "TextBox4"
        '
        'lblPoblacion
        '
        Me.lblPoblacion.Location = New System.Drawing.Point(48, 88)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(104, 16)
        Me.lblPoblacion.TabIndex = 39
        Me.lblPoblacion.Text = "lblpoblacion"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(160, 64)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(368, 20)
        Me.txtDireccion.TabIndex = 38
        Me.txtDireccion.Text = "TextBox3"
        '
        'lbldireccion
        '
        Me.lbldireccion.Location = New System.Drawing.Point(48, 64)
        Me.lbldireccion.Name = "lbldireccion"
        Me.lbldireccion.Size = New System.Drawing.Size(104, 16)
        Me.lbldireccion.TabIndex = 37
        Me.lbldireccion.Text = "lbldireccion"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(160, 40)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(368, 20)
        Me.txtNombre.TabIndex = 36
        Me.txtNombre.Text = "TextBox2"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(48, 40)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(104, 16)
        Me.lblnombre.TabIndex = 35
        Me.lblnombre.Text = "lblnombre"
        '
        'txtCIF
        '
        Me.txtCIF.Location = New System.Drawing.Point(160, 16)
        Me.txtCIF.Name = "txtCIF"
        Me.txtCIF.TabIndex = 34
        Me.txtCIF.Text = "TextBox1"
        '
        'lblCIF
        '
        Me.lblCIF.Location = New System.Drawing.Point(48, 16)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.Size = New System.Drawing.Size(104, 16)
        Me.lblCIF.TabIndex = 33
        Me.lblCIF.Text = "lblCif"
        '
        'txtWeb
        '
        Me.txtWeb.Location = New System.Drawing.Point(160, 184)
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Size = New System.Drawing.Size(368, 20)
        Me.txtWeb.TabIndex = 56
        Me.txtWeb.Text = "TextBox11"
        '
        'lblWeb
        '
        Me.lblWeb.Location = New System.Drawing.Point(48, 184)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(104, 16)
        Me.lblWeb.TabIndex = 55
        Me.lblWeb.Text = "lblweb"
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(544, 16)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(176, 216)
        Me.pbLogo.TabIndex = 57
        Me.pbLogo.TabStop = False
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(160, 208)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(344, 20)
        Me.txtLogo.TabIndex = 59
        Me.txtLogo.Text = "TextBox11"
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(48, 208)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(104, 16)
        Me.lblLogo.TabIndex = 58
        Me.lblLogo.Text = "lblLogo"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(512, 208)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 60
        Me.PictureBox1.TabStop = False
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(160, 232)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(104, 20)
        Me.txtCode.TabIndex = 62
        Me.txtCode.Text = "TextBox11"
        Me.txtCode.Visible = False
        '
        'lblcode
        '
        Me.lblcode.Location = New System.Drawing.Point(48, 232)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(104, 16)
        Me.lblcode.TabIndex = 61
        Me.lblcode.Text = "lblCode"
        Me.lblcode.Visible = False
        '
        'chkGesthotel
        '
        Me.chkGesthotel.Location = New System.Drawing.Point(160, 256)
        Me.chkGesthotel.Name = "chkGesthotel"
        Me.chkGesthotel.Size = New System.Drawing.Size(192, 24)
        Me.chkGesthotel.TabIndex = 64
        Me.chkGesthotel.Text = "chkGesthotel"
        '
        'chkWifi
        '
        Me.chkWifi.Enabled = False
        Me.chkWifi.Location = New System.Drawing.Point(160, 280)
        Me.chkWifi.Name = "chkWifi"
        Me.chkWifi.Size = New System.Drawing.Size(192, 24)
        Me.chkWifi.TabIndex = 65
        Me.chkWifi.Text = "chkWifi"
        '
        'frmHotel
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(738, 384)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkWifi)
        Me.Controls.Add(Me.chkGesthotel)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lblcode)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtLogo)
        Me.Controls.Add(Me.lblLogo)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.txtWeb)
        Me.Controls.Add(Me.lblWeb)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblemail)
        Me.Controls.Add(Me.txtPais)
        Me.Controls.Add(Me.lblPais)
        Me.Controls.Add(Me.txtFax)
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
        Me.Name = "frmHotel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
