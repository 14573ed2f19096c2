<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Procesando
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

  'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.btnCancelar = New System.Windows.Forms.Button
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.lblTmño = New System.Windows.Forms.Label
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.PBTot = New System.Windows.Forms.ProgressBar
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.PBPar = New System.Windows.Forms.ProgressBar
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.lblNombre = New System.Windows.Forms.Label
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.LblProgreso = New System.Windows.Forms.Label
    Me.Inicio = New System.Windows.Forms.Timer(Me.components)
    Me.GroupBox5.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnCancelar
    '
    Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelar.Location = New System.Drawing.Point(122, 247)
    Me.btnCancelar.Name = "btnCancelar"
    Me.btnCancelar.Size = New System.Drawing.Size(96, 24)
    Me.btnCancelar.TabIndex = 14
    Me.btnCancelar.Text = "Cancelar"
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.lblTmño)
    Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.GroupBox5.Location = New System.Drawing.Point(12, 93)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(312, 36)
    Me.GroupBox5.TabIndex = 13
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Tamaño de archivo:"
    '
    'lblTmño
    '
    Me.lblTmño.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblTmño.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.lblTmño.Location = New System.Drawing.Point(8, 16)
    Me.lblTmño.Name = "lblTmño"
    Me.lblTmño.Size = New System.Drawing.Size(300, 16)
    Me.lblTmño.TabIndex = 0
    Me.lblTmño.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.PBTot)
    Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.GroupBox4.Location = New System.Drawing.Point(12, 193)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(312, 48)
    Me.GroupBox4.TabIndex = 12
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Progreso total:"
    '
    'PBTot
    '
    Me.PBTot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PBTot.Location = New System.Drawing.Point(8, 20)
    Me.PBTot.Name = "PBTot"
    Me.PBTot.Size = New System.Drawing.Size(296, 20)
    Me.PBTot.TabIndex = 1
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.PBPar)
    Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.GroupBox3.Location = New System.Drawing.Point(12, 137)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(312, 48)
    Me.GroupBox3.TabIndex = 11
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Progreso:"
    '
    'PBPar
    '
    Me.PBPar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PBPar.Location = New System.Drawing.Point(8, 20)
    Me.PBPar.Name = "PBPar"
    Me.PBPar.Size = New System.Drawing.Size(296, 20)
    Me.PBPar.TabIndex = 0
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.lblNombre)
    Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.GroupBox2.Location = New System.Drawing.Point(12, 49)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(312, 36)
    Me.GroupBox2.TabIndex = 10
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Nombre de archivo:"
    '
    'lblNombre
    '
    Me.lblNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblNombre.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.lblNombre.Location = New System.Drawing.Point(8, 16)
    Me.lblNombre.Name = "lblNombre"
    Me.lblNombre.Size = New System.Drawing.Size(300, 16)
    Me.lblNombre.TabIndex = 0
    Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.LblProgreso)
    Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.GroupBox1.Location = New System.Drawing.Point(12, 5)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(312, 36)
    Me.GroupBox1.TabIndex = 9
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Proceso:"
    '
    'LblProgreso
    '
    Me.LblProgreso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LblProgreso.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.LblProgreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblProgreso.ForeColor = System.Drawing.Color.Blue
    Me.LblProgreso.Location = New System.Drawing.Point(8, 16)
    Me.LblProgreso.Name = "LblProgreso"
    Me.LblProgreso.Size = New System.Drawing.Size(300, 16)
    Me.LblProgreso.TabIndex = 0
    Me.LblProgreso.Text = "Inicializando . . ."
    Me.LblProgreso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Inicio
    '
    Me.Inicio.Enabled = True
    Me.Inicio.Interval = 3000
    '
    'Procesando
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(336, 277)
    Me.Controls.Add(Me.btnCancelar)
    Me.Controls.Add(Me.GroupBox5)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Procesando"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Procesando"
    Me.TopMost = True
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnCancelar As System.Windows.Forms.Button
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents lblTmño As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents PBTot As System.Windows.Forms.ProgressBar
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents PBPar As System.Windows.Forms.ProgressBar
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents lblNombre As System.Windows.Forms.Label
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents LblProgreso As System.Windows.Forms.Label
  Friend WithEvents Inicio As System.Windows.Forms.Timer

End Class
