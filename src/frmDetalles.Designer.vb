Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetalles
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
        Me.lblDesde = New System.Windows.Forms.Label
        Me.txtDesde = New System.Windows.Forms.TextBox
        Me.lblHasta = New System.Windows.Forms.Label
        Me.txtHasta = New System.Windows.Forms.TextBox
        Me.dgLista = New System.Windows.Forms.DataGrid
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        CType(Me.dgLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDesde
        '
        Me.lblDesde.Location = New System.Drawing.Point(8, 16)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(56, 20)
        Me.lblDesde.TabIndex = 0
        Me.lblDesde.Text = "lblDesde"
        '
        'txtDesde
        '
        Me.txtDesde.Location = New System.Drawing.Point(64, 16)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(80, 20)
        Me.txtDesde.TabIndex = 1
        '
        'lblHasta
        '
        Me.lblHasta.Location = New System.Drawing.Point(184, 16)
        Me.lblHasta.Name = "lblHasta"
        Me.lblHasta.Size = New System.Drawing.Size(56, 20)
        Me.lblHasta.TabIndex = 2
        Me.lblHasta.Text = "lblHasta"
        '
        'txtHasta
        '
        Me.txtHasta.Location = New System.Drawing.Point(240, 16)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(80, 20)
        Me.txtHasta.TabIndex = 3
        '
        'dgLista
        '
        Me.dgLista.DataMember = ""
        Me.dgLista.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLista.Location = New System.Drawing.Point(8, 48)
        Me.dgLista.Name = "dgLista"
        Me.dgLista.ReadOnly = True
        Me.dgLista.RowHeadersVisible = False
        Me.dgLista.Size = New System.Drawing.Size(464, 264)
        Me.dgLista.TabIndex = 4
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(288, 320)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(88, 32)
        Me.cmdOk.TabIndex = 5
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(384, 320)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.cmdCancel.TabIndex = 6
        '
        'frmDetalles
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(480, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.dgLista)
        Me.Controls.Add(Me.txtHasta)
        Me.Controls.Add(Me.lblHasta)
        Me.Controls.Add(Me.txtDesde)
        Me.Controls.Add(Me.lblDesde)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDetalles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDetalles"
        CType(Me.dgLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDesde As System.Windows.Forms.Label
    Friend WithEvents txtDesde As System.Windows.Forms.TextBox
    Friend WithEvents lblHasta As System.Windows.Forms.Label
    Friend WithEvents txtHasta As System.Windows.Forms.TextBox
    Friend WithEvents dgLista As System.Windows.Forms.DataGrid
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
