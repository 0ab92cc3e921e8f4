Partial Class frmmsg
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
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtApellidos As System.Windows.Forms.TextBox
    Friend WithEvents lblApellidos As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblHora As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents txtHora As System.Windows.Forms.TextBox
    Friend WithEvents gbNombre As System.Windows.Forms.GroupBox
    Friend WithEvents gbHab As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblReserva As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmmsg))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.gbNombre = New System.Windows.Forms.GroupBox
        Me.txtApellidos = New System.Windows.Forms.TextBox
        Me.lblApellidos = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblnombre = New System.Windows.Forms.Label
        Me.gbHab = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.lblNumero = New System.Windows.Forms.Label
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.txtMsg = New System.Windows.Forms.TextBox
        Me.lblMsg = New System.Windows.Forms.Label
        Me.txtFecha = New System.Windows.Forms.TextBox
        Me.txtHora = New System.Windows.Forms.TextBox
        Me.lblFecha = New System.Windows.Forms.Label
        Me.lblHora = New System.Windows.Forms.Label
        Me.lblReserva = New System.Windows.Forms.Label
        Me.gbNombre.SuspendLayout()
        Me.gbHab.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(312, 336)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(120, 336)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'gbNombre
        '
        Me.gbNombre.Controls.Add(Me.txtApellidos)
        Me.gbNombre.Controls.Add(Me.lblApellidos)
        Me.gbNombre.Controls.Add(Me.txtNombre)
        Me.gbNombre.Controls.Add(Me.lblnombre)
        Me.gbNombre.Location = New System.Drawing.Point(16, 8)
        Me.gbNombre.Name = "gbNombre"
        Me.gbNombre.Size = New System.Drawing.Size(384, 88)
        Me.gbNombre.TabIndex = 45
        Me.gbNombre.TabStop = False
        '
        'txtApellidos
        '
        Me.txtApellidos.Enabled = False
        Me.txtApellidos.Location = New System.Drawing.Point(144, 48)
        Me.txtApellidos.Name = "txtApellidos"
        Me.txtApellidos.Size = New System.Drawing.Size(200, 20)
        Me.txtApellidos.TabIndex = 1
        Me.txtApellidos.Text = "TextBox9"
        '
        'lblApellidos
        '
        Me.lblApellidos.Location = New System.Drawing.Point(32, 48)
        Me.lblApellidos.Name = "lblApellidos"
        Me.lblApellidos.Size = New System.Drawing.Size(104, 16)
        Me.lblApellidos.TabIndex = 46
        Me.lblApellidos.Text = "lblApellidos"
        '
        'txtNombre
        '
        Me.txtNombre.Enabled = False
        Me.txtNombre.Location = New System.Drawing.Point(144, 24)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(200, 20)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.Text = "TextBox2"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(32, 24)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(104, 16)
        Me.lblnombre.TabIndex = 44
        Me.lblnombre.Text = "lblnombre"
        '
        'gbHab
        '
        Me.gbHab.Controls.Add(Me.Button1)
        Me.gbHab.Controls.Add(Me.txtNumero)
        Me.gbHab.Controls.Add(Me.lblNumero)
        Me.gbHab.Location = New System.Drawing.Point(16, 104)
        Me.gbHab.Name = "gbHab"
        Me.gbHab.Size = New System.Drawing.Size(384, 64)
        Me.gbHab.TabIndex = 46
        Me.gbHab.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(312, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 48)
        Me.Button1.TabIndex = 48
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(144, 24)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.TabIndex = 2
        Me.txtNumero.Text = "TextBox1"
        '
        'lblNumero
        '
        Me.lblNumero.Location = New System.Drawing.Point(32, 24)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(104, 23)
        Me.lblNumero.TabIndex = 45
        Me.lblNumero.Text = "lblNumero"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(416, 16)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(48, 64)
        Me.cmdBuscar.TabIndex = 47
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(16, 240)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(464, 88)
        Me.txtMsg.TabIndex = 48
        Me.txtMsg.Text = "txtmsg"
        '
        'lblMsg
        '
        Me.lblMsg.Location = New System.Drawing.Point(16, 216)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(176, 23)
        Me.lblMsg.TabIndex = 49
        Me.lblMsg.Text = "lblMsg"
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(120, 176)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.TabIndex = 50
        Me.txtFecha.Text = "TextBox1"
        '
        'txtHora
        '
        Me.txtHora.Location = New System.Drawing.Point(320, 176)
        Me.txtHora.Name = "txtHora"
        Me.txtHora.ReadOnly = True
        Me.txtHora.Size = New System.Drawing.Size(80, 20)
        Me.txtHora.TabIndex = 51
        Me.txtHora.Text = "TextBox2"
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(16, 176)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(88, 23)
        Me.lblFecha.TabIndex = 52
        Me.lblFecha.Text = "lblFecha"
        '
        'lblHora
        '
        Me.lblHora.Location = New System.Drawing.Point(240, 176)
        Me.lblHora.Name = "lblHora"
        Me.lblHora.Size = New System.Drawing.Size(72, 23)
        Me.lblHora.TabIndex = 53
        Me.lblHora.Text = "lblHora"
        '
        'lblReserva
        '
        Me.lblReserva.Location = New System.Drawing.Point(416, 112)
        Me.lblReserva.Name = "lblReserva"
        Me.lblReserva.Size = New System.Drawing.Size(40, 23)
        Me.lblReserva.TabIndex = 54
        '
        'frmmsg
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(498, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblReserva)
        Me.Controls.Add(Me.lblHora)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.txtHora)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.gbHab)
        Me.Controls.Add(Me.gbNombre)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.gbNombre.ResumeLayout(False)
        Me.gbHab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
