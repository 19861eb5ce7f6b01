' Stand-in for the outside library CLCifrado (not part of this project): AES with a key derived
' from the given clave, as Base64 text with the random IV in front.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace CLCifrado
    Public Class CLCifrado
        Private Shared Function CrearAes(clave As String) As Aes
            Dim Cifrador As Aes = Aes.Create()
            Using Sha As SHA256 = SHA256.Create()
                Cifrador.Key = Sha.ComputeHash(Encoding.UTF8.GetBytes(clave))
            End Using
            Return Cifrador
        End Function

        Public Function Encriptar_AES(texto As String, clave As String) As String
            Using Cifrador As Aes = CrearAes(clave), Salida As New MemoryStream()
                Salida.Write(Cifrador.IV, 0, Cifrador.IV.Length)
                Using Flujo As New CryptoStream(Salida, Cifrador.CreateEncryptor(), CryptoStreamMode.Write)
                    Dim Datos As Byte() = Encoding.UTF8.GetBytes(texto)
                    Flujo.Write(Datos, 0, Datos.Length)
                End Using
                Return Convert.ToBase64String(Salida.ToArray())
            End Using
        End Function

        Public Function Desencriptar_AES(texto As String, clave As String) As String
            Dim Datos As Byte() = Convert.FromBase64String(texto)
            Using Cifrador As Aes = CrearAes(clave)
                Cifrador.IV = Datos.Take(16).ToArray()
                Using Descifrador As ICryptoTransform = Cifrador.CreateDecryptor()
                    Return Encoding.UTF8.GetString(Descifrador.TransformFinalBlock(Datos, 16, Datos.Length - 16))
                End Using
            End Using
        End Function
    End Class
End Namespace
