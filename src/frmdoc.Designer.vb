Partial Class frmdoc
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblNfac As System.Windows.Forms.Label
    Friend WithEvents txtNFac As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents txtcif As System.Windows.Forms.TextBox
    Friend WithEvents lblCIF As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion As System.Windows.Forms.Label
    Friend WithEvents DGLineas As System.Windows.Forms.DataGrid
    Friend WithEvents txtImpTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblImporte As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblDes As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtIVA As System.Windows.Forms.TextBox
    Friend WithEvents lblIVA As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecio As System.Windows.Forms.Label
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblImporte2 As System.Windows.Forms.Label
    Friend WithEvents btnFacturar As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms puede modificar o mover 
    'este método con el Diseñador de Windows Forms. No lo modifique ni lo mueva con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmdoc))
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.lblNfac = New System.Windows.Forms.Label
        Me.txtNFac = New System.Windows.Forms.TextBox
        Me.txtFecha = New System.Windows.Forms.TextBox
        Me.lblFecha = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblNombre = New System.Windows.Forms.Label
        Me.txtCP = New System.Windows.Forms.TextBox
        Me.lblPoblacion = New System.Windows.Forms.Label
        Me.txtcif = New System.Windows.Forms.TextBox
        Me.lblCIF = New System.Windows.Forms.Label
        Me.txtDireccion = New System.Windows.Forms.TextBox
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.txtPoblacion = New System.Windows.Forms.TextBox
        Me.txtPais = New System.Windows.Forms.TextBox
        Me.lblPais = New System.Windows.Forms.Label
        Me.DGLineas = New System.Windows.Forms.DataGrid
        Me.txtImpTotal = New System.Windows.Forms.TextBox
        Me.lblImporte = New System.Windows.Forms.Label
        Me.txtSerie = New System.Windows.Forms.TextBox
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.txtImporte = New System.Windows.Forms.TextBox
        Me.lblImporte2 = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.lblDes = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtIVA = New System.Windows.Forms.TextBox
        Me.lblIVA = New System.Windows.Forms.Label
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.lblPrecio = New System.Windows.Forms.Label
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnFacturar = New System.Windows.Forms.Button
        CType(Me.DGLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.Location = New System.Drawing.Point(24, 456)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 48)
        Me.cmdAdd.TabIndex = 33
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(584, 456)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(432, 456)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'lblNfac
        '
        Me.lblNfac.Location = New System.Drawing.Point(64, 8)
        Me.lblNfac.Name = "lblNfac"
        Me.lblNfac.TabIndex = 34
        Me.lblNfac.Text = "lblNFac"
        '
        'txtNFac
        '
        Me.txtNFac.Enabled = False
        Me.txtNFac.Location = New System.Drawing.Point(248, 8)
        Me.txtNFac.Name = "txtNFac"
        Me.txtNFac.TabIndex = 35
        Me.txtNFac.Text = "txtnfac"
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(440, 48)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(88, 20)
        Me.txtFecha.TabIndex = 37
        Me.txtFecha.Text = "txtFecha"
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(336, 48)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.TabIndex = 36
        Me.lblFecha.Text = "lblFecha"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(176, 72)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(352, 20)
        Me.txtNombre.TabIndex = 39
        Me.txtNombre.Text = "txtNombre"
        '
        'lblNombre
        '
        Me.lblNombre.Location = New System.Drawing.Point(64, 72)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.TabIndex = 38
        Me.lblNombre.Text = "lblNombre"
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(176, 120)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(120, 20)
        Me.txtCP.TabIndex = 41
        Me.txtCP.Text = "txtCP"
        '
        'lblPoblacion
        '
        Me.lblPoblacion.Location = New System.Drawing.Point(64, 120)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.TabIndex = 40
        Me.lblPoblacion.Text = "lblPoblacion"
        '
        'txtcif
        '
        Me.txtcif.Location = New System.Drawing.Point(176, 48)
        Me.txtcif.Name = "txtcif"
        Me.txtcif.TabIndex = 39
        Me.txtcif.Text = "txtcif"
        '
        'lblCIF
        '
        Me.lblCIF.Location = New System.Drawing.Point(64, 48)
        Me.lblCIF.Name = "lblCIF"
        Me.lblCIF.TabIndex = 38
        Me.lblCIF.Text = "lblCIF"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(176, 96)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(352, 20)
        Me.txtDireccion.TabIndex = 43
        Me.txtDireccion.Text = "txtDireccion"
        '
        'lblDireccion
        '
        Me.lblDireccion.Location = New System.Drawing.Point(64, 96)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.TabIndex = 42
        Me.lblDireccion.Text = "lblDireccion"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.Location = New System.Drawing.Point(304, 120)
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(224, 20)
        Me.txtPoblacion.TabIndex = 44
        Me.txtPoblacion.Text = "txtPoblacion"
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(176, 144)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(120, 20)
        Me.txtPais.TabIndex = 46
        Me.txtPais.Text = "txtPais"
        '
        'lblPais
        '
        Me.lblPais.Location = New System.Drawing.Point(64, 144)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.TabIndex = 45
        Me.lblPais.Text = "lblPais"
        '
        'DGLineas
        '
        Me.DGLineas.DataMember = ""
        Me.DGLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGLineas.Location = New System.Drawing.Point(24, 232)
        Me.DGLineas.Name = "DGLineas"
        Me.DGLineas.Size = New System.Drawing.Size(632, 184)
        Me.DGLineas.TabIndex = 47
        '
        'txtImpTotal
        '
        Me.txtImpTotal.Enabled = False
        Me.txtImpTotal.Location = New System.Drawing.Point(552, 424)
        Me.txtImpTotal.Name = "txtImpTotal"
        Me.txtImpTotal.TabIndex = 48
        Me.txtImpTotal.Text = "TextBox1"
        Me.txtImpTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImporte
        '
        Me.lblImporte.Location = New System.Drawing.Point(392, 424)
        Me.lblImporte.Name = "lblImporte"
        Me.lblImporte.Size = New System.Drawing.Size(152, 23)
        Me.lblImporte.TabIndex = 49
        Me.lblImporte.Text = "Label1"
        Me.lblImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSerie
        '
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(176, 8)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(64, 20)
        Me.txtSerie.TabIndex = 50
        Me.txtSerie.Text = "txtSerie"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(288, 32)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
        Me.cmdBuscar.TabIndex = 72
        '
        'txtImporte
        '
        Me.txtImporte.Enabled = False
        Me.txtImporte.Location = New System.Drawing.Point(584, 208)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(64, 20)
        Me.txtImporte.TabIndex = 85
        Me.txtImporte.Text = "TextBox3"
        '
        'lblImporte2
        '
        Me.lblImporte2.Location = New System.Drawing.Point(584, 184)
        Me.lblImporte2.Name = "lblImporte2"
        Me.lblImporte2.Size = New System.Drawing.Size(64, 23)
        Me.lblImporte2.TabIndex = 84
        Me.lblImporte2.Text = "Label1"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(408, 208)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(48, 20)
        Me.txtQty.TabIndex = 83
        Me.txtQty.Text = "TextBox3"
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(408, 184)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(56, 23)
        Me.lblQty.TabIndex = 82
        Me.lblQty.Text = "lblQty"
        '
        'lblDes
        '
        Me.lblDes.Location = New System.Drawing.Point(184, 184)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.TabIndex = 81
        Me.lblDes.Text = "lblDes"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(136, 200)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 32)
        Me.Button1.TabIndex = 80
        '
        'txtIVA
        '
        Me.txtIVA.Location = New System.Drawing.Point(536, 208)
        Me.txtIVA.Name = "txtIVA"
        Me.txtIVA.Size = New System.Drawing.Size(40, 20)
        Me.txtIVA.TabIndex = 79
        Me.txtIVA.Text = "TextBox3"
        '
        'lblIVA
        '
        Me.lblIVA.Location = New System.Drawing.Point(536, 184)
        Me.lblIVA.Name = "lblIVA"
        Me.lblIVA.Size = New System.Drawing.Size(40, 23)
        Me.lblIVA.TabIndex = 78
        Me.lblIVA.Text = "lblIVA"
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(464, 208)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(64, 20)
        Me.txtPrecio.TabIndex = 77
        Me.txtPrecio.Text = "TextBox3"
        '
        'lblPrecio
        '
        Me.lblPrecio.Location = New System.Drawing.Point(472, 184)
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.Size = New System.Drawing.Size(56, 23)
        Me.lblPrecio.TabIndex = 76
        Me.lblPrecio.Text = "lblPrecio"
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(184, 208)
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(216, 20)
        Me.txtDes.TabIndex = 75
        Me.txtDes.Text = "TextBox2"
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(56, 208)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(72, 22)
        Me.txtCodigo.TabIndex = 74
        Me.txtCodigo.Text = "TextBox1"
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(56, 184)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.TabIndex = 73
        Me.lblCodigo.Text = "lblCodigo"
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
        Me.cmdRemove.Location = New System.Drawing.Point(296, 456)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(64, 48)
        Me.cmdRemove.TabIndex = 87
        Me.cmdRemove.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(160, 456)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 86
        '
        'btnFacturar
        '
        Me.btnFacturar.Location = New System.Drawing.Point(568, 16)
        Me.btnFacturar.Name = "btnFacturar"
        Me.btnFacturar.Size = New System.Drawing.Size(80, 48)
        Me.btnFacturar.TabIndex = 88
        Me.btnFacturar.Text = "Facturar"
        Me.btnFacturar.Visible = False
        '
        'frmdoc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(674, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFacturar)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.txtIVA)
        Me.Controls.Add(Me.txtPrecio)
        Me.Controls.Add(Me.txtDes)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.txtImpTotal)
        Me.Controls.Add(Me.txtPais)
        Me.Controls.Add(Me.txtPoblacion)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.txtCP)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.txtNFac)
        Me.Controls.Add(Me.txtcif)
        Me.Controls.Add(Me.lblImporte2)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblDes)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblIVA)
        Me.Controls.Add(Me.lblPrecio)
        Me.Controls.Add(Me.lblCodigo)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.lblImporte)
        Me.Controls.Add(Me.DGLineas)
        Me.Controls.Add(Me.lblPais)
        Me.Controls.Add(Me.lblDireccion)
        Me.Controls.Add(Me.lblPoblacion)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.lblNfac)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblCIF)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        CType(Me.DGLineas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
