' Example host program: does the host's part for each dialog of CLPuntoVenta and no more.
' Usage: Ejemplo.exe NOMBRE [texto]; see README.md.
Imports System.Configuration
Imports System.IO
Imports CLPuntoVenta

Module Programa
    <STAThread>
    Sub Main(args As String())
        ' AppSettings comes from the program's config file. UrlWs, ApiKey, Usuario and Permisos
        ' are all read from here, and a key that is not there gives Nothing.
        Dim Ajustes = ConfigurationManager.AppSettings
        Dim Ruta As String = Application.StartupPath
        ' The service URL is stored under HKEY_CURRENT_USER\Software\UrlTaquilla, value UrlWs.
        ' This happens on every run, before any dialog is created.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\UrlTaquilla", "UrlWs", Ajustes("UrlWs"))
        Dim Datos As New DataSet
        ' The xsd is read first so the tables keep its columns and types. ReadXml with InferSchema
        ' then only extends that schema with whatever the xml adds.
        Datos.ReadXmlSchema(Path.Combine(Ruta, "DSetPv.xsd"))
        Datos.ReadXml(Path.Combine(Ruta, "Datos.xml"), XmlReadMode.InferSchema)
        Application.EnableVisualStyles()

        ' A run without arguments becomes "" and falls to Case Else, which prints the usage line.
        Select Case If(args.Length > 0, args(0), "")
            Case "Cancelaciones"
                ' Each case does only the setup its dialog takes: a property, a constructor
                ' argument or label texts. Application.Run blocks until that form closes.
                Application.Run(New FCancelaciones_PasswordAdmin With {.ApiKey = Ajustes("ApiKey")})
            Case "BoletosDuros"
                Application.Run(New FPuntoVenta_CantBoletosDuros(Ajustes("ApiKey"), Datos))
            Case "CorteCaja"
                Dim Forma As New FPuntoVenta_CorteCaja
                Forma.LBApiKey.Text = Ajustes("ApiKey")
                Application.Run(Forma)
            Case "Impresion"
                Dim Forma As New FPuntoVenta_Impresion
                Forma.LReferencia.Text = If(args.Length > 1, args(1), "")
                Forma.LApiKey.Text = Ajustes("ApiKey")
                Forma.LUsuario.Text = Ajustes("Usuario")
                Forma.LBRutaApp.Text = Ruta
                Application.Run(Forma)
            Case "Imprimiendo"
                Application.Run(New FPuntoVenta_ImprimirMSG())
            Case "Reimpresion"
                Dim Forma As New FPuntoVenta_Reimpresion
                Forma.LApiKey.Text = Ajustes("ApiKey")
                Forma.LUsuario.Text = Ajustes("Usuario")
                Forma.LBRutaApp.Text = Ruta
                Application.Run(Forma)
            Case "TipoBoleto"
                Dim Forma As New FPuntoVenta_TipoBoleto
                ' With AllowUserToAddRows off, no blank row follows the order rows. Each Rows.Add
                ' passes exactly the two values for the two columns added here.
                Forma.DGVPedido.AllowUserToAddRows = False
                Forma.DGVPedido.Columns.Add("Pedido_EventoId", "Evento")
                Forma.DGVPedido.Columns.Add("Pedido_FuncionesId", "Funcion")
                For Each Linea As DataRow In Datos.Tables("DTPedido").Rows
                    Forma.DGVPedido.Rows.Add(Linea("Pedido_EventoId"), Linea("Pedido_FuncionesId"))
                Next
                Forma.DTDesc = Datos.Tables("DTDesc")
                Forma.DTEvento = Datos.Tables("DTEvento")
                Forma.DTFuncion = Datos.Tables("DTFuncion")
                Forma.Permisos = Ajustes("Permisos")
                Forma.setTipoBoleto(If(args.Length > 1, args(1), ""))
                Application.Run(Forma)
                ' Once Application.Run returns, the form object is still reachable. Its Tag, the
                ' button's Tag and the rows of TDescUsar are printed as the dialog's result.
                Console.WriteLine("Tag: " & Forma.Tag & ", BAplicarDescuento.Tag: " & Forma.BAplicarDescuento.Tag)
                For Each Fila As DataRow In Forma.TDescUsar.Rows
                    Console.WriteLine("Descuento: EventoId " & Fila("EventoId") & ", FuncionesId " & Fila("FuncionesId") & ", DescuentosId " & Fila("DescuentosId"))
                Next
            Case Else
                Console.WriteLine("Uso: Ejemplo.exe Cancelaciones | BoletosDuros | CorteCaja | Impresion texto | Imprimiendo | Reimpresion | TipoBoleto [tipo]")
        End Select
    End Sub
End Module
