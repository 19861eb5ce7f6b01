<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPuntoVenta_Impresion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPuntoVenta_Impresion))
        Me.DGVImpresion = New System.Windows.Forms.DataGridView()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Evento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Funcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BImprimir = New System.Windows.Forms.Button()
        Me.LReferencia = New System.Windows.Forms.Label()
        Me.LApiKey = New System.Windows.Forms.Label()
        Me.BSalir = New System.Windows.Forms.Button()
        Me.LUsuario = New System.Windows.Forms.Label()
        Me.LBRutaApp = New System.Windows.Forms.Label()
        CType(Me.DGVImpresion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGVImpresion
        '
        Me.DGVImpresion.AllowUserToAddRows = False
        Me.DGVImpresion.AllowUserToDeleteRows = False
        Me.DGVImpresion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVImpresion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVImpresion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Email, Me.Referencia, Me.Evento, Me.Funcion})
        Me.DGVImpresion.Location = New System.Drawing.Point(1, 1)
        Me.DGVImpresion.Name = "DGVImpresion"
        Me.DGVImpresion.ReadOnly = True
        Me.DGVImpresion.RowHeadersVisible = False
        Me.DGVImpresion.RowTemplate.Height = 50
        Me.DGVImpresion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVImpresion.Size = New System.Drawing.Size(1006, 452)
        Me.DGVImpresion.TabIndex = 0
        '
        'Email
        '
        Me.Email.FillWeight = 60.69803!
        Me.Email.HeaderText = "Email"
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        Me.Email.Width = 250
        '
        'Referencia
        '
        Me.Referencia.FillWeight = 69.97176!
        Me.Referencia.HeaderText = "Referencia"
        Me.Referencia.Name = "Referencia"
        Me.Referencia.ReadOnly = True
        Me.Referencia.Width = 115
        '
        'Evento
        '
        Me.Evento.FillWeight = 113.3316!
        Me.Evento.HeaderText = "Evento"
        Me.Evento.Name = "Evento"
        Me.Evento.ReadOnly = True
        Me.Evento.Width = 300
        '
        'Funcion
        '
        Me.Funcion.FillWeight = 155.9986!
        Me.Funcion.HeaderText = "Función"
        Me.Funcion.Name = "Funcion"
        Me.Funcion.ReadOnly = True
        Me.Funcion.Width = 300
        '
        'BImprimir
        '
        Me.BImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BImprimir.Image = CType(resources.GetObject("BImprimir.Image"), System.Drawing.Image)
        Me.BImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BImprimir.Location = New System.Drawing.Point(868, 459)
        Me.BImprimir.Name = "BImprimir"
        Me.BImprimir.Size = New System.Drawing.Size(116, 45)
        Me.BImprimir.TabIndex = 1
        Me.BImprimir.Text = "Imprimir"
        Me.BImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BImprimir.UseVisualStyleBackColor = True
        '
        'LReferencia
        '
        Me.LReferencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LReferencia.AutoSize = True
        Me.LReferencia.Location = New System.Drawing.Point(12, 459)
        Me.LReferencia.Name = "LReferencia"
        Me.LReferencia.Size = New System.Drawing.Size(13, 13)
        Me.LReferencia.TabIndex = 2
        Me.LReferencia.Text = "§"
        Me.LReferencia.Visible = False
        '
        'LApiKey
        '
        Me.LApiKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LApiKey.AutoSize = True
        Me.LApiKey.Location = New System.Drawing.Point(12, 487)
        Me.LApiKey.Name = "LApiKey"
        Me.LApiKey.Size = New System.Drawing.Size(13, 13)
        Me.LApiKey.TabIndex = 4
        Me.LApiKey.Text = "§"
        Me.LApiKey.Visible = False
        '
        'BSalir
        '
        Me.BSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSalir.Image = CType(resources.GetObject("BSalir.Image"), System.Drawing.Image)
        Me.BSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BSalir.Location = New System.Drawing.Point(668, 459)
        Me.BSalir.Name = "BSalir"
        Me.BSalir.Size = New System.Drawing.Size(127, 45)
        Me.BSalir.TabIndex = 5
        Me.BSalir.Tag = "0"
        Me.BSalir.Text = "&Salir"
        Me.BSalir.UseVisualStyleBackColor = True
        '
        'LUsuario
        '
        Me.LUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LUsuario.AutoSize = True
        Me.LUsuario.Location = New System.Drawing.Point(238, 459)
        Me.LUsuario.Name = "LUsuario"
        Me.LUsuario.Size = New System.Drawing.Size(13, 13)
        Me.LUsuario.TabIndex = 6
        Me.LUsuario.Text = "§"
        Me.LUsuario.Visible = False
        '
        'LBRutaApp
        '
        Me.LBRutaApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBRutaApp.AutoSize = True
        Me.LBRutaApp.Location = New System.Drawing.Point(238, 487)
        Me.LBRutaApp.Name = "LBRutaApp"
        Me.LBRutaApp.Size = New System.Drawing.Size(13, 13)
        Me.LBRutaApp.TabIndex = 7
        Me.LBRutaApp.Text = "§"
        Me.LBRutaApp.Visible = False
        '
        'FPuntoVenta_Impresion
        '
        Me.AcceptButton = Me.BImprimir
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BSalir
        Me.ClientSize = New System.Drawing.Size(1009, 509)
        Me.Controls.Add(Me.LBRutaApp)
        Me.Controls.Add(Me.LUsuario)
        Me.Controls.Add(Me.BSalir)
        Me.Controls.Add(Me.LApiKey)
        Me.Controls.Add(Me.LReferencia)
        Me.Controls.Add(Me.BImprimir)
        Me.Controls.Add(Me.DGVImpresion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FPuntoVenta_Impresion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FPuntoVenta_Impresion"
        CType(Me.DGVImpresion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGVImpresion As System.Windows.Forms.DataGridView
    Friend WithEvents BImprimir As System.Windows.Forms.Button
    Public WithEvents LReferencia As System.Windows.Forms.Label
    Public WithEvents LApiKey As System.Windows.Forms.Label
    Friend WithEvents BSalir As System.Windows.Forms.Button
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Evento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Funcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents LUsuario As System.Windows.Forms.Label
    Public WithEvents LBRutaApp As System.Windows.Forms.Label
End Class
