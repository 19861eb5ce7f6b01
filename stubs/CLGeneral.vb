' Stand-in for the outside library CLGeneral (not part of this project): error messages and this
' machine's address.
Imports System.Net
Imports System.Net.Sockets

Namespace CLGeneral
    Public Class CLGeneral
        Public Sub MensajeCritico(mensaje As String, titulo As String)
            MessageBox.Show(mensaje, titulo, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Function ObtenerIp() As String
            For Each Direccion As IPAddress In Dns.GetHostAddresses(Dns.GetHostName())
                If Direccion.AddressFamily = AddressFamily.InterNetwork Then Return Direccion.ToString()
            Next
            Return IPAddress.Loopback.ToString()
        End Function
    End Class
End Namespace
