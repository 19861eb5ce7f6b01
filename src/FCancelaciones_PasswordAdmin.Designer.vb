<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCancelaciones_PasswordAdmin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCancelaciones_PasswordAdmin))
        Me.TBPassword = New System.Windows.Forms.TextBox()
        Me.BIniciarSesion = New System.Windows.Forms.Button()
        Me.BCancelarVenta = New System.Windows.Forms.Button()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.PCaptcha = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BNuevoCodigo = New System.Windows.Forms.Button()
        Me.TBCaptcha = New System.Windows.Forms.TextBox()
        Me.PBCaptcha = New System.Windows.Forms.PictureBox()
        Me.PCaptcha.SuspendLayout()
        CType(Me.PBCaptcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBPassword
        '
        Me.TBPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.TBPassword.Location = New System.Drawing.Point(21, 52)
        Me.TBPassword.MaxLength = 20
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.Size = New System.Drawing.Size(404, 30)
        Me.TBPassword.TabIndex = 5
        Me.TBPassword.UseSystemPasswordChar = True
        '
        'BIniciarSesion
        '
        Me.BIniciarSesion.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BIniciarSesion.BackgroundImage = CType(resources.GetObject("BIniciarSesion.BackgroundImage"), System.Drawing.Image)
        Me.BIniciarSesion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BIniciarSesion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BIniciarSesion.Location = New System.Drawing.Point(297, 86)
        Me.BIniciarSesion.Margin = New System.Windows.Forms.Padding(0)
        Me.BIniciarSesion.Name = "BIniciarSesion"
        Me.BIniciarSesion.Size = New System.Drawing.Size(130, 36)
        Me.BIniciarSesion.TabIndex = 6
        Me.BIniciarSesion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BCancelarVenta
        '
        Me.BCancelarVenta.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BCancelarVenta.BackgroundImage = CType(resources.GetObject("BCancelarVenta.BackgroundImage"), System.Drawing.Image)
        Me.BCancelarVenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BCancelarVenta.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BCancelarVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BCancelarVenta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BCancelarVenta.Location = New System.Drawing.Point(153, 86)
        Me.BCancelarVenta.Margin = New System.Windows.Forms.Padding(0)
        Me.BCancelarVenta.Name = "BCancelarVenta"
        Me.BCancelarVenta.Size = New System.Drawing.Size(130, 36)
        Me.BCancelarVenta.TabIndex = 7
        Me.BCancelarVenta.Tag = "0"
        Me.BCancelarVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BCancelarVenta.UseVisualStyleBackColor = True
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.PasswordLabel.Location = New System.Drawing.Point(16, 22)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(292, 23)
        Me.PasswordLabel.TabIndex = 4
        Me.PasswordLabel.Text = "Contraseña de Administrador"
        '
        'PCaptcha
        '
        Me.PCaptcha.Controls.Add(Me.Label2)
        Me.PCaptcha.Controls.Add(Me.BNuevoCodigo)
        Me.PCaptcha.Controls.Add(Me.TBCaptcha)
        Me.PCaptcha.Controls.Add(Me.PBCaptcha)
        Me.PCaptcha.Location = New System.Drawing.Point(21, 88)
        Me.PCaptcha.Name = "PCaptcha"
        Me.PCaptcha.Size = New System.Drawing.Size(413, 163)
        Me.PCaptcha.TabIndex = 8
        Me.PCaptcha.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.Label2.Location = New System.Drawing.Point(17, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 27)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Código de verificación:"
        '
        'BNuevoCodigo
        '
        Me.BNuevoCodigo.Image = CType(resources.GetObject("BNuevoCodigo.Image"), System.Drawing.Image)
        Me.BNuevoCodigo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BNuevoCodigo.Location = New System.Drawing.Point(310, 95)
        Me.BNuevoCodigo.Name = "BNuevoCodigo"
        Me.BNuevoCodigo.Size = New System.Drawing.Size(94, 63)
        Me.BNuevoCodigo.TabIndex = 15
        Me.BNuevoCodigo.Text = "Obtenga un nuevo código"
        Me.BNuevoCodigo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BNuevoCodigo.UseVisualStyleBackColor = True
        '
        'TBCaptcha
        '
        Me.TBCaptcha.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TBCaptcha.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.TBCaptcha.Location = New System.Drawing.Point(250, 59)
        Me.TBCaptcha.Name = "TBCaptcha"
        Me.TBCaptcha.Size = New System.Drawing.Size(154, 30)
        Me.TBCaptcha.TabIndex = 14
        '
        'PBCaptcha
        '
        Me.PBCaptcha.Location = New System.Drawing.Point(204, 3)
        Me.PBCaptcha.Name = "PBCaptcha"
        Me.PBCaptcha.Size = New System.Drawing.Size(200, 50)
        Me.PBCaptcha.TabIndex = 13
        Me.PBCaptcha.TabStop = False
        '
        'FCancelaciones_PasswordAdmin
        '
        Me.AcceptButton = Me.BIniciarSesion
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BCancelarVenta
        Me.ClientSize = New System.Drawing.Size(437, 151)
        Me.Controls.Add(Me.BCancelarVenta)
        Me.Controls.Add(Me.BIniciarSesion)
        Me.Controls.Add(Me.TBPassword)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.PCaptcha)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FCancelaciones_PasswordAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FCancelaciones_PasswordAdmin"
        Me.PCaptcha.ResumeLayout(False)
        Me.PCaptcha.PerformLayout()
        CType(Me.PBCaptcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    Friend WithEvents BIniciarSesion As System.Windows.Forms.Button
    Friend WithEvents BCancelarVenta As System.Windows.Forms.Button
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PCaptcha As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BNuevoCodigo As System.Windows.Forms.Button
    Friend WithEvents TBCaptcha As System.Windows.Forms.TextBox
    Friend WithEvents PBCaptcha As System.Windows.Forms.PictureBox
End Class
