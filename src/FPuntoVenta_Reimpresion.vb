' Loads the user's recent ticket sales into a grid when the form opens, and lets the user tick
' rows to reprint. Both web service calls follow the same path. A request object carrying the API
' key from LApiKey is serialized to JSON, passed through Cifrar.Encriptar_AES with Key and sent;
' the reply is decrypted and deserialized into the shared JsonRespuesta, where a "codigo" of 0
' marks success. The "Reimpresion" checkbox column holds the selection: HayBoletosSeleccionados
' and getBoletosReimpresion read it, and the chk_Transacciones checkbox overwrites it for all
' rows.
Imports Newtonsoft.Json

Public Class FPuntoVenta_Reimpresion

    ''' <summary>
    ''' Este procedimento carga las ultimas Ventasal usuario 
    ''' </summary>
    Private Sub CargarUltimasTransacciones()
        Try
            Dim Peticion As New CLJSon.Peticion
            Peticion.key = LApiKey.Text
            Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "INICIO", "CARGA DE ULTIMAS TRANSACCIONES DEL USUARIO: " & LUsuario.Text)
            ' The whole round trip is one nested expression, so an exception from the service,
            ' decryption or parsing goes to the Catch and the FIN log entry is skipped.
            JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.getUltimasTransacciones(Cifrar.Encriptar_AES(JsonConvert.SerializeObject(Peticion), Key)), Key))
            ' Any code other than 0 shows the server's "mensaje" and leaves the grid empty.
            If JsonRespuesta("codigo") = 0 Then
                ' Each entry of the "boletos" array becomes one grid row.
                setBoletos(JsonRespuesta("respuesta")("boletos"))
            Else
                ProcesoError(Me, JsonRespuesta("mensaje"))
            End If
            Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "FIN", "TERMINA PROCESO DE CARGA DE ULTIMAS TRANASACCIONES")
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Este procedimento valida que boletos estan seleccionados para su impresión
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BReimprimir_Click(sender As Object, e As EventArgs) Handles BReimprimir.Click
        Try
            ' This check means getBoletosReimpresion always finds at least one ticked row, so the
            ' array sent never holds an unfilled first slot.
            If HayBoletosSeleccionados() Then
                Dim Data As New CLJSon.Reimprimir
                Data.key = LApiKey.Text
                Data.Boletos = getBoletosReimpresion()
                Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "INICIO", "SOLICITUD DE BOLETOS A REIMPRIMIR: ")
                JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.reimprimir(Cifrar.Encriptar_AES(JsonConvert.SerializeObject(Data), Key)), Key))
                If JsonRespuesta("codigo") = 0 Then
                    Dim VentanaImprimir As New FPuntoVenta_ImprimirMSG
                    Dim Imprimir As New CLImprimir.CLImprimir()
                    ' ShowDialog blocks, so printing of the returned "venta" starts only after the
                    ' message window is closed.
                    VentanaImprimir.ShowDialog()
                    Imprimir.ImprimeBoletos(JsonRespuesta("respuesta")("venta"))
                Else
                    ProcesoError(Me, JsonRespuesta("mensaje"))
                End If
                Log.GuardarLog(LBRutaApp.Text, Date.Now, LUsuario.Text, "INFO", Me.Name, "FIN", "TERMINA EL PROCESO DE REIMPRESION")
                ' The form closes both after printing and after the server returns an error code;
                ' only an exception keeps it open.
                Me.Close()
            Else
                CLGeneral.MensajeCritico("No hay boletos seleccionados", Me.Text)
            End If
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Este procedimento indica si hay boletos seleccionados
    ''' </summary>
    Private Function HayBoletosSeleccionados() As Boolean
        Dim Valor As Boolean = False
        ' Stops at the first ticked row; each cell value is converted to Boolean, so the False
        ' that setBoletos places counts as not selected.
        For Each Row In DGVReimpresion.Rows
            Dim Selected As Boolean = Row.Cells("Reimpresion").Value
            If Selected Then
                Valor = True
                Exit For
            End If
        Next
        Return Valor
    End Function

    ''' <summary>
    ''' Este procedimento devuelve los boletos seleccionados para su impresión
    ''' </summary>
    ''' <returns></returns>
    Public Function getBoletosReimpresion() As CLJSon.Boleto()
        ' Starts with one slot. ReDim Preserve Boletos(Contador) sizes the array to Contador + 1,
        ' so three ticked rows fill slots 0, 1 and 2 for a length of 3. With no ticked rows, the
        ' single empty slot is returned as is.
        Dim Boletos(0) As CLJSon.Boleto
        Dim Contador As Integer = 0
        For Each Row In DGVReimpresion.Rows
            Dim Selected As Boolean = Row.Cells("Reimpresion").Value
            If Selected Then
                Dim NewBoleto As New CLJSon.Boleto
                ' Id cells are converted with ToString, so a cell holding Nothing would throw
                ' here.
                NewBoleto.VentasId = Row.Cells("VentasId").Value.ToString
                NewBoleto.EventoId = Row.Cells("Evento").Value.ToString
                NewBoleto.FuncionesId = Row.Cells("Funcion").Value.ToString
                NewBoleto.ZonasId = Row.Cells("Zona").Value.ToString
                NewBoleto.SubzonaId = Row.Cells("Subzonas").Value.ToString
                NewBoleto.FilasId = Row.Cells("Fila").Value.ToString
                NewBoleto.LugaresId = Row.Cells("Lugares").Value.ToString
                ReDim Preserve Boletos(Contador)
                Boletos(Contador) = NewBoleto
                Contador += 1
            End If
        Next
        Return Boletos
    End Function

    ''' <summary>
    ''' Este procedimento muestra los ultimas transacciones precesadas por el usuario 
    ''' </summary>
    ''' <param name="boletos"></param>
    Private Sub setBoletos(boletos)
        Try
            For Each Boleto In boletos
                ' Values are positional and must match the grid's column order. The tenth value,
                ' False, starts each row unticked in the selection column. The id values follow
                ' it, and SubzonaId is placed twice: once among the shown values and once among
                ' the ids.
                DGVReimpresion.Rows.Add(
                    Boleto.Item("EventoNom"),
                    Boleto.Item("FuncionesFecHor"),
                    Boleto.Item("ZonasAli"),
                    Boleto.Item("SubzonaId"),
                    Boleto.Item("FilasAli"),
                    Boleto.Item("LugaresLug"),
                    Boleto.Item("VentasFecHor"),
                    Boleto.Item("Descuento"),
                    Boleto.Item("Subtotal"),
                    False,
                    Boleto.Item("VentasId"),
                    Boleto.Item("EventoId"),
                    Boleto.Item("FuncionesId"),
                    Boleto.Item("ZonasId"),
                    Boleto.Item("SubzonaId"),
                    Boleto.Item("FilasId"),
                    Boleto.Item("LugaresId"))
            Next
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Este procedimento cierra la ventana
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BSalir_Click(sender As Object, e As EventArgs) Handles BSalir.Click
        Try
            Me.Close()
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Este procedimeto se ejecuta en la carga de la ventana
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FPuntoVenta_Reimpresion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' CargarKey runs before CargarUltimasTransacciones, whose request is encrypted with
            ' Key.
            CargarKey()
            Me.Text = TituloForma(Me.Name)
            CargarUltimasTransacciones()
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub

    Private Sub chk_Transacciones_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Transacciones.CheckedChanged
        ' Ticking or clearing this checkbox sets every grid row to the same state and replaces any
        ' individual choices.
        Dim Checked As Boolean = DirectCast(sender, CheckBox).Checked
        For Each Row In DGVReimpresion.Rows
            Row.Cells("Reimpresion").value = Checked
        Next
    End Sub
End Class
