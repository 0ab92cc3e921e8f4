Partial Public Class frmImpresos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents rb6 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImpresos))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.rb6 = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(328, 184)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(136, 184)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'rb1
        '
        Me.rb1.Location = New System.Drawing.Point(24, 32)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(232, 24)
        Me.rb1.TabIndex = 34
        Me.rb1.Text = "rb1"
        '
        'rb2
        '
        Me.rb2.Location = New System.Drawing.Point(24, 56)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(232, 24)
        Me.rb2.TabIndex = 35
        Me.rb2.Text = "rb2"
        '
        'rb3
        '
        Me.rb3.Location = New System.Drawing.Point(24, 80)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(232, 24)
        Me.rb3.TabIndex = 36
        Me.rb3.Text = "rb3"
        '
        'rb4
        '
        Me.rb4.Location = New System.Drawing.Point(280, 32)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(232, 24)
        Me.rb4.TabIndex = 37
        Me.rb4.Text = "rb4"
        '
        'rb5
        '
        Me.rb5.Location = New System.Drawing.Point(280, 56)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(232, 24)
        Me.rb5.TabIndex = 38
        Me.rb5.Text = "rb5"
        '
        'rb6
        '
        Me.rb6.Location = New System.Drawing.Point(280, 80)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(232, 24)
        Me.rb6.TabIndex = 39
        Me.rb6.Text = "rb6"
        '
        'frmImpresos
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(530, 248)
        Me.ControlBox = False
        Me.Controls.Add(Me.rb6)
        Me.Controls.Add(Me.rb5)
        Me.Controls.Add(Me.rb4)
        Me.Controls.Add(Me.rb3)
        Me.Controls.Add(Me.rb2)
        Me.Controls.Add(Me.rb1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpresos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
