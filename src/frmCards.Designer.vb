Partial Class frmCards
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
    Friend WithEvents BtnDuplicado As System.Windows.Forms.Button
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents txtNumHab As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHab As System.Windows.Forms.Label
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents txtNum As System.Windows.Forms.TextBox
    Friend WithEvents lblHabLeida As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cbHab As System.Windows.Forms.ComboBox
    Friend WithEvents txtValida As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCards))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.BtnDuplicado = New System.Windows.Forms.Button
        Me.lblHab = New System.Windows.Forms.Label
        Me.lblNum = New System.Windows.Forms.Label
        Me.txtNum = New System.Windows.Forms.TextBox
        Me.gb1 = New System.Windows.Forms.GroupBox
        Me.lblHabLeida = New System.Windows.Forms.Label
        Me.lblTipo = New System.Windows.Forms.Label
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.txtNumHab = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbHab = New System.Windows.Forms.ComboBox
        Me.txtValida = New System.Windows.Forms.TextBox
        Me.gb1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(256, 312)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'BtnDuplicado
        '
        Me.BtnDuplicado.Image = CType(resources.GetObject("BtnDuplicado.Image"), System.Drawing.Image)
        Me.BtnDuplicado.Location = New System.Drawing.Point(32, 32)
        Me.BtnDuplicado.Name = "BtnDuplicado"
        Me.BtnDuplicado.Size = New System.Drawing.Size(96, 80)
        Me.BtnDuplicado.TabIndex = 33
        '
        'lblHab
        '
        Me.lblHab.Location = New System.Drawing.Point(152, 56)
        Me.lblHab.Name = "lblHab"
        Me.lblHab.TabIndex = 40
        Me.lblHab.Text = "lblHab"
        '
        'lblNum
        '
        Me.lblNum.Location = New System.Drawing.Point(152, 80)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.TabIndex = 41
        Me.lblNum.Text = "lblNum"
        '
        'txtNum
        '
        Me.txtNum.Location = New System.Drawing.Point(256, 80)
        Me.txtNum.Name = "txtNum"
        Me.txtNum.Size = New System.Drawing.Size(64, 20)
        Me.txtNum.TabIndex = 42
        Me.txtNum.Text = ""
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.txtValida)
        Me.gb1.Controls.Add(Me.lblHabLeida)
        Me.gb1.Controls.Add(Me.lblTipo)
        Me.gb1.Controls.Add(Me.txtTipo)
        Me.gb1.Controls.Add(Me.txtNumHab)
        Me.gb1.Controls.Add(Me.Button1)
        Me.gb1.Location = New System.Drawing.Point(32, 176)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(528, 128)
        Me.gb1.TabIndex = 43
        Me.gb1.TabStop = False
        '
        'lblHabLeida
        '
        Me.lblHabLeida.Location = New System.Drawing.Point(160, 72)
        Me.lblHabLeida.Name = "lblHabLeida"
        Me.lblHabLeida.TabIndex = 44
        Me.lblHabLeida.Text = "lblHabLeida"
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(160, 40)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.TabIndex = 43
        Me.lblTipo.Text = "lblTipo"
        '
        'txtTipo
        '
        Me.txtTipo.Enabled = False
        Me.txtTipo.Location = New System.Drawing.Point(264, 40)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(232, 20)
        Me.txtTipo.TabIndex = 42
        Me.txtTipo.Text = ""
        '
        'txtNumHab
        '
        Me.txtNumHab.Enabled = False
        Me.txtNumHab.Location = New System.Drawing.Point(264, 72)
        Me.txtNumHab.Name = "txtNumHab"
        Me.txtNumHab.Size = New System.Drawing.Size(64, 20)
        Me.txtNumHab.TabIndex = 41
        Me.txtNumHab.Text = ""
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(40, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 80)
        Me.Button1.TabIndex = 40
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbHab)
        Me.GroupBox1.Controls.Add(Me.BtnDuplicado)
        Me.GroupBox1.Controls.Add(Me.txtNum)
        Me.GroupBox1.Controls.Add(Me.lblHab)
        Me.GroupBox1.Controls.Add(Me.lblNum)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 136)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        '
        'cbHab
        '
        Me.cbHab.Location = New System.Drawing.Point(256, 56)
        Me.cbHab.Name = "cbHab"
        Me.cbHab.Size = New System.Drawing.Size(121, 21)
        Me.cbHab.TabIndex = 43
        Me.cbHab.Text = "ComboBox1"
        '
        'txtValida
        '
        Me.txtValida.Enabled = False
        Me.txtValida.Location = New System.Drawing.Point(344, 72)
        Me.txtValida.Name = "txtValida"
        Me.txtValida.Size = New System.Drawing.Size(72, 20)
        Me.txtValida.TabIndex = 45
        Me.txtValida.Text = ""
        '
        'frmCards
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(586, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.gb1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
