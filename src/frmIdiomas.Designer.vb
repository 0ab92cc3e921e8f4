<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIdiomas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtEspanol As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIngles As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtRumano As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUk As System.Windows.Forms.RadioButton
    Friend WithEvents rbtHungaro As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtRuso As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLetonio As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtLituano As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtSlovako As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtPortugal As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents RbtFrancia As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmIdiomas))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.rbtEspanol = New System.Windows.Forms.RadioButton
        Me.rbtIngles = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.rbtRumano = New System.Windows.Forms.RadioButton
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.rbtUk = New System.Windows.Forms.RadioButton
        Me.rbtHungaro = New System.Windows.Forms.RadioButton
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.rbtRuso = New System.Windows.Forms.RadioButton
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.rbtLetonio = New System.Windows.Forms.RadioButton
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.rbtLituano = New System.Windows.Forms.RadioButton
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.rbtSlovako = New System.Windows.Forms.RadioButton
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.rbtPortugal = New System.Windows.Forms.RadioButton
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.RbtFrancia = New System.Windows.Forms.RadioButton
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(368, 320)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(176, 320)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(56, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'rbtEspanol
        '
        Me.rbtEspanol.Location = New System.Drawing.Point(32, 88)
        Me.rbtEspanol.Name = "rbtEspanol"
        Me.rbtEspanol.TabIndex = 35
        Me.rbtEspanol.Text = "Español"
        '
        'rbtIngles
        '
        Me.rbtIngles.Location = New System.Drawing.Point(152, 88)
        Me.rbtIngles.Name = "rbtIngles"
        Me.rbtIngles.TabIndex = 36
        Me.rbtIngles.Text = "English"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(176, 40)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox2.TabIndex = 37
        Me.PictureBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(496, 376)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Enabled = False
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(296, 40)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox3.TabIndex = 40
        Me.PictureBox3.TabStop = False
        '
        'rbtRumano
        '
        Me.rbtRumano.Enabled = False
        Me.rbtRumano.Location = New System.Drawing.Point(280, 88)
        Me.rbtRumano.Name = "rbtRumano"
        Me.rbtRumano.TabIndex = 39
        Me.rbtRumano.Text = "Român"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(424, 40)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 42
        Me.PictureBox4.TabStop = False
        '
        'rbtUk
        '
        Me.rbtUk.Location = New System.Drawing.Point(408, 88)
        Me.rbtUk.Name = "rbtUk"
        Me.rbtUk.TabIndex = 41
        Me.rbtUk.Text = "Українська"
        '
        'rbtHungaro
        '
        Me.rbtHungaro.Enabled = False
        Me.rbtHungaro.Location = New System.Drawing.Point(32, 184)
        Me.rbtHungaro.Name = "rbtHungaro"
        Me.rbtHungaro.TabIndex = 44
        Me.rbtHungaro.Text = "Magyar"
        '
        'PictureBox5
        '
        Me.PictureBox5.Enabled = False
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(56, 136)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox5.TabIndex = 43
        Me.PictureBox5.TabStop = False
        '
        'rbtRuso
        '
        Me.rbtRuso.Enabled = False
        Me.rbtRuso.Location = New System.Drawing.Point(152, 184)
        Me.rbtRuso.Name = "rbtRuso"
        Me.rbtRuso.TabIndex = 46
        Me.rbtRuso.Text = "Русский"
        '
        'PictureBox6
        '
        Me.PictureBox6.Enabled = False
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(176, 136)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox6.TabIndex = 45
        Me.PictureBox6.TabStop = False
        '
        'rbtLetonio
        '
        Me.rbtLetonio.Enabled = False
        Me.rbtLetonio.Location = New System.Drawing.Point(280, 184)
        Me.rbtLetonio.Name = "rbtLetonio"
        Me.rbtLetonio.TabIndex = 48
        Me.rbtLetonio.Text = "Latviešu"
        '
        'PictureBox7
        '
        Me.PictureBox7.Enabled = False
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(296, 136)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox7.TabIndex = 47
        Me.PictureBox7.TabStop = False
        '
        'rbtLituano
        '
        Me.rbtLituano.Enabled = False
        Me.rbtLituano.Location = New System.Drawing.Point(408, 184)
        Me.rbtLituano.Name = "rbtLituano"
        Me.rbtLituano.TabIndex = 50
        Me.rbtLituano.Text = "Lietuviškai"
        '
        'PictureBox8
        '
        Me.PictureBox8.Enabled = False
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(424, 136)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox8.TabIndex = 49
        Me.PictureBox8.TabStop = False
        '
        'rbtSlovako
        '
        Me.rbtSlovako.Enabled = False
        Me.rbtSlovako.Location = New System.Drawing.Point(40, 280)
        Me.rbtSlovako.Name = "rbtSlovako"
        Me.rbtSlovako.TabIndex = 52
        Me.rbtSlovako.Text = "Slovencina"
        '
        'PictureBox9
        '
        Me.PictureBox9.Enabled = False
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(56, 232)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox9.TabIndex = 51
        Me.PictureBox9.TabStop = False
        '
        'rbtPortugal
        '
        Me.rbtPortugal.Location = New System.Drawing.Point(160, 280)
        Me.rbtPortugal.Name = "rbtPortugal"
        Me.rbtPortugal.TabIndex = 54
        Me.rbtPortugal.Text = "Portugal"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(176, 232)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox10.TabIndex = 53
        Me.PictureBox10.TabStop = False
        '
        'RbtFrancia
        '
        Me.RbtFrancia.Location = New System.Drawing.Point(280, 280)
        Me.RbtFrancia.Name = "RbtFrancia"
        Me.RbtFrancia.TabIndex = 56
        Me.RbtFrancia.Text = "François"
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(296, 232)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 55
        Me.PictureBox11.TabStop = False
        '
        'frmIdiomas
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(586, 415)
        Me.ControlBox = False
        Me.Controls.Add(Me.RbtFrancia)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.rbtPortugal)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.rbtSlovako)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.rbtLituano)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.rbtLetonio)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.rbtRuso)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.rbtHungaro)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.rbtUk)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.rbtRumano)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.rbtIngles)
        Me.Controls.Add(Me.rbtEspanol)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIdiomas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub
End Class
