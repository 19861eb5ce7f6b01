Imports System.Reflection
Imports CLPuntoVenta

''' <summary>
''' These tests drive the cancellation dialogs through Ayuda.Mostrar, which gathers every message
''' box text into Mensajes.
''' </summary>
Public Class CancelacionesTests
    ''' <summary>
    ''' Leaving codigo as Nothing leaves TBCaptcha untouched, while "" empties it.
    ''' </summary>
    Private Shared Sub Entrar(forma As FCancelaciones_PasswordAdmin, password As String, Optional codigo As String = Nothing)
        Ctl(Of TextBox)(forma, "TBPassword").Text = password
        If codigo IsNot Nothing Then Ctl(Of TextBox)(forma, "TBCaptcha").Text = codigo
        Ctl(Of Button)(forma, "BIniciarSesion").PerformClick()
    End Sub

    <Fact>
    Public Sub LaContraseñaCorrectaAbreElListadoDeVentas()
        Dim Password As New FCancelaciones_PasswordAdmin With {.ApiKey = ApiKey2}
        Dim Titulo As String = "", Clave As String = ""
        ' The listing that a good password opens is recorded and closed right away, which lets
        ' Mostrar's loop end.
        AlAbrir(Of FCancelaciones_ListadoVentas)(Sub(f)
                                                     Titulo = f.Text
                                                     Clave = f.LApiKey.Text
                                                     f.Close()
                                                 End Sub)
        Mostrar(Password, Sub() Entrar(Password, "Admin.2027"))
        Assert.Equal("PRUEBA - CANCELACION DE VENTAS", Password.Text)
        Assert.Equal("PRUEBA - Cancelar Boletos", Titulo)
        Assert.Equal(ApiKey2, Clave)
        ' A successful entry shows no message box at all.
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub VaciosFallosYCodigoDeVerificacion()
        Dim Password As New FCancelaciones_PasswordAdmin With {.ApiKey = ApiKey1}
        Dim Panel As New List(Of Boolean), Imagenes As New List(Of Object), Abierto As Boolean
        AlAbrir(Of FCancelaciones_ListadoVentas)(Sub(f)
                                                     Abierto = True
                                                     f.Close()
                                                 End Sub)
        Mostrar(Password, Sub()
                              Dim PCaptcha = Ctl(Of Panel)(Password, "PCaptcha")
                              Entrar(Password, "")
                              ' The panel state is recorded before each of the five wrong
                              ' passwords and once after them. The expected five False and one
                              ' True mean the empty password counts for nothing, and PCaptcha
                              ' appears only after the fifth wrong one.
                              For i = 1 To 5
                                  Panel.Add(PCaptcha.Visible)
                                  Entrar(Password, "Malo" & i)
                              Next
                              Panel.Add(PCaptcha.Visible)
                              ' Once the panel is shown, each field is checked on its own. An
                              ' empty code, an empty password and a wrong code each give their own
                              ' message, in that order.
                              Entrar(Password, "Admin.2027", "")
                              Entrar(Password, "", "abc")
                              Entrar(Password, "Admin.2027", "zzzzzzz")
                              Imagenes.Add(Ctl(Of PictureBox)(Password, "PBCaptcha").Image)
                              Ctl(Of Button)(Password, "BNuevoCodigo").PerformClick()
                              Imagenes.Add(Ctl(Of PictureBox)(Password, "PBCaptcha").Image)
                              ' The current code is read by reflection from the private Shared
                              ' field Captcha of ModPuntoVenta. That lets the last attempt pass
                              ' and open the listing.
                              Dim Captcha = GetType(FCancelaciones_PasswordAdmin).Assembly.GetType("CLPuntoVenta.ModPuntoVenta").GetField("Captcha", BindingFlags.NonPublic Or BindingFlags.Static)
                              Entrar(Password, "Admin.2027", CStr(Captcha.GetValue(Nothing)))
                          End Sub)
        ' The expected sequence is one empty-password message, five wrong-password messages, then
        ' the three code-phase messages. The successful last attempt adds none.
        Assert.Equal({"EL PASSWORD NO PUEDE QUEDAR VACIO"}.Concat(Enumerable.Repeat("LA CONTRASEÑA DE ADMINISTRADOR ES INCORRECTA", 5)).
                     Concat({"EL CÓDIGO DE VERIFICACIÓN NO PUEDE QUEDAR VACIO", "EL PASSWORD NO PUEDE QUEDAR VACIO", "EL CÓDIGO DE VERIFICACIÓN ES INCORRECTO"}), Mensajes)
        Assert.Equal({False, False, False, False, False, True}, Panel)
        Assert.NotNull(Imagenes(0))
        Assert.NotSame(Imagenes(0), Imagenes(1))
        Assert.True(Abierto)
    End Sub

    <Fact>
    Public Sub CancelaLosBoletosMarcados()
        Dim Antes As New List(Of String), Despues As New List(Of String), Recarga As New List(Of String)
        ' Each grid row is identified as VentasId-LugaresId.
        Dim Boletos = Function(f As Form) Ctl(Of DataGridView)(f, "DGVVentas").Rows.Cast(Of DataGridViewRow).
            Select(Function(r) r.Cells("VentasId").Value.ToString & "-" & r.Cells("LugaresId").Value.ToString).ToList()
        Dim Listado As New FCancelaciones_ListadoVentas
        Listado.LApiKey.Text = ApiKey2
        Mostrar(Listado, Sub()
                             Dim Grid = Ctl(Of DataGridView)(Listado, "DGVVentas")
                             Antes.AddRange(Boletos(Listado))
                             ' The first click cancels these two rows. The second click, with
                             ' nothing left checked, produces the only message.
                             Grid.Rows(0).Cells("Cancelar").Value = True
                             Grid.Rows(1).Cells("Cancelar").Value = True
                             Ctl(Of Button)(Listado, "BCancelar").PerformClick()
                             Despues.AddRange(Boletos(Listado))
                             Ctl(Of Button)(Listado, "BCancelar").PerformClick()
                         End Sub)
        Assert.Equal({"No hay boletos seleccionados"}, Mensajes)
        Dim Otro As New FCancelaciones_ListadoVentas
        Otro.LApiKey.Text = ApiKey2
        Mostrar(Otro, Sub() Recarga.AddRange(Boletos(Otro)))
        ' ApiKey2 starts with three sales. After two are cancelled only the third remains. A new
        ' form that reloads from the service sees that same one, so the cancellations carry over
        ' between forms.
        Assert.Equal(3, Antes.Count)
        Assert.Equal(Antes.Skip(2), Despues)
        Assert.Equal(Despues, Recarga)
    End Sub
End Class
