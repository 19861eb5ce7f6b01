Imports System.IO
Imports CLPuntoVenta

Public Class ReimpresionTests
    ''' <summary>
    ''' Fills in the inputs every reprint test needs before showing the form: the given key, user
    ''' taquilla1 and the startup path. The key is the only value that differs between tests.
    ''' </summary>
    Private Shared Function Forma(apiKey As String) As FPuntoVenta_Reimpresion
        Dim Reimpresion As New FPuntoVenta_Reimpresion
        Reimpresion.LApiKey.Text = apiKey
        Reimpresion.LUsuario.Text = "taquilla1"
        Reimpresion.LBRutaApp.Text = Application.StartupPath
        Return Reimpresion
    End Function

    <Fact>
    Public Sub ReimprimeLosBoletosMarcados()
        Dim Archivo As String = Impresion()
        Dim Reimpresion = Forma(ApiKey1)
        Dim Filas As Integer, Aviso As String = ""
        ' The callback records the caption of the FPuntoVenta_ImprimirMSG it receives, so the test
        ' can confirm the printing notice appeared.
        AlAbrir(Of FPuntoVenta_ImprimirMSG)(Sub(f) Aviso = f.Text)
        Mostrar(Reimpresion, Sub()
                                 Dim Grid = Ctl(Of DataGridView)(Reimpresion, "DGVReimpresion")
                                 Filas = Grid.Rows.Count
                                 ' Only rows 1 and 2 of the 8 are marked. The file must hold
                                 ' exactly their two tickets, in row order: PLATEA B3, then VIP
                                 ' A1.
                                 Grid.Rows(1).Cells("Reimpresion").Value = True
                                 Grid.Rows(2).Cells("Reimpresion").Value = True
                                 Ctl(Of Button)(Reimpresion, "BReimprimir").PerformClick()
                             End Sub)
        Assert.Equal("PRUEBA - REIMPRESIÓN", Reimpresion.Text)
        Assert.Equal(8, Filas)
        Assert.Equal("PRUEBA - IMPRIMIENDO", Aviso)
        Assert.Empty(Mensajes)
        Assert.Equal({"CONCIERTO SINFONICO DE AÑO NUEVO | SAB 20/02/2027 20:00 | PLATEA | FILA B | LUGAR 3 | $850",
                      "CONCIERTO SINFONICO DE AÑO NUEVO | DOM 21/02/2027 18:00 | VIP | FILA A | LUGAR 1 | $1500"}, File.ReadAllLines(Archivo))
    End Sub

    <Fact>
    Public Sub SinBoletosMarcadosAvisaYSeleccionarTodasLosMarca()
        Dim Reimpresion = Forma(ApiKey1)
        Dim Marcadas As Integer, Desmarcadas As Integer
        Mostrar(Reimpresion, Sub()
                                 ' With nothing marked, the click must produce exactly one
                                 ' message, "No hay boletos seleccionados", and print nothing.
                                 Ctl(Of Button)(Reimpresion, "BReimprimir").PerformClick()
                                 Dim Grid = Ctl(Of DataGridView)(Reimpresion, "DGVReimpresion")
                                 Dim Todas = Ctl(Of CheckBox)(Reimpresion, "chk_Transacciones")
                                 ' chk_Transacciones toggles every row at once: checking it yields
                                 ' 8 marked rows and unchecking it yields 0. CBool counts the
                                 ' checkbox cell values.
                                 Todas.Checked = True
                                 Marcadas = Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) CBool(r.Cells("Reimpresion").Value))
                                 Todas.Checked = False
                                 Desmarcadas = Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) CBool(r.Cells("Reimpresion").Value))
                             End Sub)
        Assert.Equal({"No hay boletos seleccionados"}, Mensajes)
        Assert.Equal(8, Marcadas)
        Assert.Equal(0, Desmarcadas)
    End Sub

    <Fact>
    Public Sub UnaRespuestaConCodigoDistintoDeCeroMuestraSuMensajeYQuedaEnElLog()
        ' An unknown key must surface the response message once and append it to CLPuntoVenta.log
        ' in the startup path. EndsWith leaves the leading fields of the log line free and fixes
        ' only the level, form, category and message.
        Mostrar(Forma("NO-EXISTE"))
        Assert.Equal({"LA API KEY NO ES VALIDA"}, Mensajes)
        Assert.Contains(File.ReadAllLines(Path.Combine(Application.StartupPath, "CLPuntoVenta.log")),
                        Function(l) l.EndsWith("| ERROR | FPuntoVenta_Reimpresion | ERROR SISTEMA | LA API KEY NO ES VALIDA"))
    End Sub
End Class
