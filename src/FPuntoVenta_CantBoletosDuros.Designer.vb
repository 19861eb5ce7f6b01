<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPuntoVenta_CantBoletosDuros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPuntoVenta_CantBoletosDuros))
        Me.CBFuncion = New System.Windows.Forms.ComboBox()
        Me.CBEvento_bak1 = New System.Windows.Forms.ComboBox()
        Me.DVNBoletos = New System.Windows.Forms.DataGridView()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_cerrar = New System.Windows.Forms.Button()
        Me.BWCarga = New System.ComponentModel.BackgroundWorker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_total = New System.Windows.Forms.Label()
        Me.CBEvento = New SearchCustomControl.SearchUserControl()
        CType(Me.DVNBoletos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBFuncion
        '
        Me.CBFuncion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBFuncion.DropDownWidth = 300
        Me.CBFuncion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CBFuncion.FormattingEnabled = True
        Me.CBFuncion.Location = New System.Drawing.Point(12, 42)
        Me.CBFuncion.Name = "CBFuncion"
        Me.CBFuncion.Size = New System.Drawing.Size(343, 23)
        Me.CBFuncion.TabIndex = 36
        '
        'CBEvento_bak1
        '
        Me.CBEvento_bak1.DropDownWidth = 121
        Me.CBEvento_bak1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CBEvento_bak1.FormattingEnabled = True
        Me.CBEvento_bak1.ItemHeight = 15
        Me.CBEvento_bak1.Location = New System.Drawing.Point(75, 487)
        Me.CBEvento_bak1.Name = "CBEvento_bak1"
        Me.CBEvento_bak1.Size = New System.Drawing.Size(166, 23)
        Me.CBEvento_bak1.TabIndex = 35
        Me.CBEvento_bak1.Visible = False
        '
        'DVNBoletos
        '
        Me.DVNBoletos.AllowUserToAddRows = False
        Me.DVNBoletos.AllowUserToDeleteRows = False
        Me.DVNBoletos.AllowUserToResizeColumns = False
        Me.DVNBoletos.AllowUserToResizeRows = False
        Me.DVNBoletos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DVNBoletos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descripcion, Me.Cantidad})
        Me.DVNBoletos.Location = New System.Drawing.Point(12, 77)
        Me.DVNBoletos.Name = "DVNBoletos"
        Me.DVNBoletos.ReadOnly = True
        Me.DVNBoletos.RowHeadersVisible = False
        Me.DVNBoletos.Size = New System.Drawing.Size(453, 404)
        Me.DVNBoletos.TabIndex = 37
        '
        'Descripcion
        '
        Me.Descripcion.DataPropertyName = "Descripcion"
        Me.Descripcion.HeaderText = "Zona"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 300
        '
        'Cantidad
        '
        Me.Cantidad.DataPropertyName = "NBoletos"
        Me.Cantidad.HeaderText = "Boletos Duros"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 150
        '
        'btn_cerrar
        '
        Me.btn_cerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cerrar.Location = New System.Drawing.Point(370, 533)
        Me.btn_cerrar.Name = "btn_cerrar"
        Me.btn_cerrar.Size = New System.Drawing.Size(95, 33)
        Me.btn_cerrar.TabIndex = 38
        Me.btn_cerrar.Text = "CERRAR"
        Me.btn_cerrar.UseVisualStyleBackColor = True
        '
        'BWCarga
        '
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(290, 498)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 24)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "TOTAL:"
        '
        'lbl_total
        '
        Me.lbl_total.AutoSize = True
        Me.lbl_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_total.Location = New System.Drawing.Point(390, 498)
        Me.lbl_total.Name = "lbl_total"
        Me.lbl_total.Size = New System.Drawing.Size(21, 24)
        Me.lbl_total.TabIndex = 40
        Me.lbl_total.Text = "0"
        '
        'CBEvento
        '
        Me.CBEvento.AutoSize = True
        Me.CBEvento.BackColor = System.Drawing.Color.Transparent
        Me.CBEvento.DataSource = Nothing
        Me.CBEvento.DisplayMember = ""
        Me.CBEvento.DroppedDown = False
        Me.CBEvento.HeightSize = 24
        Me.CBEvento.Location = New System.Drawing.Point(12, 12)
        Me.CBEvento.Name = "CBEvento"
        Me.CBEvento.SelectedText = ""
        Me.CBEvento.SelectedValue = Nothing
        Me.CBEvento.Size = New System.Drawing.Size(317, 24)
        Me.CBEvento.TabIndex = 41
        Me.CBEvento.ValueMember = ""
        Me.CBEvento.WidthSize = 317
        '
        'FPuntoVenta_CantBoletosDuros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 578)
        Me.Controls.Add(Me.CBEvento)
        Me.Controls.Add(Me.lbl_total)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_cerrar)
        Me.Controls.Add(Me.DVNBoletos)
        Me.Controls.Add(Me.CBFuncion)
        Me.Controls.Add(Me.CBEvento_bak1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FPuntoVenta_CantBoletosDuros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Boletos duros Impresos del dia"
        CType(Me.DVNBoletos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBFuncion As System.Windows.Forms.ComboBox
    Friend WithEvents CBEvento_bak1 As System.Windows.Forms.ComboBox
    Friend WithEvents DVNBoletos As System.Windows.Forms.DataGridView
    Friend WithEvents btn_cerrar As System.Windows.Forms.Button
    Friend WithEvents BWCarga As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_total As System.Windows.Forms.Label
    Friend WithEvents CBEvento As SearchCustomControl.SearchUserControl
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
