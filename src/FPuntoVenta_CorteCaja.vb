' Posts the AES-encrypted LBApiKey text as a form field into WBCorteCaja, targeting an address
' rebuilt from a registry URL, and reports failures via ProcesoError.
Imports System.Text
Imports CLPuntoVenta.ModPuntoVenta
Public Class FPuntoVenta_CorteCaja

    Private Sub FPuntoVenta_CorteCaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CargarKey()

            Me.Text = TituloForma(Me.Name)

            ' A literal "+" in a form-urlencoded body would be read as a space, so it is sent as
            ' %2B.
            Dim Parametros As String = "key=" & Cifrar.Encriptar_AES(Me.LBApiKey.Text, Key).Replace("+", "%2B")
            Dim bData As Byte() = Encoding.ASCII.GetBytes(Parametros)
            Dim Url As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\UrlTaquilla", "UrlWs", Nothing)
            ' If the registry value is absent, Url is Nothing, so this line throws and the catch
            ' below handles it.
            Url = Url.Replace("aut&ws=1", "cortesDiarios")

            Me.WBCorteCaja.Navigate(Url, "", bData, "Content-Type: application/x-www-form-urlencoded")

        Catch Ex As Exception
            ProcesoError(Me, String.Format("Error 1057: {0}", Ex.Message))
        End Try
    End Sub

End Class
