' Stand-in for the outside library SearchCustomControl (not part of this project): a text box with a
' drop-down list of the DataSource rows that contain the typed text.
Imports System.ComponentModel

Namespace SearchCustomControl
    Public Class SearchUserControl
        Inherits UserControl

        Public Event ListBoxSelectedChanged(sender As Object, e As EventArgs)
        Public Event ListboxKeyup(sender As Object, e As KeyEventArgs)

        Private ReadOnly Caja As New TextBox
        Private ReadOnly Lista As New ListBox With {.Visible = False, .Height = 120}
        Private ReadOnly Valores As New List(Of Object)
        Private Origen As Object
        Private Eligiendo As Boolean

        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property SelectedValue As Object
        Public Property SelectedText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            Lista.Top = Caja.Height
            Controls.Add(Caja)
            Controls.Add(Lista)
            AddHandler Caja.TextChanged, AddressOf Caja_TextChanged
            AddHandler Caja.KeyDown, AddressOf Caja_KeyDown
            AddHandler Lista.Click, AddressOf Lista_Click
            AddHandler Lista.KeyUp, AddressOf Lista_KeyUp
        End Sub

        Public Property DataSource As Object
            Get
                Return Origen
            End Get
            Set(value As Object)
                Origen = value
                Filtrar()
            End Set
        End Property

        Public Property DroppedDown As Boolean
            Get
                Return Lista.Visible
            End Get
            Set(value As Boolean)
                Lista.Visible = value
                Height = Caja.Height + If(value, Lista.Height, 0)
            End Set
        End Property

        Public Property HeightSize As Integer
            Get
                Return Caja.Height
            End Get
            Set(value As Integer)
                Caja.Height = value
                Lista.Top = Caja.Height
            End Set
        End Property

        Public Property WidthSize As Integer
            Get
                Return Caja.Width
            End Get
            Set(value As Integer)
                Caja.Width = value
                Lista.Width = value
            End Set
        End Property

        Private Shared Function Valor(fila As Object, miembro As String) As Object
            If miembro = "" Then Return fila
            Return TypeDescriptor.GetProperties(fila)(miembro).GetValue(fila)
        End Function

        Private Sub Filtrar()
            Lista.Items.Clear()
            Valores.Clear()
            If Origen Is Nothing Then Return
            Dim Filas As IList = If(TypeOf Origen Is IListSource, DirectCast(Origen, IListSource).GetList(), DirectCast(Origen, IList))
            For Each Fila As Object In Filas
                If Convert.ToString(Valor(Fila, DisplayMember)).IndexOf(Caja.Text, StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                    Lista.Items.Add(Convert.ToString(Valor(Fila, DisplayMember)))
                    Valores.Add(Valor(Fila, ValueMember))
                End If
            Next
        End Sub

        Private Sub Elegir()
            If Lista.SelectedIndex < 0 Then Return
            SelectedText = Lista.SelectedItem.ToString()
            SelectedValue = Valores(Lista.SelectedIndex)
            Eligiendo = True
            Caja.Text = SelectedText
            Eligiendo = False
            DroppedDown = False
            RaiseEvent ListBoxSelectedChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub Caja_TextChanged(sender As Object, e As EventArgs)
            If Eligiendo Then Return
            Filtrar()
            DroppedDown = True
        End Sub

        Private Sub Caja_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Down AndAlso Lista.Items.Count > 0 Then
                DroppedDown = True
                Lista.SelectedIndex = 0
                Lista.Focus()
            End If
        End Sub

        Private Sub Lista_Click(sender As Object, e As EventArgs)
            Elegir()
        End Sub

        Private Sub Lista_KeyUp(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then Elegir()
            RaiseEvent ListboxKeyup(Me, e)
        End Sub
    End Class
End Namespace
