<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPuntoVenta_Reimpresion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPuntoVenta_Reimpresion))
        Me.BReimprimir = New System.Windows.Forms.Button()
        Me.DGVReimpresion = New System.Windows.Forms.DataGridView()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre_Zona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubzonaName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre_Fila = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LugarName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha_Compra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Subtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reimpresion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.VentasId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Evento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Funcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Zona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Subzonas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fila = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lugares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BSalir = New System.Windows.Forms.Button()
        Me.LApiKey = New System.Windows.Forms.Label()
        Me.LUsuario = New System.Windows.Forms.Label()
        Me.LBRutaApp = New System.Windows.Forms.Label()
        Me.chk_Transacciones = New System.Windows.Forms.CheckBox()
        CType(Me.DGVReimpresion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BReimprimir
        '
        Me.BReimprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BReimprimir.BackgroundImage = CType(resources.GetObject("BReimprimir.BackgroundImage"), System.Drawing.Image)
        Me.BReimprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BReimprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BReimprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BReimprimir.Location = New System.Drawing.Point(756, 390)
        Me.BReimprimir.Margin = New System.Windows.Forms.Padding(0)
        Me.BReimprimir.Name = "BReimprimir"
        Me.BReimprimir.Size = New System.Drawing.Size(130, 36)
        Me.BReimprimir.TabIndex = 3
        Me.BReimprimir.Tag = "0"
        Me.BReimprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BReimprimir.UseVisualStyleBackColor = True
        '
        'DGVReimpresion
        '
        Me.DGVReimpresion.AllowUserToAddRows = False
        Me.DGVReimpresion.AllowUserToDeleteRows = False
        Me.DGVReimpresion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVReimpresion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVReimpresion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descripcion, Me.Fecha, Me.Nombre_Zona, Me.SubzonaName, Me.Nombre_Fila, Me.LugarName, Me.Fecha_Compra, Me.Descuento, Me.Subtotal, Me.Reimpresion, Me.VentasId, Me.Evento, Me.Funcion, Me.Zona, Me.Subzonas, Me.Fila, Me.Lugares})
        Me.DGVReimpresion.Location = New System.Drawing.Point(0, 35)
        Me.DGVReimpresion.Name = "DGVReimpresion"
        Me.DGVReimpresion.RowHeadersVisible = False
        Me.DGVReimpresion.RowTemplate.Height = 50
        Me.DGVReimpresion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVReimpresion.Size = New System.Drawing.Size(910, 341)
        Me.DGVReimpresion.TabIndex = 2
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
        Me.Fecha.Width = 160
        '
        'Nombre_Zona
        '
        Me.Nombre_Zona.HeaderText = "Zona"
        Me.Nombre_Zona.Name = "Nombre_Zona"
        Me.Nombre_Zona.ReadOnly = True
        '
        'SubzonaName
        '
        Me.SubzonaName.HeaderText = "Subzona"
        Me.SubzonaName.Name = "SubzonaName"
        Me.SubzonaName.ReadOnly = True
        Me.SubzonaName.Width = 50
        '
        'Nombre_Fila
        '
        Me.Nombre_Fila.HeaderText = "Fila"
        Me.Nombre_Fila.Name = "Nombre_Fila"
        Me.Nombre_Fila.ReadOnly = True
        Me.Nombre_Fila.Width = 70
        '
        'LugarName
        '
        Me.LugarName.HeaderText = "Lugar"
        Me.LugarName.Name = "LugarName"
        Me.LugarName.ReadOnly = True
        Me.LugarName.Width = 40
        '
        'Fecha_Compra
        '
        Me.Fecha_Compra.HeaderText = "Fecha Compra"
        Me.Fecha_Compra.Name = "Fecha_Compra"
        '
        'Descuento
        '
        Me.Descuento.HeaderText = "Descuento"
        Me.Descuento.Name = "Descuento"
        Me.Descuento.ReadOnly = True
        Me.Descuento.Width = 70
        '
        'Subtotal
        '
        Me.Subtotal.HeaderText = "Subtotal"
        Me.Subtotal.Name = "Subtotal"
        Me.Subtotal.ReadOnly = True
        Me.Subtotal.Width = 70
        '
        'Reimpresion
        '
        Me.Reimpresion.HeaderText = "Reimpresion"
        Me.Reimpresion.Name = "Reimpresion"
        Me.Reimpresion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Reimpresion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Reimpresion.Width = 70
        '
        'VentasId
        '
        Me.VentasId.HeaderText = "VentasId"
        Me.VentasId.Name = "VentasId"
        Me.VentasId.Visible = False
        '
        'Evento
        '
        Me.Evento.HeaderText = "Evento"
        Me.Evento.Name = "Evento"
        Me.Evento.ReadOnly = True
        Me.Evento.Visible = False
        '
        'Funcion
        '
        Me.Funcion.HeaderText = "Funcion"
        Me.Funcion.Name = "Funcion"
        Me.Funcion.ReadOnly = True
        Me.Funcion.Visible = False
        '
        'Zona
        '
        Me.Zona.HeaderText = "Zona"
        Me.Zona.Name = "Zona"
        Me.Zona.ReadOnly = True
        Me.Zona.Visible = False
        '
        'Subzonas
        '
        Me.Subzonas.HeaderText = "Subzonas"
        Me.Subzonas.Name = "Subzonas"
        Me.Subzonas.ReadOnly = True
        Me.Subzonas.Visible = False
        '
        'Fila
        '
        Me.Fila.HeaderText = "Fila"
        Me.Fila.Name = "Fila"
        Me.Fila.ReadOnly = True
        Me.Fila.Visible = False
        '
        'Lugares
        '
        Me.Lugares.HeaderText = "Lugar"
        Me.Lugares.Name = "Lugares"
        Me.Lugares.ReadOnly = True
        Me.Lugares.Visible = False
        '
        'BSalir
        '
        Me.BSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BSalir.BackgroundImage = CType(resources.GetObject("BSalir.BackgroundImage"), System.Drawing.Image)
        Me.BSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BSalir.Location = New System.Drawing.Point(611, 390)
        Me.BSalir.Margin = New System.Windows.Forms.Padding(0)
        Me.BSalir.Name = "BSalir"
        Me.BSalir.Size = New System.Drawing.Size(130, 36)
        Me.BSalir.TabIndex = 4
        Me.BSalir.Tag = "0"
        Me.BSalir.UseVisualStyleBackColor = True
        '
        'LApiKey
        '
        Me.LApiKey.AutoSize = True
        Me.LApiKey.Location = New System.Drawing.Point(12, 417)
        Me.LApiKey.Name = "LApiKey"
        Me.LApiKey.Size = New System.Drawing.Size(13, 13)
        Me.LApiKey.TabIndex = 5
        Me.LApiKey.Text = "§"
        Me.LApiKey.Visible = False
        '
        'LUsuario
        '
        Me.LUsuario.AutoSize = True
        Me.LUsuario.Location = New System.Drawing.Point(12, 386)
        Me.LUsuario.Name = "LUsuario"
        Me.LUsuario.Size = New System.Drawing.Size(13, 13)
        Me.LUsuario.TabIndex = 6
        Me.LUsuario.Text = "§"
        Me.LUsuario.Visible = False
        '
        'LBRutaApp
        '
        Me.LBRutaApp.AutoSize = True
        Me.LBRutaApp.Location = New System.Drawing.Point(154, 386)
        Me.LBRutaApp.Name = "LBRutaApp"
        Me.LBRutaApp.Size = New System.Drawing.Size(13, 13)
        Me.LBRutaApp.TabIndex = 7
        Me.LBRutaApp.Text = "§"
        Me.LBRutaApp.Visible = False
        '
        'chk_Transacciones
        '
        Me.chk_Transacciones.AutoSize = True
        Me.chk_Transacciones.Location = New System.Drawing.Point(702, 11)
        Me.chk_Transacciones.Name = "chk_Transacciones"
        Me.chk_Transacciones.Size = New System.Drawing.Size(196, 17)
        Me.chk_Transacciones.TabIndex = 8
        Me.chk_Transacciones.Text = "Seleccionar todas las transacciones"
        Me.chk_Transacciones.UseVisualStyleBackColor = True
        '
        'FPuntoVenta_Reimpresion
        '
        Me.AcceptButton = Me.BReimprimir
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BSalir
        Me.ClientSize = New System.Drawing.Size(910, 439)
        Me.Controls.Add(Me.chk_Transacciones)
        Me.Controls.Add(Me.LBRutaApp)
        Me.Controls.Add(Me.LUsuario)
        Me.Controls.Add(Me.LApiKey)
        Me.Controls.Add(Me.BSalir)
        Me.Controls.Add(Me.BReimprimir)
        Me.Controls.Add(Me.DGVReimpresion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FPuntoVenta_Reimpresion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FPuntoVenta_Reimpresion"
        CType(Me.DGVReimpresion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BReimprimir As System.Windows.Forms.Button
    Friend WithEvents DGVReimpresion As System.Windows.Forms.DataGridView
    Friend WithEvents BSalir As System.Windows.Forms.Button
    Public WithEvents LApiKey As System.Windows.Forms.Label
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre_Zona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubzonaName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre_Fila As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LugarName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha_Compra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reimpresion As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents VentasId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Evento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Funcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Zona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Subzonas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fila As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lugares As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents LUsuario As System.Windows.Forms.Label
    Public WithEvents LBRutaApp As System.Windows.Forms.Label
    Friend WithEvents chk_Transacciones As System.Windows.Forms.CheckBox
End Class
