Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPantalla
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
        Me.lblHabxPag = New System.Windows.Forms.Label
        Me.txtHabxPag = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(16, 64)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(176, 64)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 1
        '
        'lblHabxPag
        '
        Me.lblHabxPag.Location = New System.Drawing.Point(16, 24)
        Me.lblHabxPag.Name = "lblHabxPag"
        Me.lblHabxPag.Size = New System.Drawing.Size(152, 23)
        Me.lblHabxPag.TabIndex = 2
        Me.lblHabxPag.Text = "lblHabxPag"
        '
        'txtHabxPag
        '
        Me.txtHabxPag.Location = New System.Drawing.Point(176, 24)
        Me.txtHabxPag.Name = "txtHabxPag"
        Me.txtHabxPag.Size = New System.Drawing.Size(64, 20)
        Me.txtHabxPag.TabIndex = 3
        Me.txtHabxPag.Text = "TextBox1"
        '
        'frmPantalla
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(256, 128)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtHabxPag)
        Me.Controls.Add(Me.lblHabxPag)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPantalla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pantalla"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents lblHabxPag As System.Windows.Forms.Label
	Friend WithEvents txtHabxPag As System.Windows.Forms.TextBox
End Class
