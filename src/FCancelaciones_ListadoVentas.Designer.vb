<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCancelaciones_ListadoVentas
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCancelaciones_ListadoVentas))
        Me.DGVVentas = New System.Windows.Forms.DataGridView()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre_Zona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre_Fila = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LugarName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha_Compra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cancelar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.VentasId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EventoId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FuncionesId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZonasId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubzonaId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FilasId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LugaresId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BCancelar = New System.Windows.Forms.Button()
        Me.BSalir = New System.Windows.Forms.Button()
        Me.LApiKey = New System.Windows.Forms.Label()
        CType(Me.DGVVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGVVentas
        '
        Me.DGVVentas.AllowUserToAddRows = False
        Me.DGVVentas.AllowUserToDeleteRows = False
        Me.DGVVentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVVentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVVentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descripcion, Me.Fecha, Me.Nombre_Zona, Me.Nombre_Fila, Me.LugarName, Me.Fecha_Compra, Me.Subtotal, Me.Cancelar, Me.VentasId, Me.EventoId, Me.FuncionesId, Me.ZonasId, Me.SubzonaId, Me.FilasId, Me.LugaresId})
        Me.DGVVentas.Location = New System.Drawing.Point(0, 0)
        Me.DGVVentas.Name = "DGVVentas"
        Me.DGVVentas.RowHeadersVisible = False
        Me.DGVVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVVentas.Size = New System.Drawing.Size(760, 376)
        Me.DGVVentas.TabIndex = 0
        '
        'Descripcion
        '
        Me.Descripcion.HeaderText = "Nombre Evento"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 160
        '
        'Fecha
        '
        Me.Fecha.HeaderText = "Fecha Evento"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 130
        '
        'Nombre_Zona
        '
        Me.Nombre_Zona.HeaderText = "Zona"
        Me.Nombre_Zona.Name = "Nombre_Zona"
        Me.Nombre_Zona.ReadOnly = True
        Me.Nombre_Zona.Width = 90
        '
        'Nombre_Fila
        '
        Me.Nombre_Fila.HeaderText = "Fila"
        Me.Nombre_Fila.Name = "Nombre_Fila"
        Me.Nombre_Fila.ReadOnly = True
        Me.Nombre_Fila.Width = 50
        '
        'LugarName
        '
        Me.LugarName.HeaderText = "Lugar"
        Me.LugarName.Name = "LugarName"
        Me.LugarName.ReadOnly = True
        Me.LugarName.Width = 50
        '
        'Fecha_Compra
        '
        Me.Fecha_Compra.HeaderText = "Fecha Compra"
        Me.Fecha_Compra.Name = "Fecha_Compra"
        Me.Fecha_Compra.ReadOnly = True
        Me.Fecha_Compra.Width = 130
        '
        'Subtotal
        '
        Me.Subtotal.HeaderText = "Subtotal"
        Me.Subtotal.Name = "Subtotal"
        Me.Subtotal.ReadOnly = True
        Me.Subtotal.Width = 70
        '
        'Cancelar
        '
        Me.Cancelar.HeaderText = "Cancelar"
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.Width = 70
        '
        'VentasId
        '
        Me.VentasId.HeaderText = "VentasId"
        Me.VentasId.Name = "VentasId"
        Me.VentasId.ReadOnly = True
        Me.VentasId.Visible = False
        '
        'EventoId
        '
        Me.EventoId.HeaderText = "EventoId"
        Me.EventoId.Name = "EventoId"
        Me.EventoId.ReadOnly = True
        Me.EventoId.Visible = False
        '
        'FuncionesId
        '
        Me.FuncionesId.HeaderText = "FuncionesId"
        Me.FuncionesId.Name = "FuncionesId"
        Me.FuncionesId.ReadOnly = True
        Me.FuncionesId.Visible = False
        '
        'ZonasId
        '
        Me.ZonasId.HeaderText = "ZonasId"
        Me.ZonasId.Name = "ZonasId"
        Me.ZonasId.ReadOnly = True
        Me.ZonasId.Visible = False
        '
        'SubzonaId
        '
        Me.SubzonaId.HeaderText = "SubzonaId"
        Me.SubzonaId.Name = "SubzonaId"
        Me.SubzonaId.ReadOnly = True
        Me.SubzonaId.Visible = False
        '
        'FilasId
        '
        Me.FilasId.HeaderText = "FilasId"
        Me.FilasId.Name = "FilasId"
        Me.FilasId.ReadOnly = True
        Me.FilasId.Visible = False
        '
        'LugaresId
        '
        Me.LugaresId.HeaderText = "LugaresId"
        Me.LugaresId.Name = "LugaresId"
        Me.LugaresId.ReadOnly = True
        Me.LugaresId.Visible = False
        '
        'BCancelar
        '
        Me.BCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.BCancelar.Location = New System.Drawing.Point(610, 390)
        Me.BCancelar.Name = "BCancelar"
        Me.BCancelar.Size = New System.Drawing.Size(140, 36)
        Me.BCancelar.TabIndex = 1
        Me.BCancelar.Text = "Cancelar boletos"
        Me.BCancelar.UseVisualStyleBackColor = True
        '
        'BSalir
        '
        Me.BSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.BSalir.Location = New System.Drawing.Point(460, 390)
        Me.BSalir.Name = "BSalir"
        Me.BSalir.Size = New System.Drawing.Size(130, 36)
        Me.BSalir.TabIndex = 2
        Me.BSalir.Text = "&Salir"
        Me.BSalir.UseVisualStyleBackColor = True
        '
        'LApiKey
        '
        Me.LApiKey.AutoSize = True
        Me.LApiKey.Location = New System.Drawing.Point(12, 400)
        Me.LApiKey.Name = "LApiKey"
        Me.LApiKey.Size = New System.Drawing.Size(13, 13)
        Me.LApiKey.TabIndex = 3
        Me.LApiKey.Text = "§"
        Me.LApiKey.Visible = False
        '
        'FCancelaciones_ListadoVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BSalir
        Me.ClientSize = New System.Drawing.Size(760, 439)
        Me.Controls.Add(Me.LApiKey)
        Me.Controls.Add(Me.BSalir)
        Me.Controls.Add(Me.BCancelar)
        Me.Controls.Add(Me.DGVVentas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FCancelaciones_ListadoVentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FCancelaciones_ListadoVentas"
        CType(Me.DGVVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGVVentas As System.Windows.Forms.DataGridView
    Friend WithEvents BCancelar As System.Windows.Forms.Button
    Friend WithEvents BSalir As System.Windows.Forms.Button
    Public WithEvents LApiKey As System.Windows.Forms.Label
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre_Zona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre_Fila As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LugarName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha_Compra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cancelar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents VentasId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EventoId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FuncionesId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZonasId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubzonaId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FilasId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LugaresId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
