Option Strict Off
Option Explicit On
Partial Public Class frmCargos
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents cmdBuscar As System.Windows.Forms.Button
	Friend WithEvents txtIVA As System.Windows.Forms.TextBox
	Friend WithEvents lblIVA As System.Windows.Forms.Label
	Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
	Friend WithEvents lblPrecio As System.Windows.Forms.Label
	Friend WithEvents txtDes As System.Windows.Forms.TextBox
	Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
	Friend WithEvents lblCodigo As System.Windows.Forms.Label
	Friend WithEvents txtHab As System.Windows.Forms.TextBox
	Friend WithEvents lblHab As System.Windows.Forms.Label
	Friend WithEvents txtFecha As System.Windows.Forms.TextBox
	Friend WithEvents lblFecha As System.Windows.Forms.Label
	Friend WithEvents lblDes As System.Windows.Forms.Label
	Friend WithEvents txtQty As System.Windows.Forms.TextBox
	Friend WithEvents lblQty As System.Windows.Forms.Label
	Friend WithEvents txtImporte As System.Windows.Forms.TextBox
	Friend WithEvents lblImporte As System.Windows.Forms.Label
	Friend WithEvents dgLineas As System.Windows.Forms.DataGrid
	Friend WithEvents lblRsv As System.Windows.Forms.Label
	Friend WithEvents cmdAdd As System.Windows.Forms.Button
	Friend WithEvents cmdRemove As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCargos))
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.cmdBuscar = New System.Windows.Forms.Button
		Me.txtIVA = New System.Windows.Forms.TextBox
		Me.lblIVA = New System.Windows.Forms.Label
		Me.txtPrecio = New System.Windows.Forms.TextBox
		Me.lblPrecio = New System.Windows.Forms.Label
		Me.txtDes = New System.Windows.Forms.TextBox
		Me.txtCodigo = New System.Windows.Forms.TextBox
		Me.lblCodigo = New System.Windows.Forms.Label
		Me.txtHab = New System.Windows.Forms.TextBox
		Me.lblHab = New System.Windows.Forms.Label
		Me.txtFecha = New System.Windows.Forms.TextBox
		Me.lblFecha = New System.Windows.Forms.Label
		Me.lblDes = New System.Windows.Forms.Label
		Me.txtQty = New System.Windows.Forms.TextBox
		Me.lblQty = New System.Windows.Forms.Label
		Me.txtImporte = New System.Windows.Forms.TextBox
		Me.lblImporte = New System.Windows.Forms.Label
		Me.dgLineas = New System.Windows.Forms.DataGrid
		Me.lblRsv = New System.Windows.Forms.Label
		Me.cmdRemove = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		CType(Me.dgLineas, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdAdd
		'
		Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
		Me.cmdAdd.Location = New System.Drawing.Point(72, 296)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.Size = New System.Drawing.Size(64, 48)
		Me.cmdAdd.TabIndex = 33
		'
		'cmdBuscar
		'
		Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
		Me.cmdBuscar.Location = New System.Drawing.Point(96, 72)
		Me.cmdBuscar.Name = "cmdBuscar"
		Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
		Me.cmdBuscar.TabIndex = 51
		'
		'txtIVA
		'
		Me.txtIVA.Enabled = False
		Me.txtIVA.Location = New System.Drawing.Point(464, 80)
		Me.txtIVA.Name = "txtIVA"
		Me.txtIVA.Size = New System.Drawing.Size(40, 20)
		Me.txtIVA.TabIndex = 50
		Me.txtIVA.Text = "TextBox3"
		'
		'lblIVA
		'
		Me.lblIVA.Location = New System.Drawing.Point(464, 56)
		Me.lblIVA.Name = "lblIVA"
		Me.lblIVA.Size = New System.Drawing.Size(40, 23)
		Me.lblIVA.TabIndex = 49
		Me.lblIVA.Text = "lblIVA"
		'
		'txtPrecio
		'
		Me.txtPrecio.Location = New System.Drawing.Point(392, 80)
		Me.txtPrecio.Name = "txtPrecio"
		Me.txtPrecio.Size = New System.Drawing.Size(64, 20)
		Me.txtPrecio.TabIndex = 48
		Me.txtPrecio.Text = "TextBox3"
		'
		'lblPrecio
		'
		Me.lblPrecio.Location = New System.Drawing.Point(400, 56)
		Me.lblPrecio.Name = "lblPrecio"
		Me.lblPrecio.Size = New System.Drawing.Size(56, 23)
		Me.lblPrecio.TabIndex = 47
		Me.lblPrecio.Text = "lblPrecio"
		'
		'txtDes
		'
		Me.txtDes.Enabled = False
		Me.txtDes.Location = New System.Drawing.Point(144, 80)
		Me.txtDes.Name = "txtDes"
		Me.txtDes.Size = New System.Drawing.Size(184, 20)
		Me.txtDes.TabIndex = 46
		Me.txtDes.Text = "TextBox2"
		'
		'txtCodigo
		'
		Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCodigo.Location = New System.Drawing.Point(16, 80)
		Me.txtCodigo.Name = "txtCodigo"
		Me.txtCodigo.Size = New System.Drawing.Size(72, 22)
		Me.txtCodigo.TabIndex = 44
		Me.txtCodigo.Text = "TextBox1"
		'
		'lblCodigo
		'
		Me.lblCodigo.Location = New System.Drawing.Point(16, 56)
		Me.lblCodigo.Name = "lblCodigo"
		Me.lblCodigo.TabIndex = 43
		Me.lblCodigo.Text = "lblCodigo"
		'
		'txtHab
		'
		Me.txtHab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHab.Location = New System.Drawing.Point(160, 16)
		Me.txtHab.Name = "txtHab"
		Me.txtHab.TabIndex = 53
		Me.txtHab.Text = "TextBox1"
		'
		'lblHab
		'
		Me.lblHab.Location = New System.Drawing.Point(56, 16)
		Me.lblHab.Name = "lblHab"
		Me.lblHab.TabIndex = 52
		Me.lblHab.Text = "lblHab"
		'
		'txtFecha
		'
		Me.txtFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFecha.Location = New System.Drawing.Point(376, 16)
		Me.txtFecha.Name = "txtFecha"
		Me.txtFecha.TabIndex = 55
		Me.txtFecha.Text = "TextBox2"
		'
		'lblFecha
		'
		Me.lblFecha.Location = New System.Drawing.Point(272, 16)
		Me.lblFecha.Name = "lblFecha"
		Me.lblFecha.TabIndex = 54
		Me.lblFecha.Text = "lblFecha"
		'
		'lblDes
		'
		Me.lblDes.Location = New System.Drawing.Point(144, 56)
		Me.lblDes.Name = "lblDes"
		Me.lblDes.TabIndex = 56
		Me.lblDes.Text = "lblDes"
		'
		'txtQty
		'
		Me.txtQty.Location = New System.Drawing.Point(336, 80)
		Me.txtQty.Name = "txtQty"
		Me.txtQty.Size = New System.Drawing.Size(48, 20)
		Me.txtQty.TabIndex = 58
		Me.txtQty.Text = "TextBox3"
		'
		'lblQty
		'
		Me.lblQty.Location = New System.Drawing.Point(336, 56)
		Me.lblQty.Name = "lblQty"
		Me.lblQty.Size = New System.Drawing.Size(56, 23)
		Me.lblQty.TabIndex = 57
		Me.lblQty.Text = "lblQty"
		'
		'txtImporte
		'
		Me.txtImporte.Enabled = False
		Me.txtImporte.Location = New System.Drawing.Point(512, 80)
		Me.txtImporte.Name = "txtImporte"
		Me.txtImporte.Size = New System.Drawing.Size(64, 20)
		Me.txtImporte.TabIndex = 60
		Me.txtImporte.Text = "TextBox3"
		'
		'lblImporte
		'
		Me.lblImporte.Location = New System.Drawing.Point(512, 56)
		Me.lblImporte.Name = "lblImporte"
		Me.lblImporte.Size = New System.Drawing.Size(64, 23)
		Me.lblImporte.TabIndex = 59
		Me.lblImporte.Text = "lblImporte"
		'
		'dgLineas
		'
		Me.dgLineas.DataMember = ""
		Me.dgLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgLineas.Enabled = False
		Me.dgLineas.Location = New System.Drawing.Point(16, 128)
		Me.dgLineas.Name = "dgLineas"
		Me.dgLineas.ReadOnly = True
		Me.dgLineas.Size = New System.Drawing.Size(560, 136)
		Me.dgLineas.TabIndex = 61
		'
		'lblRsv
		'
		Me.lblRsv.Location = New System.Drawing.Point(536, 16)
		Me.lblRsv.Name = "lblRsv"
		Me.lblRsv.Size = New System.Drawing.Size(56, 23)
		Me.lblRsv.TabIndex = 62
		Me.lblRsv.Visible = False
		'
		'cmdRemove
		'
		Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
		Me.cmdRemove.Location = New System.Drawing.Point(272, 296)
		Me.cmdRemove.Name = "cmdRemove"
		Me.cmdRemove.Size = New System.Drawing.Size(64, 48)
		Me.cmdRemove.TabIndex = 63
		Me.cmdRemove.Visible = False
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
		Me.cmdCancel.Location = New System.Drawing.Point(480, 296)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
		Me.cmdCancel.TabIndex = 64
		'
		'frmCargos
		'
		Me.AcceptButton = Me.cmdAdd
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(602, 367)
		Me.ControlBox = False
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdRemove)
		Me.Controls.Add(Me.lblRsv)
		Me.Controls.Add(Me.dgLineas)
		Me.Controls.Add(Me.txtImporte)
		Me.Controls.Add(Me.lblImporte)
		Me.Controls.Add(Me.txtQty)
		Me.Controls.Add(Me.lblQty)
		Me.Controls.Add(Me.lblDes)
		Me.Controls.Add(Me.txtFecha)
		Me.Controls.Add(Me.lblFecha)
		Me.Controls.Add(Me.txtHab)
		Me.Controls.Add(Me.lblHab)
		Me.Controls.Add(Me.cmdBuscar)
		Me.Controls.Add(Me.txtIVA)
		Me.Controls.Add(Me.lblIVA)
		Me.Controls.Add(Me.txtPrecio)
		Me.Controls.Add(Me.lblPrecio)
		Me.Controls.Add(Me.txtDes)
		Me.Controls.Add(Me.txtCodigo)
		Me.Controls.Add(Me.lblCodigo)
		Me.Controls.Add(Me.cmdAdd)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCargos"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Clientes"
		CType(Me.dgLineas, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
