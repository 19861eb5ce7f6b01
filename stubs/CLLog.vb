' Stand-in for the outside library CLLog (not part of this project): one line a call, appended to
' CLPuntoVenta.log in the folder given.
Imports System.IO

Namespace CLLog
    Public Class CLLog
        Public Sub GuardarLog(ruta As String, fecha As Date, usuario As String, tipo As String, forma As String, etapa As String, mensaje As String)
            File.AppendAllText(Path.Combine(ruta, "CLPuntoVenta.log"),
                String.Join(" | ", fecha.ToString("yyyy-MM-dd HH:mm:ss"), usuario, tipo, forma, etapa, mensaje) & Environment.NewLine)
        End Sub
    End Class
End Namespace
