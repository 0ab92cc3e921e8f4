<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListaUsu As System.Windows.Forms.DataGrid
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents grpPermisos As System.Windows.Forms.GroupBox
    Friend WithEvents chkPermiso1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPermiso3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPermiso4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPermiso5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPermiso6 As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListaUsu = New System.Windows.Forms.DataGrid
        Me.lblNumero = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.lblNombre = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.grpPermisos = New System.Windows.Forms.GroupBox
        Me.chkPermiso1 = New System.Windows.Forms.CheckBox
        Me.chkPermiso3 = New System.Windows.Forms.CheckBox
        Me.chkPermiso4 = New System.Windows.Forms.CheckBox
        Me.chkPermiso5 = New System.Windows.Forms.CheckBox
        Me.chkPermiso6 = New System.Windows.Forms.CheckBox
        CType(Me.ListaUsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPermisos.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(272, 296)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(400, 296)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "X"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 296)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 48)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "+"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(136, 296)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "-"
        '
        'ListaUsu
        '
        Me.ListaUsu.DataMember = ""
        Me.ListaUsu.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ListaUsu.Location = New System.Drawing.Point(8, 16)
        Me.ListaUsu.Name = "ListaUsu"
        Me.ListaUsu.ReadOnly = True
        Me.ListaUsu.RowHeadersVisible = False
        Me.ListaUsu.RowHeaderWidth = 0
        Me.ListaUsu.Size = New System.Drawing.Size(176, 264)
        Me.ListaUsu.TabIndex = 12
        '
        'lblNumero
        '
        Me.lblNumero.Location = New System.Drawing.Point(208, 24)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.TabIndex = 0
        Me.lblNumero.Text = "lblNumero"
        '
        'txtNumero
        '
        Me.txtNumero.Enabled = False
        Me.txtNumero.Location = New System.Drawing.Point(312, 24)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(56, 20)
        Me.txtNumero.TabIndex = 1
        Me.txtNumero.Text = ""
        '
        'lblNombre
        '
        Me.lblNombre.Location = New System.Drawing.Point(208, 56)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.TabIndex = 2
        Me.lblNombre.Text = "lblNombre"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(312, 56)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(152, 20)
        Me.txtNombre.TabIndex = 3
        Me.txtNombre.Text = ""
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(208, 88)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Text = "lblPassword"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(312, 88)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(152, 20)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.Text = ""
        '
        'grpPermisos
        '
        Me.grpPermisos.Controls.Add(Me.chkPermiso1)
        Me.grpPermisos.Controls.Add(Me.chkPermiso3)
        Me.grpPermisos.Controls.Add(Me.chkPermiso4)
        Me.grpPermisos.Controls.Add(Me.chkPermiso5)
        Me.grpPermisos.Controls.Add(Me.chkPermiso6)
        Me.grpPermisos.Location = New System.Drawing.Point(208, 120)
        Me.grpPermisos.Name = "grpPermisos"
        Me.grpPermisos.Size = New System.Drawing.Size(256, 160)
        Me.grpPermisos.TabIndex = 6
        Me.grpPermisos.TabStop = False
        Me.grpPermisos.Text = "grpPermisos"
        '
        'chkPermiso1
        '
        Me.chkPermiso1.Location = New System.Drawing.Point(16, 24)
        Me.chkPermiso1.Name = "chkPermiso1"
        Me.chkPermiso1.Size = New System.Drawing.Size(232, 24)
        Me.chkPermiso1.TabIndex = 0
        '
        'chkPermiso3
        '
        Me.chkPermiso3.Location = New System.Drawing.Point(16, 48)
        Me.chkPermiso3.Name = "chkPermiso3"
        Me.chkPermiso3.Size = New System.Drawing.Size(232, 24)
        Me.chkPermiso3.TabIndex = 1
        '
        'chkPermiso4
        '
        Me.chkPermiso4.Location = New System.Drawing.Point(16, 72)
        Me.chkPermiso4.Name = "chkPermiso4"
        Me.chkPermiso4.Size = New System.Drawing.Size(232, 24)
        Me.chkPermiso4.TabIndex = 2
        '
        'chkPermiso5
        '
        Me.chkPermiso5.Location = New System.Drawing.Point(16, 96)
        Me.chkPermiso5.Name = "chkPermiso5"
        Me.chkPermiso5.Size = New System.Drawing.Size(232, 24)
        Me.chkPermiso5.TabIndex = 3
        '
        'chkPermiso6
        '
        Me.chkPermiso6.Location = New System.Drawing.Point(16, 120)
        Me.chkPermiso6.Name = "chkPermiso6"
        Me.chkPermiso6.Size = New System.Drawing.Size(232, 24)
        Me.chkPermiso6.TabIndex = 4
        '
        'frmUsers
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(482, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpPermisos)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.ListaUsu)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usuarios"
        CType(Me.ListaUsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPermisos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
