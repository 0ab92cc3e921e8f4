Partial Class frmProducts
    Inherits System.Windows.Forms.Form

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
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecio As System.Windows.Forms.Label
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents lblDes As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents lblIVA As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtStock As System.Windows.Forms.TextBox
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents chkControlStock As System.Windows.Forms.CheckBox
    Friend WithEvents chkConsumible As System.Windows.Forms.CheckBox
    Friend WithEvents cbIVA As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProducts))
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.lblPrecio = New System.Windows.Forms.Label
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.lblDes = New System.Windows.Forms.Label
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.lblIVA = New System.Windows.Forms.Label
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.txtStock = New System.Windows.Forms.TextBox
        Me.lblStock = New System.Windows.Forms.Label
        Me.chkControlStock = New System.Windows.Forms.CheckBox
        Me.chkConsumible = New System.Windows.Forms.CheckBox
        Me.cbIVA = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.Location = New System.Drawing.Point(72, 256)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 48)
        Me.cmdAdd.TabIndex = 33
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(456, 256)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(264, 256)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(216, 120)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.TabIndex = 39
        Me.txtPrecio.Text = "TextBox3"
        '
        'lblPrecio
        '
        Me.lblPrecio.Location = New System.Drawing.Point(112, 120)
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.TabIndex = 38
        Me.lblPrecio.Text = "lblPrecio"
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(216, 96)
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(288, 20)
        Me.txtDes.TabIndex = 37
        Me.txtDes.Text = "TextBox2"
        '
        'lblDes
        '
        Me.lblDes.Location = New System.Drawing.Point(112, 96)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.TabIndex = 36
        Me.lblDes.Text = "lblDes"
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(216, 56)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.TabIndex = 35
        Me.txtCodigo.Text = "TextBox1"
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(112, 56)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.TabIndex = 34
        Me.lblCodigo.Text = "lblCodigo"
        '
        'lblIVA
        '
        Me.lblIVA.Location = New System.Drawing.Point(112, 144)
        Me.lblIVA.Name = "lblIVA"
        Me.lblIVA.TabIndex = 40
        Me.lblIVA.Text = "lblIVA"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(320, 56)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
        Me.cmdBuscar.TabIndex = 42
        '
        'txtID
        '
        Me.txtID.Enabled = False
        Me.txtID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(216, 24)
        Me.txtID.Name = "txtID"
        Me.txtID.TabIndex = 44
        Me.txtID.Text = "txtID"
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(112, 24)
        Me.lblID.Name = "lblID"
        Me.lblID.TabIndex = 43
        Me.lblID.Text = "lblID"
        '
        'txtStock
        '
        Me.txtStock.Location = New System.Drawing.Point(400, 168)
        Me.txtStock.Name = "txtStock"
        Me.txtStock.Size = New System.Drawing.Size(104, 20)
        Me.txtStock.TabIndex = 46
        Me.txtStock.Text = "txtStock"
        '
        'lblStock
        '
        Me.lblStock.Location = New System.Drawing.Point(296, 168)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(120, 23)
        Me.lblStock.TabIndex = 45
        Me.lblStock.Text = "lblStock"
        '
        'chkControlStock
        '
        Me.chkControlStock.Location = New System.Drawing.Point(112, 168)
        Me.chkControlStock.Name = "chkControlStock"
        Me.chkControlStock.Size = New System.Drawing.Size(176, 24)
        Me.chkControlStock.TabIndex = 47
        Me.chkControlStock.Text = "chkControlStock"
        '
        'chkConsumible
        '
        Me.chkConsumible.Location = New System.Drawing.Point(400, 192)
        Me.chkConsumible.Name = "chkConsumible"
        Me.chkConsumible.TabIndex = 48
        Me.chkConsumible.Text = "Consumible"
        '
        'cbIVA
        '
        Me.cbIVA.Location = New System.Drawing.Point(216, 144)
        Me.cbIVA.Name = "cbIVA"
        Me.cbIVA.Size = New System.Drawing.Size(104, 21)
        Me.cbIVA.TabIndex = 55
        Me.cbIVA.Text = "ComboBox1"
        '
        'frmProducts
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(586, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbIVA)
        Me.Controls.Add(Me.chkConsumible)
        Me.Controls.Add(Me.chkControlStock)
        Me.Controls.Add(Me.txtStock)
        Me.Controls.Add(Me.lblStock)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.lblIVA)
        Me.Controls.Add(Me.txtPrecio)
        Me.Controls.Add(Me.lblPrecio)
        Me.Controls.Add(Me.txtDes)
        Me.Controls.Add(Me.lblDes)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.lblCodigo)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProducts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
