<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmacerca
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
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents linkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEmail As System.Windows.Forms.Button
    Friend WithEvents lblRegCode As System.Windows.Forms.Label
    Friend WithEvents txtReg As System.Windows.Forms.TextBox
    Friend WithEvents lblReg As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmacerca))
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblversion = New System.Windows.Forms.Label
        Me.linkWeb = New System.Windows.Forms.LinkLabel
        Me.btnEmail = New System.Windows.Forms.Button
        Me.lblRegCode = New System.Windows.Forms.Label
        Me.txtReg = New System.Windows.Forms.TextBox
        Me.lblReg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(264, 232)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 32
        '
        'lblversion
        '
        Me.lblversion.Location = New System.Drawing.Point(208, 24)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(176, 23)
        Me.lblversion.TabIndex = 33
        Me.lblversion.Text = "Label1"
        Me.lblversion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'linkWeb
        '
        Me.linkWeb.Location = New System.Drawing.Point(200, 56)
        Me.linkWeb.Name = "linkWeb"
        Me.linkWeb.Size = New System.Drawing.Size(184, 23)
        Me.linkWeb.TabIndex = 34
        Me.linkWeb.TabStop = True
        Me.linkWeb.Text = "www.vendor.example"
        Me.linkWeb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmail
        '
        Me.btnEmail.Image = CType(resources.GetObject("btnEmail.Image"), System.Drawing.Image)
        Me.btnEmail.Location = New System.Drawing.Point(440, 160)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(64, 64)
        Me.btnEmail.TabIndex = 40
        '
        'lblRegCode
        '
        Me.lblRegCode.Location = New System.Drawing.Point(152, 144)
        Me.lblRegCode.Name = "lblRegCode"
        Me.lblRegCode.Size = New System.Drawing.Size(280, 23)
        Me.lblRegCode.TabIndex = 39
        Me.lblRegCode.Text = "Label1"
        '
        'txtReg
        '
        Me.txtReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg.Location = New System.Drawing.Point(144, 176)
        Me.txtReg.Name = "txtReg"
        Me.txtReg.Size = New System.Drawing.Size(288, 31)
        Me.txtReg.TabIndex = 38
        Me.txtReg.Text = ""
        '
        'lblReg
        '
        Me.lblReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReg.Location = New System.Drawing.Point(136, 96)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(304, 23)
        Me.lblReg.TabIndex = 37
        Me.lblReg.Text = "Label1"
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmacerca
        '
        Me.AcceptButton = Me.Button2
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(586, 304)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.lblRegCode)
        Me.Controls.Add(Me.txtReg)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.linkWeb)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmacerca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
