' Gates the sale-cancellation listing behind an administrator password that a web service checks.
' Each request is serialized to JSON, encrypted with Key and sent through WSAutenticacion. The
' reply is decrypted and parsed into JsonRespuesta, where a codigo of 0 means success. A failed
' password is logged remotely with ApiKey and the local IP, and Limpiar then re-reads the logged
' attempt count, which turns on the captcha panel at five or more. A correct password opens
' FCancelaciones_ListadoVentas modally and closes this form afterwards.
Imports Newtonsoft.Json

Public Class FCancelaciones_PasswordAdmin
    ''' <summary>
    ''' Must be set before the form loads, because Load already sends it with the attempt lookup; it
    ''' also goes into the failure log and is handed to the listing form.
    ''' </summary>
    Public ApiKey As String = ""

#Region "Load"
    Private Sub FCancelaciones_PasswordAdmin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Runs ahead of Limpiar, whose attempt lookup is the first web service call.
            CargarKey()
            Limpiar()
            Me.Text = TituloForma(Me.Text)
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Botones"
    Private Sub BCancelarVenta_Click(sender As Object, e As EventArgs) Handles BCancelarVenta.Click
        Try
            Me.Close()
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try

    End Sub

    Private Sub BIniciarSesion_Click(sender As Object, e As EventArgs) Handles BIniciarSesion.Click
        Try

            ' With the captcha shown, checks run in order: captcha filled, password filled,
            ' captcha equals Captcha; every rejection clears both fields and draws a new image
            ' through Limpiar.
            If PCaptcha.Visible Then
                If TBCaptcha.Text <> "" Then
                    If TBPassword.Text <> "" Then
                        If TBCaptcha.Text = Captcha Then
                            Dim Peticion As New CLJSon.PasswordSA
                            Peticion.UsuariosPass = TBPassword.Text
                            ' Same encrypted round trip as in the branch without captcha; only a
                            ' codigo of 0 opens the listing.
                            JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.validarPermiso(Cifrar.Encriptar_AES(Newtonsoft.Json.JsonConvert.SerializeObject(Peticion), Key)), Key))
                            If JsonRespuesta("codigo") = 0 Then
                                Dim Listado As New FCancelaciones_ListadoVentas
                                Listado.LApiKey.Text = ApiKey
                                ' ShowDialog blocks until the listing closes, so this form closes
                                ' only after it.
                                Listado.ShowDialog()
                                Me.Close()
                            Else
                                CLGeneral.MensajeCritico(JsonRespuesta("mensaje").ToString.ToUpper, Me.Text)
                                Dim PeticionIntento As New CLJSon.IntentoCancelar
                                PeticionIntento.key = ApiKey
                                PeticionIntento.ip = CLGeneral.ObtenerIp
                                ' Records the failure so the next TotalLog count includes it; the
                                ' reply replaces JsonRespuesta and is not checked.
                                JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.getGuardarIntentoLog(Cifrar.Encriptar_AES(Newtonsoft.Json.JsonConvert.SerializeObject(PeticionIntento), Key)), Key))
                                Limpiar()
                            End If
                        Else
                            CLGeneral.MensajeCritico("EL CÓDIGO DE VERIFICACIÓN ES INCORRECTO", Me.Text)
                            Limpiar()
                        End If
                    Else
                        CLGeneral.MensajeCritico("EL PASSWORD NO PUEDE QUEDAR VACIO", Me.Text)
                        Limpiar()
                    End If
                Else
                    CLGeneral.MensajeCritico("EL CÓDIGO DE VERIFICACIÓN NO PUEDE QUEDAR VACIO", Me.Text)
                    Limpiar()
                End If
            Else

                If TBPassword.Text <> "" Then
                    Dim Peticion As New CLJSon.PasswordSA
                    Peticion.UsuariosPass = TBPassword.Text
                    JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.validarPermiso(Cifrar.Encriptar_AES(Newtonsoft.Json.JsonConvert.SerializeObject(Peticion), Key)), Key))
                    If JsonRespuesta("codigo") = 0 Then
                        Dim Listado As New FCancelaciones_ListadoVentas
                        Listado.LApiKey.Text = ApiKey
                        Listado.ShowDialog()
                        Me.Close()
                    Else
                        CLGeneral.MensajeCritico(JsonRespuesta("mensaje").ToString.ToUpper, Me.Text)
                        Dim PeticionIntento As New CLJSon.IntentoCancelar
                        PeticionIntento.key = ApiKey
                        PeticionIntento.ip = CLGeneral.ObtenerIp
                        JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.getGuardarIntentoLog(Cifrar.Encriptar_AES(Newtonsoft.Json.JsonConvert.SerializeObject(PeticionIntento), Key)), Key))
                        Limpiar()
                    End If
                Else
                    ' Unlike the other rejections, this one does not call Limpiar, so the attempt
                    ' count and image stay as they were.
                    CLGeneral.MensajeCritico("EL PASSWORD NO PUEDE QUEDAR VACIO", Me.Text)
                End If
            End If
        Catch ex As Exception
            ProcesoError(Me, "Error: " & ex.Message)
        End Try

    End Sub

    Private Sub BNuevoCodigo_Click(sender As Object, e As EventArgs) Handles BNuevoCodigo.Click
        Try
            ' Any error while drawing is ignored and the form keeps whatever image it had.
            AsginarImagen()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Funciones y subprogramas"
    ''' <summary>
    ''' Returns the last value in respuesta.Intentos when codigo is 0, otherwise 0; for example,
    ''' Intentos [2, 6] gives 6.
    ''' </summary>
    Public Function TotalLog() As Integer
        Dim Total As Integer
        Dim Peticion As New CLJSon.TotalLogCan
        Peticion.key = ApiKey
        Peticion.ip = CLGeneral.ObtenerIp
        JsonRespuesta = JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(WSAutenticacion.WebService.getIntentosLogCan(Cifrar.Encriptar_AES(Newtonsoft.Json.JsonConvert.SerializeObject(Peticion), Key)), Key))
        Dim Respuesta As Object = JsonRespuesta("respuesta")("Intentos")
        If JsonRespuesta("codigo") = 0 Then
            For Each item As Object In Respuesta
                Total = CInt(item)
            Next
        End If
        Return Total
    End Function

    Private Sub MostrarCaptcha()
        Try
            IntentosLog = TotalLog()
            ' Five or more logged attempts show the captcha and enlarge the form to fit it;
            ' nothing here hides the panel again, so once shown it stays for the life of the form.
            ' If the lookup throws, the height is left unchanged.
            If IntentosLog >= 5 Then
                PCaptcha.Visible = True
                Me.Height = 360
            Else
                Me.Height = 190
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Limpiar()
        Try
            TBPassword.Text = ""
            TBCaptcha.Text = ""
            ' Re-reading the count after each clear lets a failure that was just logged bring up
            ' the captcha on the same form.
            MostrarCaptcha()
            AsginarImagen()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AsginarImagen()
        Try
            CreateImage()
            ' Shows whatever bitmap_temp holds once CreateImage has run.
            PBCaptcha.Image = bitmap_temp
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
