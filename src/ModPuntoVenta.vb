' Holds the shared state and helpers of a point-of-sale desktop application: settings read from
' the executable's config file, service, printing and log objects, the current user, a DataSet
' built from an XSD schema, and a captcha image. TituloForma and CargarKey both read the settings
' section loaded into Seccion when the module starts. The combo helpers change the caller's table
' by adding a placeholder row before binding it. For the captcha, CreateImage gets its text from
' GetRandomText and draws noise through DrawRandomLines and GetRandomPoints, leaving the text in
' Captcha and the picture in bitmap_temp.
Imports System.IO
Imports System.Configuration
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports CLCargando.CLForms
Imports CLImprimir.CLImprimir
Imports Newtonsoft.Json
Imports Newtonsoft
Imports System.Xml
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports CLLog


Module ModPuntoVenta
    Friend Cifrar As New CLCifrado.CLCifrado
    Friend WSAutenticacion As New CLWebService.CLWebService
    Friend CLImprimir As New CLImprimir.CLImprimir
    Friend CLGeneral As New CLGeneral.CLGeneral
    Friend AppConfig As Configuration = ConfigurationManager.OpenExeConfiguration(Application.ExecutablePath)
    Friend Seccion As ClientSettingsSection = AppConfig.GetSection("applicationSettings/Punto_Venta.My.MySettings")
    Friend Key As String, JsonRespuesta As Object, ApiKey As String
    Friend Usuario As String, Password As String
    Friend DSet As New DataSet
    Friend Log As New CLLog.CLLog
    Friend rand As New Random
    Friend bitmap_temp As Bitmap
    Friend Captcha As String
    Friend IntentosLog As Integer = 0

    Public Function TituloForma(ByVal NombreForma As String)
        Dim Titulo As Object = ""
        ' If several settings are named Titulo, the last one wins; if none is, the result is only
        ' the suffix. For example, Titulo "PV - " with "FPuntoVenta_CorteCaja" gives "PV - CORTE
        ' DE CAJA".
        For Each obj As SettingElement In Seccion.Settings
            If obj.Name = "Titulo" Then
                Titulo = obj.Value.ValueXml.InnerText
            End If
        Next
        Select Case NombreForma
            Case "FPuntoVenta_Reimpresion"
                Titulo = Titulo & "REIMPRESIÓN"
            Case "FPuntoVenta_Impresion"
                Titulo = Titulo & "IMPRESIÓN"
            Case "FPuntoVenta_ImprimirMSG"
                Titulo = Titulo & "IMPRIMIENDO"
            Case "FPuntoVenta_CorteCaja"
                Titulo = Titulo & "CORTE DE CAJA"
            Case "FCancelaciones_PasswordAdmin"
                Titulo = Titulo & "CANCELACION DE VENTAS"
            Case "FCancelaciones_ListadoVentas"
                Titulo = Titulo & "Cancelar Boletos"
            Case Else
                Titulo = Titulo & "PENDIENTE DE TITULO"
        End Select
        Return Titulo
    End Function
    Public Sub CargarKey()
        Try
            For Each obj As SettingElement In Seccion.Settings
                If obj.Name = "Key" Then
                    Key = obj.Value.ValueXml.InnerText
                End If
                ' The registry read sits inside the loop, so it repeats for each setting. When the
                ' value exists, it replaces the web service URL. Any exception is swallowed, so
                ' Key and the URL keep their previous values.
                Dim UrlWs As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\UrlTaquilla", "UrlWs", Nothing)
                If UrlWs <> Nothing Then
                    WSAutenticacion.WebService.Url = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\UrlTaquilla", "UrlWs", Nothing)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Friend Sub ProcesoError(ByVal Forma As Form, ByVal Mensaje As String)
        Try
            ' The message is shown before logging, so if MensajeCritico throws, no log entry is
            ' written. Errors in either step are ignored.
            CLGeneral.MensajeCritico(Mensaje, Forma.Text)
            Log.GuardarLog(Application.StartupPath, DateTime.Now, Usuario, "ERROR", Forma.Name, "ERROR SISTEMA", Mensaje)
        Catch ex As Exception
        End Try

    End Sub
    Function ValidarPublicado(ByVal RutaApp As String) As Integer
        ' InStr returns a 1-based position, or 0 when "\bin" is absent, and it ignores case.
        Return InStr(RutaApp, "\bin", CompareMethod.Text)
    End Function

    Friend Sub CargarDSet()
        DSet = New DataSet
        ' Outside a bin folder, the schema is read relative to the current directory. Otherwise a
        ' local file is tried first, then the fixed path.
        If ValidarPublicado(Application.StartupPath) = 0 Then
            DSet.ReadXmlSchema("DSetPv.xsd")
        Else
            If File.Exists("DSetPv.xsd") Then
                DSet.ReadXmlSchema("DSetPv.xsd")
            Else
                DSet.ReadXmlSchema("D:\Proyectos .NET\Punto Venta .NET\Punto de Venta NET\Punto_Venta\Punto_Venta\DSetPv.xsd")
            End If
        End If
    End Sub

    Friend Function LlenarComboEvento(DTabla As DataTable) As ComboBox
        Dim Combo As New ComboBox
        ' The placeholder row is added to the caller's table itself. ToTable with distinct set to
        ' True drops duplicate rows, so repeated calls show a single placeholder.
        DTabla.Rows.Add("0", "SELECCIONAR EVENTO")
        Dim view As New DataView(DTabla, "", "EventoId", DataViewRowState.CurrentRows)
        Combo.DataSource = view.ToTable("DTEvento", True)
        Return Combo
    End Function

    Friend Function LlenarComboFuncion(DTabla As DataTable, EventoId As Integer) As ComboBox
        Dim Combo As New ComboBox
        Dim DrF() As DataRow
        ' Rows with EventoId 0 are deleted first so placeholders do not pile up across calls. The
        ' view shows only current rows, so deleted ones drop out, leaving the chosen event's
        ' functions plus the placeholder.
        DrF = DTabla.Select("EventoId='0'")
        For Each dr As DataRow In DrF
            dr.Delete()
        Next
        DTabla.Rows.Add("0", "0", "SELECCIONAR FUNCION", "", "", "", "")
        Dim view As New DataView(DTabla, "EventoId=" & EventoId & " OR EventoId=0", "EventoId", DataViewRowState.CurrentRows)
        Combo.DataSource = view
        Return Combo
    End Function

    Friend Sub CreateImage()
        Dim Texto As String, g As Graphics
        Dim aPen As Pen = New Pen(Color.Yellow)
        Dim aBackBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim aTextBrush As SolidBrush = New SolidBrush(Color.White)
        ' The background covers 200 by 50 pixels of a 300-wide bitmap. Six characters at 20-pixel
        ' steps start at x = 10 through x = 110.
        Dim aRectangle As Rectangle = New Rectangle(0, 0, 200, 50)
        Dim X As Integer = 0
        ' Captcha is cleared first; otherwise GetRandomText would return the old text unchanged.
        Captcha = ""
        Texto = GetRandomText()
        bitmap_temp = New Bitmap(300, 50, PixelFormat.Format32bppArgb)
        g = Graphics.FromImage(bitmap_temp)
        g.DrawRectangle(aPen, aRectangle)
        g.FillRectangle(aBackBrush, aRectangle)
        For i As Integer = 0 To Texto.Length - 1
            ' Random.Next excludes its upper bound, so font sizes run from 24 to 27 points.
            Using Fuente As New Font("Georgia", 10 + rand.Next(14, 18))
                g.DrawString(Texto(i).ToString(), Fuente, aTextBrush, New PointF(10 + X, 10))
            End Using
            X += 20
        Next
        DrawRandomLines(g)
        g.Dispose()
        aPen.Dispose()
        aBackBrush.Dispose()
        aTextBrush.Dispose()

    End Sub

    Friend Function GetRandomPoints() As Point()
        ' Each segment joins a point with coordinates in 10–149 to one with coordinates in 10–99.
        Dim Puntos(1) As Point
        Puntos(0) = New Point(rand.Next(10, 150), rand.Next(10, 150))
        Puntos(1) = New Point(rand.Next(10, 100), rand.Next(10, 100))
        Return Puntos
    End Function
    Friend Function GetRandomText() As String
        Dim builder As StringBuilder = New StringBuilder()
        Dim Caracteres As String
        ' New text is built only when Captcha is empty: six characters drawn from 36 letters and
        ' digits. The local Random shadows the module's rand.
        If String.IsNullOrEmpty(Captcha) Then
            Caracteres = "abcdefghijklmnopqrstuvwxyz1234567890"
            Dim rand As Random = New Random()
            For i As Integer = 0 To 5
                builder.Append(Caracteres(rand.Next(Caracteres.Length)))
            Next
            Captcha = builder.ToString()
        End If
        Return Captcha
    End Function

    Friend Sub DrawRandomLines(ByVal g As Graphics)
        Dim aLineBrush As New SolidBrush(Color.Green)
        ' Twenty 2-pixel green segments are drawn over the text.
        For i As Integer = 0 To 19
            Using Lapiz As New Pen(aLineBrush, 2)
                g.DrawLines(Lapiz, GetRandomPoints())
            End Using
        Next
        aLineBrush.Dispose()
    End Sub

End Module
