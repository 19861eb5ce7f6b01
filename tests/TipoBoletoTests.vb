Imports CLPuntoVenta

Public Class TipoBoletoTests
    ''' <summary>
    ''' Recreates the order context in a fixed order: it copies the DTPedido lines into two added
    ''' grid columns, assigns the lookup tables and permissions, and only then calls
    ''' setTipoBoleto(""). AllowUserToAddRows is turned off so the grid holds no blank new-row.
    ''' </summary>
    Private Shared Function Forma(permisos As String) As FPuntoVenta_TipoBoleto
        Dim DSet As DataSet = Datos()
        Dim TipoBoleto As New FPuntoVenta_TipoBoleto
        TipoBoleto.DGVPedido.AllowUserToAddRows = False
        TipoBoleto.DGVPedido.Columns.Add("Pedido_EventoId", "Evento")
        TipoBoleto.DGVPedido.Columns.Add("Pedido_FuncionesId", "Funcion")
        For Each Linea As DataRow In DSet.Tables("DTPedido").Rows
            TipoBoleto.DGVPedido.Rows.Add(Linea("Pedido_EventoId"), Linea("Pedido_FuncionesId"))
        Next
        TipoBoleto.DTDesc = DSet.Tables("DTDesc")
        TipoBoleto.DTEvento = DSet.Tables("DTEvento")
        TipoBoleto.DTFuncion = DSet.Tables("DTFuncion")
        TipoBoleto.Permisos = permisos
        TipoBoleto.setTipoBoleto("")
        Return TipoBoleto
    End Function

    ''' <summary>
    ''' Joins each TDescUsar row's fields with "-", so a row holding 2, 201 and 22 reads "2-201-22".
    ''' </summary>
    Private Shared Function Descuentos(forma As FPuntoVenta_TipoBoleto) As String()
        Return forma.TDescUsar.Rows.Cast(Of DataRow).Select(Function(r) String.Join("-", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub ElegirUnTipoLoDevuelveYCierra()
        Dim TipoBoleto = Forma("[{""RESERVACIONES"": true}]")
        Dim Visible As Boolean
        Mostrar(TipoBoleto, Sub()
                                ' Choosing a type must hide the form, leave "RESERVADO" in its Tag
                                ' and leave 0 in BAplicarDescuento.Tag, meaning no discount was
                                ' applied.
                                Ctl(Of RadioButton)(TipoBoleto, "RBReservado").PerformClick()
                                Visible = TipoBoleto.Visible
                            End Sub)
        Assert.False(Visible)
        Assert.Equal("RESERVADO", TipoBoleto.Tag)
        Assert.Equal(0, TipoBoleto.BAplicarDescuento.Tag)
    End Sub

    <Fact>
    Public Sub LosPermisosHabilitanLosTipos()
        ' Only BOLETO DURO is granted here. RBNormal is expected enabled regardless, and
        ' RBExclusivo is expected disabled even though the JSON does not mention it.
        Dim TipoBoleto = Forma("[{""CORTESIAS"": false, ""BOLETO DURO"": true, ""RESERVACIONES"": false}]")
        Dim Habilitados As New List(Of Boolean)
        Mostrar(TipoBoleto, Sub()
                                For Each Nombre In {"RBNormal", "RBReservado", "RBCortesia", "RBExclusivo", "RBBDuro"}
                                    Habilitados.Add(Ctl(Of RadioButton)(TipoBoleto, Nombre).Enabled)
                                Next
                            End Sub)
        Assert.Equal({True, False, False, False, True}, Habilitados)
    End Sub

    <Fact>
    Public Sub AplicaLosDescuentosYElCuponPideSuCodigo()
        ' "[{}]" grants no permission; this test exercises only the discount panel.
        Dim TipoBoleto = Forma("[{}]")
        Dim Grupos As New List(Of String), Conteo As New List(Of Integer), Primero As String() = Nothing, Abierta As Boolean
        Mostrar(TipoBoleto, Sub()
                                ' Only visible group boxes count. One is expected per order line,
                                ' titled "event - function".
                                Grupos.AddRange(Ctl(Of Panel)(TipoBoleto, "PDescuento").Controls.OfType(Of GroupBox).Where(Function(g) g.Visible).Select(Function(g) g.Text))
                                ' The radio buttons are found by their numeric names. The chosen
                                ' name reappears as the last field of the row it adds to
                                ' TDescUsar.
                                Dim Cupon = Ctl(Of RadioButton)(TipoBoleto, "13"), Cupon2 = Ctl(Of RadioButton)(TipoBoleto, "22"), Dos = Ctl(Of RadioButton)(TipoBoleto, "21")
                                Cupon.Checked = True
                                Cupon2.Checked = True
                                ' Each coupon radio holds its own code TextBox.
                                Dim Codigo = Cupon.Controls.OfType(Of TextBox).Single()
                                Codigo.Text = "PREVENTA"
                                Cupon2.Controls.OfType(Of TextBox).Single().Text = "TEATRO27"
                                ' On the first apply, "PREVENTA" is rejected for the concert
                                ' group. This raises one message and keeps the form open, and only
                                ' the teatro row "2-201-22" is kept.
                                TipoBoleto.BAplicarDescuento.PerformClick()
                                Primero = Descuentos(TipoBoleto)
                                Abierta = TipoBoleto.Visible
                                ' On the second pass, the teatro group is switched to "21" and the
                                ' concert code is corrected. TDescUsar is rebuilt rather than
                                ' appended to, so "2-201-22" disappears, and the Tag becomes 1.
                                Dos.Checked = True
                                Codigo.Text = "PREVENTA27"
                                TipoBoleto.BAplicarDescuento.PerformClick()
                            End Sub)
        Assert.Equal({"CONCIERTO SINFONICO DE AÑO NUEVO - SAB 20/02/2027 20:00", "TEATRO: LA VIDA ES SUEÑO - VIE 05/03/2027 19:30"}, Grupos)
        ' Mensajes holds only the first apply's error, which proves the second apply raised none.
        Assert.Equal({"El codigo Introducido para el Evento y Funcion CONCIERTO SINFONICO DE AÑO NUEVO - SAB 20/02/2027 20:00 no es correcto"}, Mensajes)
        Assert.True(Abierta)
        Assert.Equal({"2-201-22"}, Primero)
        Assert.Equal({"1-101-13", "2-201-21"}, Descuentos(TipoBoleto))
        Assert.Equal(1, TipoBoleto.BAplicarDescuento.Tag)
    End Sub
End Class
