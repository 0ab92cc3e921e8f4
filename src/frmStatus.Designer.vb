Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStatus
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
        Me.dgLista = New System.Windows.Forms.DataGrid
        Me.lblNumero = New System.Windows.Forms.Label
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.lblEstado = New System.Windows.Forms.Label
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        CType(Me.dgLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgLista
        '
        Me.dgLista.CaptionVisible = False
        Me.dgLista.DataMember = ""
        Me.dgLista.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLista.Location = New System.Drawing.Point(8, 8)
        Me.dgLista.ReadOnly = True
        Me.dgLista.RowHeadersVisible = False
        Me.dgLista.Size = New System.Drawing.Size(232, 320)
        Me.dgLista.Name = "dgLista"
        Me.dgLista.TabIndex = 0
        '
        'lblNumero
        '
        Me.lblNumero.Location = New System.Drawing.Point(256, 16)
        Me.lblNumero.Size = New System.Drawing.Size(176, 16)
        Me.lblNumero.Text = "lblNumero"
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.TabIndex = 1
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(256, 36)
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(80, 20)
        Me.txtNumero.Text = ""
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.TabIndex = 2
        '
        'lblEstado
        '
        Me.lblEstado.Location = New System.Drawing.Point(256, 72)
        Me.lblEstado.Size = New System.Drawing.Size(176, 16)
        Me.lblEstado.Text = "lblEstado"
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.TabIndex = 3
        '
        'cmbEstado
        '
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.Location = New System.Drawing.Point(256, 92)
        Me.cmbEstado.Size = New System.Drawing.Size(176, 21)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.TabIndex = 4
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(256, 128)
        Me.cmdOk.Size = New System.Drawing.Size(88, 32)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.TabIndex = 5
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(344, 296)
        Me.cmdCancel.Size = New System.Drawing.Size(88, 32)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 6
        '
        'frmStatus
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmbEstado)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.dgLista)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmStatus"
        CType(Me.dgLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgLista As System.Windows.Forms.DataGrid
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
