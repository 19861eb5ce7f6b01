' Shows a message form that closes itself on the first tick of TCerrar, which the load handler
' starts.
Imports CLPuntoVenta.ModPuntoVenta
Public Class FPuntoVenta_ImprimirMSG

    Private Sub FPuntoVenta_Imprimir_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = TituloForma(Me.Name)

            Me.TCerrar.Enabled = True
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub TCerrar_Tick(sender As Object, e As EventArgs) Handles TCerrar.Tick
        Try
            ' The timer is stopped first so it cannot tick again while the form closes.
            Me.TCerrar.Enabled = False
            Me.Close()
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

End Class
