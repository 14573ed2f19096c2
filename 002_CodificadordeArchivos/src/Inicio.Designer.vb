<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Inicio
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
    Me.lblTitulo = New System.Windows.Forms.Label
    Me.lblVercion = New System.Windows.Forms.Label
    Me.Cerrar = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout()
    '
    'lblTitulo
    '
    Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitulo.ForeColor = System.Drawing.Color.Blue
    Me.lblTitulo.Location = New System.Drawing.Point(12, 24)
    Me.lblTitulo.Name = "lblTitulo"
    Me.lblTitulo.Size = New System.Drawing.Size(376, 52)
    Me.lblTitulo.TabIndex = 0
    Me.lblTitulo.Text = "Codificador de archivos ValvaFen"
    Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblVercion
    '
    Me.lblVercion.Location = New System.Drawing.Point(12, 84)
    Me.lblVercion.Name = "lblVercion"
    Me.lblVercion.Size = New System.Drawing.Size(376, 20)
    Me.lblVercion.TabIndex = 1
    Me.lblVercion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Cerrar
    '
    Me.Cerrar.Enabled = True
    Me.Cerrar.Interval = 3000
    '
    'Inicio
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(400, 128)
    Me.Controls.Add(Me.lblVercion)
    Me.Controls.Add(Me.lblTitulo)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "Inicio"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Inicio"
    Me.TopMost = True
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lblTitulo As System.Windows.Forms.Label
  Friend WithEvents lblVercion As System.Windows.Forms.Label
  Friend WithEvents Cerrar As System.Windows.Forms.Timer

End Class
