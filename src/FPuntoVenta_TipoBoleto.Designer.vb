<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPuntoVenta_TipoBoleto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FPuntoVenta_TipoBoleto))
        Me.RBNormal = New System.Windows.Forms.RadioButton()
        Me.RBReservado = New System.Windows.Forms.RadioButton()
        Me.GBTipoBoleto = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.RBExclusivo = New System.Windows.Forms.RadioButton()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RBBDuro = New System.Windows.Forms.RadioButton()
        Me.RBCortesia = New System.Windows.Forms.RadioButton()
        Me.PDescuento = New System.Windows.Forms.Panel()
        Me.BAplicarDescuento = New System.Windows.Forms.Button()
        Me.BQuitar = New System.Windows.Forms.Button()
        Me.GBTipoBoleto.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RBNormal
        '
        Me.RBNormal.AutoSize = True
        Me.RBNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBNormal.Location = New System.Drawing.Point(6, 25)
        Me.RBNormal.Name = "RBNormal"
        Me.RBNormal.Size = New System.Drawing.Size(71, 21)
        Me.RBNormal.TabIndex = 3
        Me.RBNormal.Text = "Normal"
        Me.RBNormal.UseVisualStyleBackColor = True
        '
        'RBReservado
        '
        Me.RBReservado.AutoSize = True
        Me.RBReservado.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBReservado.Location = New System.Drawing.Point(6, 59)
        Me.RBReservado.Name = "RBReservado"
        Me.RBReservado.Size = New System.Drawing.Size(95, 21)
        Me.RBReservado.TabIndex = 4
        Me.RBReservado.TabStop = True
        Me.RBReservado.Text = "Reservado"
        Me.RBReservado.UseVisualStyleBackColor = True
        '
        'GBTipoBoleto
        '
        Me.GBTipoBoleto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBTipoBoleto.Controls.Add(Me.PictureBox5)
        Me.GBTipoBoleto.Controls.Add(Me.RBExclusivo)
        Me.GBTipoBoleto.Controls.Add(Me.PictureBox4)
        Me.GBTipoBoleto.Controls.Add(Me.PictureBox3)
        Me.GBTipoBoleto.Controls.Add(Me.PictureBox2)
        Me.GBTipoBoleto.Controls.Add(Me.PictureBox1)
        Me.GBTipoBoleto.Controls.Add(Me.RBBDuro)
        Me.GBTipoBoleto.Controls.Add(Me.RBCortesia)
        Me.GBTipoBoleto.Controls.Add(Me.RBNormal)
        Me.GBTipoBoleto.Controls.Add(Me.RBReservado)
        Me.GBTipoBoleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBTipoBoleto.Location = New System.Drawing.Point(12, 12)
        Me.GBTipoBoleto.Name = "GBTipoBoleto"
        Me.GBTipoBoleto.Size = New System.Drawing.Size(500, 217)
        Me.GBTipoBoleto.TabIndex = 5
        Me.GBTipoBoleto.TabStop = False
        Me.GBTipoBoleto.Text = "Tipo de boleto"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(108, 135)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 12
        Me.PictureBox5.TabStop = False
        '
        'RBExclusivo
        '
        Me.RBExclusivo.AutoSize = True
        Me.RBExclusivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBExclusivo.Location = New System.Drawing.Point(6, 135)
        Me.RBExclusivo.Name = "RBExclusivo"
        Me.RBExclusivo.Size = New System.Drawing.Size(84, 21)
        Me.RBExclusivo.TabIndex = 11
        Me.RBExclusivo.TabStop = True
        Me.RBExclusivo.Text = "Exclusivo"
        Me.RBExclusivo.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(108, 175)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(108, 97)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(108, 59)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(108, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'RBBDuro
        '
        Me.RBBDuro.AutoSize = True
        Me.RBBDuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBBDuro.Location = New System.Drawing.Point(6, 175)
        Me.RBBDuro.Name = "RBBDuro"
        Me.RBBDuro.Size = New System.Drawing.Size(101, 21)
        Me.RBBDuro.TabIndex = 6
        Me.RBBDuro.TabStop = True
        Me.RBBDuro.Text = "Boleto Duro"
        Me.RBBDuro.UseVisualStyleBackColor = True
        '
        'RBCortesia
        '
        Me.RBCortesia.AutoSize = True
        Me.RBCortesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBCortesia.Location = New System.Drawing.Point(6, 97)
        Me.RBCortesia.Name = "RBCortesia"
        Me.RBCortesia.Size = New System.Drawing.Size(78, 21)
        Me.RBCortesia.TabIndex = 5
        Me.RBCortesia.TabStop = True
        Me.RBCortesia.Text = "Cortesía"
        Me.RBCortesia.UseVisualStyleBackColor = True
        '
        'PDescuento
        '
        Me.PDescuento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PDescuento.AutoScroll = True
        Me.PDescuento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PDescuento.Location = New System.Drawing.Point(12, 235)
        Me.PDescuento.Name = "PDescuento"
        Me.PDescuento.Size = New System.Drawing.Size(500, 322)
        Me.PDescuento.TabIndex = 6
        '
        'BAplicarDescuento
        '
        Me.BAplicarDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BAplicarDescuento.BackgroundImage = CType(resources.GetObject("BAplicarDescuento.BackgroundImage"), System.Drawing.Image)
        Me.BAplicarDescuento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BAplicarDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.BAplicarDescuento.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BAplicarDescuento.Location = New System.Drawing.Point(382, 574)
        Me.BAplicarDescuento.Margin = New System.Windows.Forms.Padding(0)
        Me.BAplicarDescuento.Name = "BAplicarDescuento"
        Me.BAplicarDescuento.Size = New System.Drawing.Size(130, 36)
        Me.BAplicarDescuento.TabIndex = 10
        Me.BAplicarDescuento.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BAplicarDescuento.UseVisualStyleBackColor = True
        '
        'BQuitar
        '
        Me.BQuitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BQuitar.BackgroundImage = CType(resources.GetObject("BQuitar.BackgroundImage"), System.Drawing.Image)
        Me.BQuitar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BQuitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.BQuitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BQuitar.Location = New System.Drawing.Point(235, 574)
        Me.BQuitar.Margin = New System.Windows.Forms.Padding(0)
        Me.BQuitar.Name = "BQuitar"
        Me.BQuitar.Size = New System.Drawing.Size(130, 36)
        Me.BQuitar.TabIndex = 11
        Me.BQuitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BQuitar.UseVisualStyleBackColor = True
        '
        'FPuntoVenta_TipoBoleto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 629)
        Me.Controls.Add(Me.BQuitar)
        Me.Controls.Add(Me.BAplicarDescuento)
        Me.Controls.Add(Me.PDescuento)
        Me.Controls.Add(Me.GBTipoBoleto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FPuntoVenta_TipoBoleto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipo de boleto"
        Me.GBTipoBoleto.ResumeLayout(False)
        Me.GBTipoBoleto.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RBNormal As System.Windows.Forms.RadioButton
    Friend WithEvents RBReservado As System.Windows.Forms.RadioButton
    Friend WithEvents GBTipoBoleto As System.Windows.Forms.GroupBox
    Friend WithEvents RBBDuro As System.Windows.Forms.RadioButton
    Friend WithEvents RBCortesia As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents RBExclusivo As System.Windows.Forms.RadioButton
    Friend WithEvents PDescuento As System.Windows.Forms.Panel
    Friend WithEvents BQuitar As System.Windows.Forms.Button
    Public WithEvents BAplicarDescuento As System.Windows.Forms.Button
End Class
