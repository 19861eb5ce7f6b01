' Lets the user pick a web sale and reprint its tickets. On load the form sends the search string
' in LReferencia to the ventasWebPorEmail service and lists each returned sale in DGVImpresion.
' The print button, Enter in the grid and a double-click on a cell all send the selected row's
' Referencia to impresionWeb and print the sale that comes back. Both calls turn a request object
' into JSON, encrypt it with Cifrar.Encriptar_AES under Key, and decrypt the reply with the same
' Key before reading its codigo, mensaje and respuesta fields. Every handler passes exceptions to
' ProcesoError.
Imports Newtonsoft.Json

Imports Newtonsoft.Json.Linq

Public Class FPuntoVenta_Impresion
    Private Sub BImprimir_Click(sender As Object, e As EventArgs) Handles BImprimir.Click
        Try
            ImpresionWebReferencia()

        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub BSalir_Click(sender As Object, e As EventArgs) Handles BSalir.Click
        Try
            Me.Close()

        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub
    Private Sub DGVImpresion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DGVImpresion.KeyPress
        Try
            ' Chr(13) is the Enter key, so pressing Enter in the grid acts like the print button.
            If e.KeyChar = Chr(13) Then
                ImpresionWebReferencia()
            End If
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub
    Private Sub FPuntoVenta_Impresion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CargarKey()
            ' The search runs during load, so the grid is already filled when the user can first
            ' pick a row.
            ObternerResultadoBusqueda()
            Me.Text = TituloForma(Me.Name)

        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub ImpresionWebReferencia()
        Try
            ' With an empty grid this does nothing, so none of the three print triggers acts until
            ' the search has returned rows.
            If Me.DGVImpresion.Rows.Count > 0 Then

                Dim intCurrenteRow As Integer = Me.DGVImpresion.CurrentRow.Index
                Dim WSImpresionWeb As New CLJSon.ImpresionWeb
                Dim JsonResult As JObject
                Dim strRespuesta As String = ""

                ' The reference comes from the "Referencia" column of the current row, which
                ' ObternerResultadoBusqueda fills as the second cell.
                WSImpresionWeb.referencia = Me.DGVImpresion.Rows(intCurrenteRow).Cells("Referencia").Value.ToString
                WSImpresionWeb.key = LApiKey.Text

                Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "INICIO", "INICIA EL PROCESO DE SOLICITUD DE BOLETOS CON REFERENCIA: " & Me.DGVImpresion.Rows(intCurrenteRow).Cells("Referencia").Value.ToString)

                strRespuesta = WSAutenticacion.WebService.impresionWeb(Cifrar.Encriptar_AES(JsonConvert.SerializeObject(WSImpresionWeb), Key))
                JsonResult = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(strRespuesta, Key))

                ' A codigo of 0 means success, and the "venta" object inside "respuesta" goes to
                ' CLImprimir.ImprimeBoletos; any other code shows and logs the service's mensaje.
                If CInt(JsonResult("codigo")) = 0 Then
                    CLImprimir.ImprimeBoletos(JsonResult("respuesta")("venta"))
                Else
                    CLGeneral.MensajeCritico(JsonResult("mensaje"), Me.Text)
                    Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "ERROR", Me.Name, "WS", JsonResult("mensaje"))
                End If

                ' The FIN entry is written both after printing and after a service error, but not
                ' when an exception is thrown.
                Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "FIN", "TERMINA EL PROCESO DE IMPRESION DE BOLETOS")
            End If

        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub DGVImpresion_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVImpresion.CellDoubleClick
        Try
            ImpresionWebReferencia()

        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub ObternerResultadoBusqueda()
        Try
            Dim WSBusquedaCorreo As New CLJSon.EnviarCorreo()
            Dim strRespuesta As String

            ' The search text is sent in the correo field whatever it holds.
            WSBusquedaCorreo.correo = Me.LReferencia.Text
            WSBusquedaCorreo.key = LApiKey.Text

            Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "INICIO", "SE SOLICITA INFORMACION AL WS DE LA CADENA DE BUSQUEDA: " & Me.LReferencia.Text)

            strRespuesta = WSAutenticacion.WebService.ventasWebPorEmail(Cifrar.Encriptar_AES(JsonConvert.SerializeObject(WSBusquedaCorreo), Key))
            JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(strRespuesta, Key))

            ' On success each element of respuesta becomes one grid row with cells in the order
            ' Email, Referencia, EventoNom, funcionesTexto. On failure the grid stays as it was
            ' and only the log records the message, with no dialog shown.
            If JsonRespuesta("codigo") = 0 Then
                For Each busqueda As JObject In JsonRespuesta("respuesta")
                    Me.DGVImpresion.Rows.Add(busqueda("Email"), busqueda("Referencia"), busqueda("EventoNom"), busqueda("funcionesTexto"))
                Next
            Else
                Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "ERROR", Me.Name, "WS", JsonRespuesta("mensaje"))
            End If

            Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "FIN", "TERMINA EL PROCESO DE SOLICITUD DE INFORMACION AL WS DEL LA CADENA DE BUSQUEDA")
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub
End Class
