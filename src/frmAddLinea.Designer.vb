Partial Class frmAddLinea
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

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmbTipoHab As System.Windows.Forms.ComboBox
    Friend WithEvents LblTipoHab As System.Windows.Forms.Label
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtPrecioBase As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecioBase As System.Windows.Forms.Label
    Friend WithEvents cmbRegimen As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegimen As System.Windows.Forms.Label
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAddLinea))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmbTipoHab = New System.Windows.Forms.ComboBox
        Me.LblTipoHab = New System.Windows.Forms.Label
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.lblEstado = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.txtPrecioBase = New System.Windows.Forms.TextBox
        Me.lblPrecioBase = New System.Windows.Forms.Label
        Me.cmbRegimen = New System.Windows.Forms.ComboBox
        Me.lblRegimen = New System.Windows.Forms.Label
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(224, 176)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(128, 176)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'cmbTipoHab
        '
        Me.cmbTipoHab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoHab.Location = New System.Drawing.Point(136, 48)
        Me.cmbTipoHab.Name = "cmbTipoHab"
        Me.cmbTipoHab.Size = New System.Drawing.Size(121, 21)
        Me.cmbTipoHab.TabIndex = 34
        '
        'LblTipoHab
        '
        Me.LblTipoHab.Location = New System.Drawing.Point(32, 48)
        Me.LblTipoHab.Name = "LblTipoHab"
        Me.LblTipoHab.TabIndex = 33
        Me.LblTipoHab.Text = "lblTipoHab"
        '
        'cmbEstado
        '
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.ItemHeight = 13
        Me.cmbEstado.Location = New System.Drawing.Point(136, 72)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(121, 21)
        Me.cmbEstado.TabIndex = 36
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblEstado.Location = New System.Drawing.Point(32, 72)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.TabIndex = 35
        Me.lblEstado.Text = "lblEstado"
        '
        'txtID
        '
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(136, 24)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(88, 20)
        Me.txtID.TabIndex = 71
        Me.txtID.Text = "TextBox8"
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(32, 24)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(96, 16)
        Me.lblID.TabIndex = 70
        Me.lblID.Text = "lblID"
        '
        'txtPrecioBase
        '
        Me.txtPrecioBase.Location = New System.Drawing.Point(136, 128)
        Me.txtPrecioBase.Name = "txtPrecioBase"
        Me.txtPrecioBase.Size = New System.Drawing.Size(72, 20)
        Me.txtPrecioBase.TabIndex = 73
        Me.txtPrecioBase.Text = "TextBox3"
        '
        'lblPrecioBase
        '
        Me.lblPrecioBase.Location = New System.Drawing.Point(32, 128)
        Me.lblPrecioBase.Name = "lblPrecioBase"
        Me.lblPrecioBase.TabIndex = 72
        Me.lblPrecioBase.Text = "lblPrecioBase"
        '
        'cmbRegimen
        '
        Me.cmbRegimen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegimen.ItemHeight = 13
        Me.cmbRegimen.Location = New System.Drawing.Point(136, 96)
        Me.cmbRegimen.Name = "cmbRegimen"
        Me.cmbRegimen.Size = New System.Drawing.Size(121, 21)
        Me.cmbRegimen.TabIndex = 75
        '
        'lblRegimen
        '
        Me.lblRegimen.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblRegimen.Location = New System.Drawing.Point(32, 96)
        Me.lblRegimen.Name = "lblRegimen"
        Me.lblRegimen.TabIndex = 74
        Me.lblRegimen.Text = "lblRegimen"
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
        Me.cmdRemove.Location = New System.Drawing.Point(24, 176)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(64, 48)
        Me.cmdRemove.TabIndex = 76
        '
        'frmAddLinea
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(322, 231)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmbRegimen)
        Me.Controls.Add(Me.lblRegimen)
        Me.Controls.Add(Me.txtPrecioBase)
        Me.Controls.Add(Me.lblPrecioBase)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.cmbEstado)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.cmbTipoHab)
        Me.Controls.Add(Me.LblTipoHab)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddLinea"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
