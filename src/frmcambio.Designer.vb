Partial Class frmcambio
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
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents lblNumHab As System.Windows.Forms.Label
    Friend WithEvents txtNumHab As System.Windows.Forms.TextBox
    Friend WithEvents txtReserva As System.Windows.Forms.TextBox
    Friend WithEvents lblNewRoom As System.Windows.Forms.Label
    Friend WithEvents dgCambio As System.Windows.Forms.DataGrid
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmcambio))
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtReserva = New System.Windows.Forms.TextBox
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.lblNumHab = New System.Windows.Forms.Label
        Me.txtNumHab = New System.Windows.Forms.TextBox
        Me.lblNewRoom = New System.Windows.Forms.Label
        Me.dgCambio = New System.Windows.Forms.DataGrid
        Me.cmdCancel = New System.Windows.Forms.Button
        CType(Me.dgCambio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(144, 296)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'txtReserva
        '
        Me.txtReserva.Enabled = False
        Me.txtReserva.Location = New System.Drawing.Point(232, 40)
        Me.txtReserva.Name = "txtReserva"
        Me.txtReserva.TabIndex = 93
        Me.txtReserva.Text = "txtReserva"
        '
        'txtTipo
        '
        Me.txtTipo.Enabled = False
        Me.txtTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipo.Location = New System.Drawing.Point(352, 64)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(160, 26)
        Me.txtTipo.TabIndex = 97
        Me.txtTipo.Text = "TextBox1"
        '
        'lblNumHab
        '
        Me.lblNumHab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumHab.Location = New System.Drawing.Point(24, 64)
        Me.lblNumHab.Name = "lblNumHab"
        Me.lblNumHab.Size = New System.Drawing.Size(168, 32)
        Me.lblNumHab.TabIndex = 94
        Me.lblNumHab.Text = "lblNumHab"
        Me.lblNumHab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNumHab
        '
        Me.txtNumHab.Enabled = False
        Me.txtNumHab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumHab.Location = New System.Drawing.Point(208, 64)
        Me.txtNumHab.Name = "txtNumHab"
        Me.txtNumHab.Size = New System.Drawing.Size(136, 26)
        Me.txtNumHab.TabIndex = 107
        Me.txtNumHab.Text = "txtNumHab"
        '
        'lblNewRoom
        '
        Me.lblNewRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewRoom.Location = New System.Drawing.Point(24, 96)
        Me.lblNewRoom.Name = "lblNewRoom"
        Me.lblNewRoom.Size = New System.Drawing.Size(168, 32)
        Me.lblNewRoom.TabIndex = 108
        Me.lblNewRoom.Text = "lblNewRoom"
        Me.lblNewRoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgCambio
        '
        Me.dgCambio.ColumnHeadersVisible = False
        Me.dgCambio.DataMember = ""
        Me.dgCambio.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgCambio.Location = New System.Drawing.Point(208, 104)
        Me.dgCambio.Name = "dgCambio"
        Me.dgCambio.ReadOnly = True
        Me.dgCambio.Size = New System.Drawing.Size(304, 176)
        Me.dgCambio.TabIndex = 109
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(360, 296)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 110
        '
        'frmcambio
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(570, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.dgCambio)
        Me.Controls.Add(Me.lblNewRoom)
        Me.Controls.Add(Me.txtNumHab)
        Me.Controls.Add(Me.txtReserva)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.lblNumHab)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcambio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        CType(Me.dgCambio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
