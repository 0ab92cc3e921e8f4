<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfacturacion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblIVA As System.Windows.Forms.Label
    Friend WithEvents txtPublicidad As System.Windows.Forms.TextBox
    Friend WithEvents lblPublicidad As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents lblSerie As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtFormaPago As System.Windows.Forms.TextBox
    Friend WithEvents lblFormaPago As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents lblDes As System.Windows.Forms.Label
    Friend WithEvents cbIVA As System.Windows.Forms.ComboBox
    Friend WithEvents txtSerie2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSerie2 As System.Windows.Forms.Label
    Friend WithEvents txtConta2 As System.Windows.Forms.TextBox
    Friend WithEvents txtconta1 As System.Windows.Forms.TextBox
    Friend WithEvents txtContaOferta As System.Windows.Forms.TextBox
    Friend WithEvents txtSerieOferta As System.Windows.Forms.TextBox
    Friend WithEvents lblOferta As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmfacturacion))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.txtPublicidad = New System.Windows.Forms.TextBox()
        Me.lblPublicidad = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.lblSerie = New System.Windows.Forms.Label()
        Me.lblIVA = New System.Windows.Forms.Label()
        Me.txtFormaPago = New System.Windows.Forms.TextBox()
        Me.lblFormaPago = New System.Windows.Forms.Label()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.lblDes = New System.Windows.Forms.Label()
        Me.cbIVA = New System.Windows.Forms.ComboBox()
        Me.txtSerie2 = New System.Windows.Forms.TextBox()
        Me.lblSerie2 = New System.Windows.Forms.Label()
        Me.txtConta2 = New System.Windows.Forms.TextBox()
        Me.txtconta1 = New System.Windows.Forms.TextBox()
        Me.txtContaOferta = New System.Windows.Forms.TextBox()
        Me.txtSerieOferta = New System.Windows.Forms.TextBox()
        Me.lblOferta = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(384, 216)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(192, 216)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'txtPublicidad
        '
        Me.txtPublicidad.Location = New System.Drawing.Point(192, 144)
        Me.txtPublicidad.Name = "txtPublicidad"
        Me.txtPublicidad.Size = New System.Drawing.Size(296, 20)
        Me.txtPublicidad.TabIndex = 39
        Me.txtPublicidad.Text = "TextBox3"
        '
        'lblPublicidad
        '
        Me.lblPublicidad.Location = New System.Drawing.Point(64, 144)
        Me.lblPublicidad.Name = "lblPublicidad"
        Me.lblPublicidad.Size = New System.Drawing.Size(120, 23)
        Me.lblPublicidad.TabIndex = 38
        Me.lblPublicidad.Text = "lblPrecio"
        '
        'txtSerie
        '
        Me.txtSerie.Location = New System.Drawing.Point(192, 40)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(104, 20)
        Me.txtSerie.TabIndex = 37
        Me.txtSerie.Text = "txtSerie"
        '
        'lblSerie
        '
        Me.lblSerie.Location = New System.Drawing.Point(64, 40)
        Me.lblSerie.Name = "lblSerie"
        Me.lblSerie.Size = New System.Drawing.Size(120, 23)
        Me.lblSerie.TabIndex = 36
        Me.lblSerie.Text = "lblSerie"
        '
        'lblIVA
        '
        Me.lblIVA.Location = New System.Drawing.Point(64, 120)
        Me.lblIVA.Name = "lblIVA"
        Me.lblIVA.Size = New System.Drawing.Size(120, 23)
        Me.lblIVA.TabIndex = 40
        Me.lblIVA.Text = "lblIVA"
        '
        'txtFormaPago
        '
        Me.txtFormaPago.Location = New System.Drawing.Point(192, 168)
        Me.txtFormaPago.Name = "txtFormaPago"
        Me.txtFormaPago.Size = New System.Drawing.Size(64, 20)
        Me.txtFormaPago.TabIndex = 43
        Me.txtFormaPago.Text = "txtFormaPago"
        '
        'lblFormaPago
        '
        Me.lblFormaPago.Location = New System.Drawing.Point(64, 168)
        Me.lblFormaPago.Name = "lblFormaPago"
        Me.lblFormaPago.Size = New System.Drawing.Size(120, 23)
        Me.lblFormaPago.TabIndex = 42
        Me.lblFormaPago.Text = "lblFormaPago"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(272, 168)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(40, 32)
        Me.cmdBuscar.TabIndex = 52
        '
        'lblDes
        '
        Me.lblDes.Location = New System.Drawing.Point(320, 168)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.Size = New System.Drawing.Size(168, 23)
        Me.lblDes.TabIndex = 53
        '
        'cbIVA
        '
        Me.cbIVA.Location = New System.Drawing.Point(192, 120)
        Me.cbIVA.Name = "cbIVA"
        Me.cbIVA.Size = New System.Drawing.Size(121, 21)
        Me.cbIVA.TabIndex = 54
        Me.cbIVA.Text = "ComboBox1"
        '
        'txtSerie2
        '
        Me.txtSerie2.Location = New System.Drawing.Point(192, 64)
        Me.txtSerie2.Name = "txtSerie2"
        Me.txtSerie2.Size = New System.Drawing.Size(104, 20)
        Me.txtSerie2.TabIndex = 56
        Me.txtSerie2.Text = "txtSerie2"
        '
        'lblSerie2
        '
        Me.lblSerie2.Location = New System.Drawing.Point(64, 64)
        Me.lblSerie2.Name = "lblSerie2"
        Me.lblSerie2.Size = New System.Drawing.Size(120, 23)
        Me.lblSerie2.TabIndex = 55
        Me.lblSerie2.Text = "lblSerie2"
        '
        'txtConta2
        '
        Me.txtConta2.Location = New System.Drawing.Point(336, 64)
        Me.txtConta2.Name = "txtConta2"
        Me.txtConta2.Size = New System.Drawing.Size(104, 20)
        Me.txtConta2.TabIndex = 58
        Me.txtConta2.Text = "TextBox1"
        '
        'txtconta1
        '
        Me.txtconta1.Location = New System.Drawing.Point(336, 40)
        Me.txtconta1.Name = "txtconta1"
        Me.txtconta1.Size = New System.Drawing.Size(104, 20)
        Me.txtconta1.TabIndex = 57
        Me.txtconta1.Text = "TextBox2"
        '
        'txtContaOferta
        '
        Me.txtContaOferta.Location = New System.Drawing.Point(336, 88)
        Me.txtContaOferta.Name = "txtContaOferta"
        Me.txtContaOferta.Size = New System.Drawing.Size(104, 20)
        Me.txtContaOferta.TabIndex = 61
        Me.txtContaOferta.Text = "TextBox1"
        '
        'txtSerieOferta
        '
        Me.txtSerieOferta.Location = New System.Drawing.Point(192, 88)
        Me.txtSerieOferta.Name = "txtSerieOferta"
        Me.txtSerieOferta.Size = New System.Drawing.Size(104, 20)
        Me.txtSerieOferta.TabIndex = 60
        Me.txtSerieOferta.Text = "TextBox2"
        '
        'lblOferta
        '
        Me.lblOferta.Location = New System.Drawing.Point(64, 88)
        Me.lblOferta.Name = "lblOferta"
        Me.lblOferta.Size = New System.Drawing.Size(120, 23)
        Me.lblOferta.TabIndex = 59
        Me.lblOferta.Text = "Label1"
        '
        'frmfacturacion
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(634, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtContaOferta)
        Me.Controls.Add(Me.txtSerieOferta)
        Me.Controls.Add(Me.lblOferta)
        Me.Controls.Add(Me.txtConta2)
        Me.Controls.Add(Me.txtconta1)
        Me.Controls.Add(Me.txtSerie2)
        Me.Controls.Add(Me.lblSerie2)
        Me.Controls.Add(Me.cbIVA)
        Me.Controls.Add(Me.lblDes)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.txtFormaPago)
        Me.Controls.Add(Me.lblFormaPago)
        Me.Controls.Add(Me.txtPublicidad)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.lblIVA)
        Me.Controls.Add(Me.lblPublicidad)
        Me.Controls.Add(Me.lblSerie)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfacturacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
