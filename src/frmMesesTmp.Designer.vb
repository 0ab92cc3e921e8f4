Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMesesTmp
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
        Me.lblMes = New System.Windows.Forms.Label
        Me.cmbMes = New System.Windows.Forms.ComboBox
        Me.cmbTemporada = New System.Windows.Forms.ComboBox
        Me.lblTemporada = New System.Windows.Forms.Label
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
        'lblMes
        '
        Me.lblMes.Location = New System.Drawing.Point(208, 48)
        Me.lblMes.Name = "lblMes"
        Me.lblMes.TabIndex = 2
        Me.lblMes.Text = "lblMes"
        '
        'cmbMes
        '
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.Location = New System.Drawing.Point(312, 48)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(152, 21)
        Me.cmbMes.TabIndex = 3
        '
        'cmbTemporada
        '
        Me.cmbTemporada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemporada.Location = New System.Drawing.Point(312, 72)
        Me.cmbTemporada.Name = "cmbTemporada"
        Me.cmbTemporada.Size = New System.Drawing.Size(152, 21)
        Me.cmbTemporada.TabIndex = 5
        '
        'lblTemporada
        '
        Me.lblTemporada.Location = New System.Drawing.Point(208, 72)
        Me.lblTemporada.Name = "lblTemporada"
        Me.lblTemporada.TabIndex = 4
        Me.lblTemporada.Text = "lblTemporada"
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
        'frmMesesTmp
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(482, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListaHab)
        Me.Controls.Add(Me.cmbTemporada)
        Me.Controls.Add(Me.lblTemporada)
        Me.Controls.Add(Me.cmbMes)
        Me.Controls.Add(Me.lblMes)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMesesTmp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calendario"
        CType(Me.ListaHab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents lblMes As System.Windows.Forms.Label
	Friend WithEvents cmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents ListaHab As System.Windows.Forms.DataGrid
    Friend WithEvents cmbTemporada As System.Windows.Forms.ComboBox
    Friend WithEvents lblTemporada As System.Windows.Forms.Label
End Class
