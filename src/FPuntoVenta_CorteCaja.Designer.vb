<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPuntoVenta_CorteCaja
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPuntoVenta_CorteCaja))
        Me.WBCorteCaja = New System.Windows.Forms.WebBrowser()
        Me.LBApiKey = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'WBCorteCaja
        '
        Me.WBCorteCaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBCorteCaja.Location = New System.Drawing.Point(0, 0)
        Me.WBCorteCaja.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WBCorteCaja.Name = "WBCorteCaja"
        Me.WBCorteCaja.Size = New System.Drawing.Size(981, 593)
        Me.WBCorteCaja.TabIndex = 0
        '
        'LBApiKey
        '
        Me.LBApiKey.AutoSize = True
        Me.LBApiKey.Location = New System.Drawing.Point(13, 13)
        Me.LBApiKey.Name = "LBApiKey"
        Me.LBApiKey.Size = New System.Drawing.Size(13, 13)
        Me.LBApiKey.TabIndex = 1
        Me.LBApiKey.Text = "§"
        '
        'FPuntoVenta_CorteCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 593)
        Me.Controls.Add(Me.WBCorteCaja)
        Me.Controls.Add(Me.LBApiKey)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FPuntoVenta_CorteCaja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FPuntoVenta_CorteCaja"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WBCorteCaja As WebBrowser
    Public WithEvents LBApiKey As Label
End Class
