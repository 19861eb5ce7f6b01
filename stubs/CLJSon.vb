' Stand-in for the outside library CLJSon (not part of this project): the request classes, with
' the members the dialogs set; their names are the JSON names the service reads.
Namespace CLJSon
    Public Class PasswordSA
        Public UsuariosPass As String
    End Class

    Public Class IntentoCancelar
        Public key As String
        Public ip As String
    End Class

    Public Class TotalLogCan
        Public key As String
        Public ip As String
    End Class

    Public Class PeticionCantBoletosDuros
        Public key As String
        Public EventoId As Integer
        Public FuncionId As Integer
    End Class

    Public Class ImpresionWeb
        Public referencia As String
        Public key As String
    End Class

    Public Class EnviarCorreo
        Public correo As String
        Public key As String
    End Class

    Public Class Peticion
        Public key As String
    End Class

    Public Class Reimprimir
        Public key As String
        Public Boletos As Boleto()
    End Class

    Public Class CancelarBoletos
        Public key As String
        Public Boletos As Boleto()
    End Class

    Public Class Boleto
        Public VentasId As String
        Public EventoId As String
        Public FuncionesId As String
        Public ZonasId As String
        Public SubzonaId As String
        Public FilasId As String
        Public LugaresId As String
    End Class
End Namespace
