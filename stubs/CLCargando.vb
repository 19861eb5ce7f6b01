' Stand-in for the outside library CLCargando (not part of this project): the loading dialog,
' showing its Texto.
Namespace CLCargando
    Public Class FCargando
        Inherits Form

        Private ReadOnly Etiqueta As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = "Cargando"
            ClientSize = New Size(320, 80)
            FormBorderStyle = FormBorderStyle.FixedDialog
            ControlBox = False
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(Etiqueta)
        End Sub

        Public Property Texto As String
            Get
                Return Etiqueta.Text
            End Get
            Set(value As String)
                Etiqueta.Text = value
            End Set
        End Property
    End Class
End Namespace
