' Stand-in for the outside library CLImprimir (not part of this project). The ticket printer is a
' device: each ticket is written as text to Impresion.txt in the program's folder instead.
Imports System.IO

Namespace CLImprimir
    Public Class CLImprimir
        Public Sub ImprimeBoletos(venta As Object)
            For Each Boleto In venta
                File.AppendAllText(Path.Combine(Application.StartupPath, "Impresion.txt"),
                    String.Join(" | ", Boleto("EventoNom"), Boleto("FuncionesTexto"), Boleto("ZonasAli"),
                                "FILA " & Boleto("FilasAli").ToString(), "LUGAR " & Boleto("LugaresLug").ToString(), "$" & Boleto("Precio").ToString()) & Environment.NewLine)
            Next
        End Sub
    End Class
End Namespace
