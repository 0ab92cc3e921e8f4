Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTemporada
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblNumero = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.lblDes = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ListaHab = New System.Windows.Forms.DataGrid
        CType(Me.ListaHab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(272, 296)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(400, 296)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 1
        '
        'lblNumero
        '
        Me.lblNumero.Location = New System.Drawing.Point(208, 48)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.TabIndex = 2
        Me.lblNumero.Text = "lblNumero"
        '
        'txtNumero
        '
        Me.txtNumero.Enabled = False
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(312, 48)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.TabIndex = 3
        Me.txtNumero.Text = "TextBox1"
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(312, 72)
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(152, 20)
        Me.txtDes.TabIndex = 5
        Me.txtDes.Text = "TextBox2"
        '
        'lblDes
        '
        Me.lblDes.Location = New System.Drawing.Point(208, 72)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.TabIndex = 4
        Me.lblDes.Text = "LBLDes"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 296)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 48)
        Me.Button1.TabIndex = 30
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(136, 296)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 53
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(312, 104)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 48)
        Me.Button3.TabIndex = 55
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
        Me.ListaHab.Size = New System.Drawing.Size(176, 264)
        Me.ListaHab.TabIndex = 54
        '
        'frmTemporada
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(482, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListaHab)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtDes)
        Me.Controls.Add(Me.lblDes)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTemporada"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temporadas"
        CType(Me.ListaHab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents lblNumero As System.Windows.Forms.Label
	Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListaHab As System.Windows.Forms.DataGrid
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents lblDes As System.Windows.Forms.Label
End Class
