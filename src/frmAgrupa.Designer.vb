Partial Class frmAgrupa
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

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnAgrupa As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAgrupa))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGrid()
        Me.btnAgrupa = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(288, 288)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'dg1
        '
        Me.dg1.DataMember = ""
        Me.dg1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dg1.Location = New System.Drawing.Point(16, 16)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(440, 256)
        Me.dg1.TabIndex = 35
        '
        'btnAgrupa
        '
        Me.btnAgrupa.Image = CType(resources.GetObject("btnAgrupa.Image"), System.Drawing.Image)
        Me.btnAgrupa.Location = New System.Drawing.Point(416, 288)
        Me.btnAgrupa.Name = "btnAgrupa"
        Me.btnAgrupa.Size = New System.Drawing.Size(56, 56)
        Me.btnAgrupa.TabIndex = 36
        Me.btnAgrupa.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(80, 288)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 37
        '
        'frmAgrupa
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(482, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.btnAgrupa)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgrupa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
