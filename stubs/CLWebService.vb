' Stand-in for the outside library CLWebService and the ticket-office web service behind it (not part
' of this project). It answers in process from Servicio.json: each request is decrypted with the
' shared Key, and each reply {"codigo", "mensaje", "respuesta"} is encrypted with it. Failed
' attempts and cancellations are kept while the program runs.
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace CLWebService
    Public Class CLWebService
        Public WebService As New Servicio
    End Class

    Public Class Servicio
        ''' <summary>
        ''' In this stub Url is stored but never read. Every call is answered from Servicio.json
        ''' whatever it holds, while a real web-service client would send its calls to that address.
        ''' </summary>
        Public Property Url As String

        Private Shared ReadOnly Campos As String() = {"VentasId", "EventoId", "FuncionesId", "ZonasId", "SubzonaId", "FilasId", "LugaresId"}
        Private ReadOnly Datos As JObject = JObject.Parse(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Servicio.json")))
        Private ReadOnly Cifrar As New CLCifrado.CLCifrado
        Private ReadOnly Intentos As New Dictionary(Of String, Integer)

        Private Function Atender(peticion As String, accion As Func(Of JObject, JToken)) As String
            Dim Respuesta As JObject
            Try
                Dim Json As JObject = JObject.Parse(Cifrar.Desencriptar_AES(peticion, Datos("Key")))
                If Json("key") IsNot Nothing AndAlso Not Datos("Usuarios").Any(Function(u) CStr(u("ApiKey")) = CStr(Json("key"))) Then
                    Throw New Exception("LA API KEY NO ES VALIDA")
                End If
                Respuesta = New JObject From {{"codigo", 0}, {"mensaje", "OK"}, {"respuesta", accion(Json)}}
            Catch ex As Exception
                Respuesta = New JObject From {{"codigo", 1}, {"mensaje", ex.Message}, {"respuesta", Nothing}}
            End Try
            Return Cifrar.Encriptar_AES(Respuesta.ToString(Formatting.None), Datos("Key"))
        End Function

        Private Function Vigentes() As IEnumerable(Of JToken)
            Return Datos("Boletos").Where(Function(b) b("Cancelado") Is Nothing)
        End Function

        Private Function Elegidos(Json As JObject) As List(Of JToken)
            Dim Lista = Vigentes().Where(Function(b) CStr(b("ApiKey")) = CStr(Json("key")) AndAlso
                Json("Boletos").Any(Function(p) Campos.All(Function(c) CStr(p(c)) = CStr(b(c))))).ToList()
            If Lista.Count = 0 Then Throw New Exception("NO SE ENCONTRARON LOS BOLETOS SOLICITADOS")
            Return Lista
        End Function

        Private Function Venta(boletos As IEnumerable(Of JToken)) As JObject
            Return New JObject From {{"venta", New JArray(boletos)}}
        End Function

        Public Function validarPermiso(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         If Not Datos("Administradores").Any(Function(p) CStr(p) = CStr(Json("UsuariosPass"))) Then
                                             Throw New Exception("La contraseña de administrador es incorrecta")
                                         End If
                                         Return Nothing
                                     End Function)
        End Function

        Public Function getGuardarIntentoLog(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         Dim Clave As String = CStr(Json("key")) & "|" & CStr(Json("ip"))
                                         Intentos(Clave) = If(Intentos.ContainsKey(Clave), Intentos(Clave), 0) + 1
                                         Return Nothing
                                     End Function)
        End Function

        Public Function getIntentosLogCan(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         Dim Total As Integer = 0
                                         Intentos.TryGetValue(CStr(Json("key")) & "|" & CStr(Json("ip")), Total)
                                         Return New JObject From {{"Intentos", New JArray(Total)}}
                                     End Function)
        End Function

        Public Function getCantidadBoletosDuros(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         Dim Zonas = Vigentes().Where(Function(b) CStr(b("Tipo")) = "BOLETO DURO" AndAlso
                                             CInt(b("EventoId")) = CInt(Json("EventoId")) AndAlso CInt(b("FuncionesId")) = CInt(Json("FuncionId"))).
                                             GroupBy(Function(b) CStr(b("ZonasAli")))
                                         Return New JObject From {{"BoletosDuros", New JArray(Zonas.Select(Function(z) New JObject From {{"Zona", z.Key}, {"Cantidad", z.Count()}}))}}
                                     End Function)
        End Function

        Public Function ventasWebPorEmail(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         Dim Ventas = Vigentes().Where(Function(b) CStr(b("Tipo")) = "WEB" AndAlso
                                             CStr(b("Email")).IndexOf(CStr(Json("correo")), StringComparison.OrdinalIgnoreCase) >= 0).
                                             GroupBy(Function(b) CStr(b("Referencia"))).Select(Function(g) g.First())
                                         Return New JArray(Ventas.Select(Function(b) New JObject From {{"Email", b("Email")}, {"Referencia", b("Referencia")},
                                             {"EventoNom", b("EventoNom")}, {"funcionesTexto", b("FuncionesTexto")}}))
                                     End Function)
        End Function

        Public Function impresionWeb(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         Dim Boletos = Vigentes().Where(Function(b) CStr(b("Referencia")) = CStr(Json("referencia"))).ToList()
                                         If Boletos.Count = 0 Then Throw New Exception("NO EXISTE LA REFERENCIA " & CStr(Json("referencia")))
                                         Return Venta(Boletos)
                                     End Function)
        End Function

        Public Function getUltimasTransacciones(peticion As String) As String
            Return Atender(peticion, Function(Json) New JObject From {{"boletos", New JArray(Vigentes().Where(Function(b) CStr(b("ApiKey")) = CStr(Json("key"))).
                                                                                                 OrderByDescending(Function(b) CStr(b("VentasFecHor"))).Take(20))}})
        End Function

        Public Function reimprimir(peticion As String) As String
            Return Atender(peticion, Function(Json) Venta(Elegidos(Json)))
        End Function

        Public Function cancelarBoletos(peticion As String) As String
            Return Atender(peticion, Function(Json)
                                         Dim Boletos = Elegidos(Json)
                                         Boletos.ForEach(Sub(b) b("Cancelado") = True)
                                         Return Venta(Boletos)
                                     End Function)
        End Function
    End Class
End Namespace
