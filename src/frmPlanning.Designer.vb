Partial Class frmPlanning
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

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
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtMes As System.Windows.Forms.TextBox
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnAdelante As System.Windows.Forms.Button
    Friend WithEvents txtNumMes As System.Windows.Forms.TextBox
    Friend WithEvents txtNumAnio As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDec As System.Windows.Forms.Button
    Friend WithEvents btnStatus As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: El Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPlanning))
        Me.Button3 = New System.Windows.Forms.Button
        Me.txtMes = New System.Windows.Forms.TextBox
        Me.btnAtras = New System.Windows.Forms.Button
        Me.btnAdelante = New System.Windows.Forms.Button
        Me.txtNumMes = New System.Windows.Forms.TextBox
        Me.txtNumAnio = New System.Windows.Forms.TextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdDec = New System.Windows.Forms.Button
        Me.btnStatus = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(352, 344)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 48)
        Me.Button3.TabIndex = 31
        '
        'txtMes
        '
        Me.txtMes.Enabled = False
        Me.txtMes.Location = New System.Drawing.Point(336, 16)
        Me.txtMes.Name = "txtMes"
        Me.txtMes.TabIndex = 35
        Me.txtMes.Text = "TextBox1"
        '
        'btnAtras
        '
        Me.btnAtras.Image = CType(resources.GetObject("btnAtras.Image"), System.Drawing.Image)
        Me.btnAtras.Location = New System.Drawing.Point(288, 16)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(40, 24)
        Me.btnAtras.TabIndex = 36
        '
        'btnAdelante
        '
        Me.btnAdelante.Image = CType(resources.GetObject("btnAdelante.Image"), System.Drawing.Image)
        Me.btnAdelante.Location = New System.Drawing.Point(440, 16)
        Me.btnAdelante.Name = "btnAdelante"
        Me.btnAdelante.Size = New System.Drawing.Size(40, 24)
        Me.btnAdelante.TabIndex = 37
        '
        'txtNumMes
        '
        Me.txtNumMes.Location = New System.Drawing.Point(568, 16)
        Me.txtNumMes.Name = "txtNumMes"
        Me.txtNumMes.Size = New System.Drawing.Size(56, 20)
        Me.txtNumMes.TabIndex = 38
        Me.txtNumMes.Text = "mes"
        Me.txtNumMes.Visible = False
        '
        'txtNumAnio
        '
        Me.txtNumAnio.Enabled = False
        Me.txtNumAnio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumAnio.Location = New System.Drawing.Point(504, 16)
        Me.txtNumAnio.Name = "txtNumAnio"
        Me.txtNumAnio.Size = New System.Drawing.Size(56, 22)
        Me.txtNumAnio.TabIndex = 39
        Me.txtNumAnio.Text = "año"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.Location = New System.Drawing.Point(736, 344)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 48)
        Me.cmdAdd.TabIndex = 40
        '
        'cmdDec
        '
        Me.cmdDec.Image = CType(resources.GetObject("cmdDec.Image"), System.Drawing.Image)
        Me.cmdDec.Location = New System.Drawing.Point(648, 344)
        Me.cmdDec.Name = "cmdDec"
        Me.cmdDec.Size = New System.Drawing.Size(64, 48)
        Me.cmdDec.TabIndex = 55
        '
        'btnStatus
        '
        Me.btnStatus.Image = CType(resources.GetObject("btnStatus.Image"), System.Drawing.Image)
        Me.btnStatus.Location = New System.Drawing.Point(32, 344)
        Me.btnStatus.Name = "btnStatus"
        Me.btnStatus.Size = New System.Drawing.Size(64, 48)
        Me.btnStatus.TabIndex = 56
        '
        'frmPlanning
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(882, 408)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnStatus)
        Me.Controls.Add(Me.cmdDec)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.txtNumAnio)
        Me.Controls.Add(Me.txtNumMes)
        Me.Controls.Add(Me.btnAdelante)
        Me.Controls.Add(Me.btnAtras)
        Me.Controls.Add(Me.txtMes)
        Me.Controls.Add(Me.Button3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlanning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.ResumeLayout(False)

    End Sub

End Class
