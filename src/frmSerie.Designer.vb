Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSerie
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
        Me.btnSerie1 = New System.Windows.Forms.Button
        Me.btnSerie2 = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnSerie1
        '
        Me.btnSerie1.Location = New System.Drawing.Point(16, 16)
        Me.btnSerie1.Name = "btnSerie1"
        Me.btnSerie1.Size = New System.Drawing.Size(112, 48)
        Me.btnSerie1.TabIndex = 0
        Me.btnSerie1.Text = "btnSerie1"
        '
        'btnSerie2
        '
        Me.btnSerie2.Location = New System.Drawing.Point(144, 16)
        Me.btnSerie2.Name = "btnSerie2"
        Me.btnSerie2.Size = New System.Drawing.Size(112, 48)
        Me.btnSerie2.TabIndex = 1
        Me.btnSerie2.Text = "btnSerie2"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(272, 16)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(48, 48)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "X"
        '
        'frmSerie
        '
        Me.AcceptButton = Me.btnSerie1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(336, 80)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.btnSerie2)
        Me.Controls.Add(Me.btnSerie1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSerie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serie"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSerie1 As System.Windows.Forms.Button
    Friend WithEvents btnSerie2 As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
