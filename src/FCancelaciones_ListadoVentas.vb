Imports Newtonsoft.Json

''' <summary>
''' Lists the current user's recent sales and cancels the checked ones. Load reads the key, then
''' fills DGVVentas from the service. BCancelar sends the checked rows and drops them from the grid
''' only after the service answers codigo 0.
''' </summary>
Public Class FCancelaciones_ListadoVentas

    ''' <summary>
    ''' Este procedimento carga las ultimas ventas del usuario de LApiKey
    ''' </summary>
    Private Sub CargarVentas()
        Try
            Dim Peticion As New CLJSon.Peticion
            Peticion.key = LApiKey.Text
            Log.GuardarLog(Application.StartupPath, Date.Now, Usuario, "INFO", Me.Name, "INICIO", "CARGA DE VENTAS A CANCELAR")
            ' Both calls follow the same round trip: serialize the request, encrypt it with Key,
            ' call the service, decrypt the reply with the same Key, then parse it. Key must
            ' already be loaded, which Load does before calling this.
            JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.getUltimasTransacciones(Cifrar.Encriptar_AES(JsonConvert.SerializeObject(Peticion), Key)), Key))
            ' Any codigo other than 0 shows mensaje through ProcesoError and adds no rows.
            If JsonRespuesta("codigo") = 0 Then
                For Each Boleto In JsonRespuesta("respuesta")("boletos")
                    ' The arguments follow the grid's column order: the shown fields, then the
                    ' Cancelar check (unchecked), then the seven ids that BCancelar reads back.
                    ' Rows are appended without clearing the grid first.
                    DGVVentas.Rows.Add(Boleto("EventoNom"), Boleto("FuncionesFecHor"), Boleto("ZonasAli"), Boleto("FilasAli"), Boleto("LugaresLug"),
                                       Boleto("VentasFecHor"), Boleto("Subtotal"), False, Boleto("VentasId"), Boleto("EventoId"), Boleto("FuncionesId"),
                                       Boleto("ZonasId"), Boleto("SubzonaId"), Boleto("FilasId"), Boleto("LugaresId"))
                Next
            Else
                ProcesoError(Me, JsonRespuesta("mensaje"))
            End If
            Log.GuardarLog(Application.StartupPath, Date.Now, Usuario, "INFO", Me.Name, "FIN", "TERMINA LA CARGA DE VENTAS A CANCELAR")
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Este procedimento cancela en el servicio los boletos seleccionados y los quita de la lista
    ''' </summary>
    Private Sub BCancelar_Click(sender As Object, e As EventArgs) Handles BCancelar.Click
        Try
            ' Only rows whose Cancelar cell converts to True are taken. CBool of an empty cell
            ' gives False.
            Dim Filas As List(Of DataGridViewRow) = DGVVentas.Rows.Cast(Of DataGridViewRow).Where(Function(Row) CBool(Row.Cells("Cancelar").Value)).ToList()
            If Filas.Count > 0 Then
                Dim Data As New CLJSon.CancelarBoletos
                Data.key = LApiKey.Text
                ' Each checked row becomes a Boleto carrying all seven ids as strings. An empty id
                ' cell makes ToString throw, which lands in the Catch.
                Data.Boletos = Filas.Select(Function(Row) New CLJSon.Boleto With {
                    .VentasId = Row.Cells("VentasId").Value.ToString, .EventoId = Row.Cells("EventoId").Value.ToString,
                    .FuncionesId = Row.Cells("FuncionesId").Value.ToString, .ZonasId = Row.Cells("ZonasId").Value.ToString,
                    .SubzonaId = Row.Cells("SubzonaId").Value.ToString, .FilasId = Row.Cells("FilasId").Value.ToString,
                    .LugaresId = Row.Cells("LugaresId").Value.ToString}).ToArray()
                Log.GuardarLog(Application.StartupPath, Date.Now, Usuario, "INFO", Me.Name, "INICIO", "SOLICITUD DE CANCELACION DE " & Filas.Count & " BOLETOS")
                JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.cancelarBoletos(Cifrar.Encriptar_AES(JsonConvert.SerializeObject(Data), Key)), Key))
                If JsonRespuesta("codigo") = 0 Then
                    ' Filas is a separate list, so removing grid rows here does not disturb the
                    ' selection. On any other codigo the rows stay in the grid, still checked.
                    Filas.ForEach(Sub(Row) DGVVentas.Rows.Remove(Row))
                Else
                    ProcesoError(Me, JsonRespuesta("mensaje"))
                End If
                Log.GuardarLog(Application.StartupPath, Date.Now, Usuario, "INFO", Me.Name, "FIN", "TERMINA EL PROCESO DE CANCELACION")
            Else
                ' With nothing checked, no request is sent at all.
                CLGeneral.MensajeCritico("No hay boletos seleccionados", Me.Text)
            End If
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub BSalir_Click(sender As Object, e As EventArgs) Handles BSalir.Click
        Me.Close()
    End Sub

    Private Sub FCancelaciones_ListadoVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' CargarKey has to run before CargarVentas, whose request is encrypted with Key.
            CargarKey()
            Me.Text = TituloForma(Me.Name)
            CargarVentas()
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub
End Class
