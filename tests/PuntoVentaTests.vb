Imports System.IO
Imports CLPuntoVenta

''' <summary>
''' Each test builds a point-of-sale form, drives it through its named child controls inside the
''' callback passed to Mostrar, copies what it sees into locals, and asserts on those locals once
''' Mostrar returns.
''' </summary>
Public Class PuntoVentaTests
    <Fact>
    Public Sub BoletosDurosPorZonaConSuTotal()
        Dim Duros As New FPuntoVenta_CantBoletosDuros(ApiKey1, Datos())
        Dim Eventos As Integer, Funciones As New List(Of String), Zonas As New List(Of String), Cargando As Boolean
        ' Results are copied into the outer locals because the assertions run only after Mostrar
        ' has returned.
        Mostrar(Duros, Sub()
                           Dim Buscador = Ctl(Of Control)(Duros, "CBEvento")
                           Dim Lista = Buscador.Controls.OfType(Of ListBox).Single()
                           ' Typing "sinf" is expected to narrow the event list to a single entry
                           ' (Eventos = 1). Setting SelectedIndex does not raise a click, so
                           ' OnClick is fired through Disparar to load that event's functions.
                           Buscador.Controls.OfType(Of TextBox).Single().Text = "sinf"
                           Eventos = Lista.Items.Count
                           Lista.SelectedIndex = 0
                           Disparar(Lista, "OnClick", EventArgs.Empty)
                           Dim Combo = Ctl(Of ComboBox)(Duros, "CBFuncion")
                           ' GetItemText captures display text. Item 0 is the "SELECCIONAR
                           ' FUNCION" placeholder, so the loop below starts at index 1.
                           Funciones.AddRange(Combo.Items.Cast(Of Object).Select(Function(i) Combo.GetItemText(i)))
                           For Indice = 1 To 2
                               Combo.SelectedIndex = Indice
                               ' Assigning SelectedIndex in code raises SelectedIndexChanged but
                               ' not SelectionChangeCommitted, so the commit event is fired
                               ' explicitly to load each function's zones.
                               Disparar(Combo, "OnSelectionChangeCommitted", EventArgs.Empty)
                               ' Each grid row becomes "zone=count", then the label total is
                               ' appended. For example, GENERAL 3 and PLATEA 1 give "GENERAL=3
                               ' PLATEA=1 TOTAL=4".
                               Zonas.Add(String.Join(" ", Ctl(Of DataGridView)(Duros, "DVNBoletos").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "=" & r.Cells(1).Value)) &
                                         " TOTAL=" & Ctl(Of Label)(Duros, "lbl_total").Text)
                               Esperar(300)
                           Next
                           ' Checked after both loads: once they finish, no FCargando form may
                           ' still be visible.
                           Cargando = Application.OpenForms.OfType(Of CLCargando.FCargando).Any(Function(f) f.Visible)
                       End Sub)
        Assert.Equal(1, Eventos)
        Assert.Equal({"SELECCIONAR FUNCION", "SAB 20/02/2027 20:00", "DOM 21/02/2027 18:00"}, Funciones)
        Assert.Equal({"GENERAL=3 PLATEA=1 TOTAL=4", "VIP=1 TOTAL=1"}, Zonas)
        Assert.False(Cargando)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub CorteDeCajaSinUrlWsDaError1057()
        Dim Clave = "HKEY_CURRENT_USER\Software\UrlTaquilla"
        ' With UrlWs present under this key, the form must open with its caption and raise no
        ' message.
        Microsoft.Win32.Registry.SetValue(Clave, "UrlWs", "http://localhost/taquilla/ws.php?op=aut&ws=1")
        Dim Corte As New FPuntoVenta_CorteCaja
        Corte.LBApiKey.Text = ApiKey1
        Mostrar(Corte)
        Assert.Equal("PRUEBA - CORTE DE CAJA", Corte.Text)
        Assert.Empty(Mensajes)
        ' After the value is deleted, a fresh form, which also has no API key, must raise exactly
        ' one message, and it must start with "Error 1057: ". Assert.Single also fails if more
        ' than one message appears.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\UrlTaquilla", True).DeleteValue("UrlWs")
        Mostrar(New FPuntoVenta_CorteCaja)
        Assert.StartsWith("Error 1057: ", Assert.Single(Mensajes))
    End Sub

    <Fact>
    Public Sub ImprimeLasVentasWebDelCorreo()
        ' Impresion() supplies the path of the file that is read at the end as the printed output.
        Dim Archivo As String = Impresion()
        Dim Web As New FPuntoVenta_Impresion
        Web.LReferencia.Text = "ANA.LOPEZ"
        Web.LApiKey.Text = ApiKey1
        Web.LUsuario.Text = "taquilla1"
        Web.LBRutaApp.Text = Application.StartupPath
        Dim Referencias As New List(Of String)
        Mostrar(Web, Sub()
                         Dim Grid = Ctl(Of DataGridView)(Web, "DGVImpresion")
                         Referencias.AddRange(Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Referencia").Value.ToString))
                         ' Row 1 is selected before BImprimir is clicked. ReadAllLines is compared
                         ' as a whole array, so exactly one ticket line is expected.
                         Grid.CurrentCell = Grid.Rows(1).Cells(0)
                         Ctl(Of Button)(Web, "BImprimir").PerformClick()
                     End Sub)
        Assert.Equal("PRUEBA - IMPRESIÓN", Web.Text)
        Assert.Equal({"WEB-A1B2", "WEB-C3D4"}, Referencias)
        Assert.Equal({"TEATRO: LA VIDA ES SUEÑO | VIE 05/03/2027 19:30 | GENERAL | FILA G | LUGAR 3 | $450"}, File.ReadAllLines(Archivo))
    End Sub

    <Fact>
    Public Sub ImprimiendoSeCierraSolo()
        Dim Aviso As New FPuntoVenta_ImprimirMSG
        Dim Reloj = Stopwatch.StartNew()
        ' Tope closes the notice after 5 s so that Application.Run cannot hang. The 1900–4900 ms
        ' range proves the form closed by itself, before that timer fired.
        Using Tope As New Timer With {.Interval = 5000}
            AddHandler Tope.Tick, Sub() Aviso.Close()
            Tope.Start()
            Application.Run(Aviso)
        End Using
        Assert.InRange(Reloj.ElapsedMilliseconds, 1900, 4900)
        Assert.Equal("PRUEBA - IMPRIMIENDO", Aviso.Text)
    End Sub
End Class
