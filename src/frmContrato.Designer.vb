<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContrato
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

    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents ListaContratos As System.Windows.Forms.ListBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents txtAgencia As System.Windows.Forms.TextBox
    Friend WithEvents lblAgencia As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtSabana As System.Windows.Forms.TextBox
    Friend WithEvents lblSabana As System.Windows.Forms.Label
    Friend WithEvents txtComision As System.Windows.Forms.TextBox
    Friend WithEvents lblComision As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents DgLineas As System.Windows.Forms.DataGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkAgrupado As System.Windows.Forms.CheckBox
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmContrato))
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.ListaContratos = New System.Windows.Forms.ListBox
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.lblObservaciones = New System.Windows.Forms.Label
        Me.txtAgencia = New System.Windows.Forms.TextBox
        Me.lblAgencia = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.txtSabana = New System.Windows.Forms.TextBox
        Me.lblSabana = New System.Windows.Forms.Label
        Me.txtComision = New System.Windows.Forms.TextBox
        Me.lblComision = New System.Windows.Forms.Label
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.lblnombre = New System.Windows.Forms.Label
        Me.DgLineas = New System.Windows.Forms.DataGrid
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.chkAgrupado = New System.Windows.Forms.CheckBox
        CType(Me.DgLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.Location = New System.Drawing.Point(24, 360)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 48)
        Me.cmdAdd.TabIndex = 33
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(456, 360)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 48)
        Me.cmdCancel.TabIndex = 32
        '
        'cmdOk
        '
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.Location = New System.Drawing.Point(320, 360)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 48)
        Me.cmdOk.TabIndex = 31
        '
        'ListaContratos
        '
        Me.ListaContratos.Location = New System.Drawing.Point(24, 8)
        Me.ListaContratos.Name = "ListaContratos"
        Me.ListaContratos.Size = New System.Drawing.Size(136, 316)
        Me.ListaContratos.TabIndex = 34
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(288, 160)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(272, 32)
        Me.txtObservaciones.TabIndex = 5
        Me.txtObservaciones.Text = "TextBox4"
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Location = New System.Drawing.Point(176, 160)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(104, 16)
        Me.lblObservaciones.TabIndex = 71
        Me.lblObservaciones.Text = "lblObservaciones"
        '
        'txtAgencia
        '
        Me.txtAgencia.Location = New System.Drawing.Point(288, 56)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.Size = New System.Drawing.Size(272, 20)
        Me.txtAgencia.TabIndex = 2
        Me.txtAgencia.Text = "TextBox9"
        '
        'lblAgencia
        '
        Me.lblAgencia.Location = New System.Drawing.Point(176, 56)
        Me.lblAgencia.Name = "lblAgencia"
        Me.lblAgencia.Size = New System.Drawing.Size(104, 16)
        Me.lblAgencia.TabIndex = 70
        Me.lblAgencia.Text = "lblAgencia"
        '
        'txtID
        '
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(288, 8)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(88, 20)
        Me.txtID.TabIndex = 0
        Me.txtID.Text = "TextBox8"
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(176, 8)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(104, 16)
        Me.lblID.TabIndex = 68
        Me.lblID.Text = "lblID"
        '
        'txtSabana
        '
        Me.txtSabana.Location = New System.Drawing.Point(288, 104)
        Me.txtSabana.Name = "txtSabana"
        Me.txtSabana.Size = New System.Drawing.Size(80, 20)
        Me.txtSabana.TabIndex = 4
        Me.txtSabana.Text = "TextBox4"
        '
        'lblSabana
        '
        Me.lblSabana.Location = New System.Drawing.Point(176, 104)
        Me.lblSabana.Name = "lblSabana"
        Me.lblSabana.Size = New System.Drawing.Size(104, 16)
        Me.lblSabana.TabIndex = 65
        Me.lblSabana.Text = "lblsabana"
        '
        'txtComision
        '
        Me.txtComision.Location = New System.Drawing.Point(288, 80)
        Me.txtComision.Name = "txtComision"
        Me.txtComision.Size = New System.Drawing.Size(80, 20)
        Me.txtComision.TabIndex = 3
        Me.txtComision.Text = "TextBox3"
        '
        'lblComision
        '
        Me.lblComision.Location = New System.Drawing.Point(176, 80)
        Me.lblComision.Name = "lblComision"
        Me.lblComision.Size = New System.Drawing.Size(104, 16)
        Me.lblComision.TabIndex = 63
        Me.lblComision.Text = "lblComision"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(288, 32)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(272, 20)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.Text = "TextBox2"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(176, 32)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(104, 16)
        Me.lblnombre.TabIndex = 60
        Me.lblnombre.Text = "lblnombre"
        '
        'DgLineas
        '
        Me.DgLineas.DataMember = ""
        Me.DgLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DgLineas.Location = New System.Drawing.Point(184, 208)
        Me.DgLineas.Name = "DgLineas"
        Me.DgLineas.ReadOnly = True
        Me.DgLineas.Size = New System.Drawing.Size(336, 128)
        Me.DgLineas.TabIndex = 72
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(528, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 32)
        Me.Button1.TabIndex = 73
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(168, 360)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 48)
        Me.Button2.TabIndex = 74
        '
        'chkAgrupado
        '
        Me.chkAgrupado.Location = New System.Drawing.Point(288, 128)
        Me.chkAgrupado.Name = "chkAgrupado"
        Me.chkAgrupado.Size = New System.Drawing.Size(240, 24)
        Me.chkAgrupado.TabIndex = 75
        Me.chkAgrupado.Text = "CheckBox1"
        '
        'frmContrato
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(586, 423)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkAgrupado)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DgLineas)
        Me.Controls.Add(Me.txtObservaciones)
        Me.Controls.Add(Me.lblObservaciones)
        Me.Controls.Add(Me.txtAgencia)
        Me.Controls.Add(Me.lblAgencia)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.txtSabana)
        Me.Controls.Add(Me.lblSabana)
        Me.Controls.Add(Me.txtComision)
        Me.Controls.Add(Me.lblComision)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblnombre)
        Me.Controls.Add(Me.ListaContratos)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContrato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        CType(Me.DgLineas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
