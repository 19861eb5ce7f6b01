<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPuntoVenta_ImprimirMSG
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPuntoVenta_ImprimirMSG))
        Me.TCerrar = New System.Windows.Forms.Timer(Me.components)
        Me.LImprimiendo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TCerrar
        '
        Me.TCerrar.Interval = 2000
        '
        'LImprimiendo
        '
        Me.LImprimiendo.AutoSize = True
        Me.LImprimiendo.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LImprimiendo.Location = New System.Drawing.Point(7, 22)
        Me.LImprimiendo.Name = "LImprimiendo"
        Me.LImprimiendo.Size = New System.Drawing.Size(439, 73)
        Me.LImprimiendo.TabIndex = 0
        Me.LImprimiendo.Text = "Imprimiendo..."
        '
        'FPuntoVenta_ImprimirMSG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 126)
        Me.ControlBox = False
        Me.Controls.Add(Me.LImprimiendo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FPuntoVenta_ImprimirMSG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FPuntoVenta_ImprimirMSG"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TCerrar As Timer
    Friend WithEvents LImprimiendo As Label
End Class
