<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoom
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
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents txtPlanta As System.Windows.Forms.TextBox
    Friend WithEvents LblPlanta As System.Windows.Forms.Label
    Friend WithEvents txtZona As System.Windows.Forms.TextBox
    Friend WithEvents LblZona As System.Windows.Forms.Label
    Friend WithEvents LblTipoHab As System.Windows.Forms.Label
    Friend WithEvents cmbTipoHab As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListaHab As System.Windows.Forms.DataGrid
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRoom))
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblNumero = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.txtPlanta = New System.Windows.Forms.TextBox
        Me.LblPlanta = New System.Windows.Forms.Label
        Me.txtZona = New System.Windows.Forms.TextBox
        Me.LblZona = New System.Windows.Forms.Label
        Me.LblTipoHab = New System.Windows.Forms.Label
        Me.cmbTipoHab = New System.Windows.Forms.ComboBox
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.lblEstado = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListaHab = New System.Windows.Forms.DataGrid
        Me.GroupBox1.SuspendLayout()
        CType(Me.ListaHab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(328, 296)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(464, 296)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 1
        '
        'lblNumero
        '
        Me.lblNumero.Location = New System.Drawing.Point(288, 24)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.TabIndex = 2
        Me.lblNumero.Text = "lblNumero"
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(392, 24)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.TabIndex = 3
        Me.txtNumero.Text = "TextBox1"
        '
        'txtPlanta
        '
        Me.txtPlanta.Location = New System.Drawing.Point(392, 48)
        Me.txtPlanta.Name = "txtPlanta"
        Me.txtPlanta.TabIndex = 5
        Me.txtPlanta.Text = "TextBox2"
        '
        'LblPlanta
        '
        Me.LblPlanta.Location = New System.Drawing.Point(288, 48)
        Me.LblPlanta.Name = "LblPlanta"
        Me.LblPlanta.TabIndex = 4
        Me.LblPlanta.Text = "lblPlanta"
        '
        'txtZona
        '
        Me.txtZona.Location = New System.Drawing.Point(392, 72)
        Me.txtZona.Name = "txtZona"
        Me.txtZona.TabIndex = 7
        Me.txtZona.Text = "TextBox3"
        '
        'LblZona
        '
        Me.LblZona.Location = New System.Drawing.Point(288, 72)
        Me.LblZona.Name = "LblZona"
        Me.LblZona.TabIndex = 6
        Me.LblZona.Text = "lblZona"
        '
        'LblTipoHab
        '
        Me.LblTipoHab.Location = New System.Drawing.Point(288, 96)
        Me.LblTipoHab.Name = "LblTipoHab"
        Me.LblTipoHab.TabIndex = 8
        Me.LblTipoHab.Text = "lblTipoHab"
        '
        'cmbTipoHab
        '
        Me.cmbTipoHab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoHab.Location = New System.Drawing.Point(392, 96)
        Me.cmbTipoHab.Name = "cmbTipoHab"
        Me.cmbTipoHab.Size = New System.Drawing.Size(121, 21)
        Me.cmbTipoHab.TabIndex = 9
        '
        'cmbEstado
        '
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.Location = New System.Drawing.Point(392, 120)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(121, 21)
        Me.cmbEstado.TabIndex = 11
        '
        'lblEstado
        '
        Me.lblEstado.Location = New System.Drawing.Point(288, 120)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.TabIndex = 10
        Me.lblEstado.Text = "lblEstado"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(24, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 12
        Me.CheckBox1.Text = "CheckBox1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(24, 48)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 13
        Me.CheckBox2.Text = "CheckBox2"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(24, 72)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 14
        Me.CheckBox3.Text = "CheckBox3"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(24, 96)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 15
        Me.CheckBox4.Text = "CheckBox4"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(176, 96)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 19
        Me.CheckBox5.Text = "CheckBox5"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(176, 72)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 18
        Me.CheckBox6.Text = "CheckBox6"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(176, 48)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 17
        Me.CheckBox7.Text = "CheckBox7"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(176, 24)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 16
        Me.CheckBox8.Text = "CheckBox8"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBox5)
        Me.GroupBox1.Controls.Add(Me.CheckBox6)
        Me.GroupBox1.Controls.Add(Me.CheckBox7)
        Me.GroupBox1.Controls.Add(Me.CheckBox8)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(280, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 136)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(80, 296)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 48)
        Me.Button1.TabIndex = 30
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(504, 24)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
        Me.cmdBuscar.TabIndex = 52
        Me.cmdBuscar.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(208, 296)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 53
        '
        'ListaHab
        '
        Me.ListaHab.DataMember = ""
        Me.ListaHab.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ListaHab.Location = New System.Drawing.Point(8, 16)
        Me.ListaHab.Name = "ListaHab"
        Me.ListaHab.ReadOnly = True
        Me.ListaHab.RowHeadersVisible = False
        Me.ListaHab.RowHeaderWidth = 0
        Me.ListaHab.Size = New System.Drawing.Size(272, 264)
        Me.ListaHab.TabIndex = 54
        '
        'frmRoom
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(610, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListaHab)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbEstado)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.cmbTipoHab)
        Me.Controls.Add(Me.LblTipoHab)
        Me.Controls.Add(Me.txtZona)
        Me.Controls.Add(Me.LblZona)
        Me.Controls.Add(Me.txtPlanta)
        Me.Controls.Add(Me.LblPlanta)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rooms"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ListaHab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
