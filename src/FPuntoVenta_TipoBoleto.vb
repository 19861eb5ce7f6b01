' Shows a ticket-type chooser and, for each event and show in the order grid, a group of discount
' radio buttons. It reports the choice back to the caller through the form's Tag,
' BAplicarDescuento.Tag and the TDescUsar table. The caller fills the public fields and may call
' setTipoBoleto before showing the form. The Shown handler builds the discount groups, arms the
' ticket-type radios and enables them from the Permisos JSON. Clicking a ticket type stores its
' name in Tag and closes at once, while the apply button checks coupon codes, fills TDescUsar and
' closes with the button's Tag set to 1.
Imports CLPuntoVenta.ModPuntoVenta
Public Class FPuntoVenta_TipoBoleto
    Dim tipoBoleto As String = ""
    ''' <summary>
    ''' Guards every ticket-type handler: while True they do nothing, so the form cannot close
    ''' before Shown has built the discount list and set this to False.
    ''' </summary>
    Dim isBandPrimero As Boolean = True
    ''' <summary>
    ''' JSON text of a DataTable whose first row holds one Boolean per permission column; it is
    ''' parsed in the Shown handler.
    ''' </summary>
    Public Permisos As String

    ''' <summary>
    ''' Order grid read by ObtenerEventosDesc; it must have Pedido_EventoId and Pedido_FuncionesId
    ''' cells.
    ''' </summary>
    Public DGVPedido As New DataGridView
    ''' <summary>
    ''' Discount catalogue filtered by event and show; the columns used are EventoId, FuncionesId,
    ''' DescuentosId, CuponesCod, DescuentosDes, DescuentosExis and DescuentosUso.
    ''' </summary>
    Public DTDesc As New DataTable
    ''' <summary>
    ''' Used only for the group box caption: EventoNom comes from this table and funcionesTexto from
    ''' DTFuncion.
    ''' </summary>
    Public DTEvento As DataTable
    Public DTFuncion As DataTable
    ''' <summary>
    ''' Output with one row of EventoId, FuncionesId and DescuentosId per chosen discount, filled by
    ''' the apply button; its columns are added in ObtenerEventosDesc, so that method must run only
    ''' once per instance.
    ''' </summary>
    Public TDescUsar As New DataTable

    Private WithEvents GBDescuentos As New GroupBox
    ''' <summary>
    ''' Holds the most recently created discount radio; every radio also gets RBDescuentos_Changed
    ''' through AddHandler.
    ''' </summary>
    Private WithEvents RBDescuentos As New RadioButton
    Private WithEvents TBCupon As New TextBox
    ''' <summary>
    ''' Top position for the next group box; it starts at 20 and grows by each group's height plus a
    ''' 10-pixel gap.
    ''' </summary>
    Dim fila = 20

    ''' <summary>
    ''' Row index of the order grid as text; when set, only that row's event and show get a discount
    ''' group, otherwise every row is used.
    ''' </summary>
    Public Indice As String = ""

    ''' <summary>
    ''' Preselects the radio for the given type and mirrors it in Tag, so closing without another
    ''' click returns the same type.
    ''' </summary>
    Public Sub setTipoBoleto(tboleto As String)
        isBandPrimero = True
        Select Case tboleto
            Case "NORMAL"
                RBNormal.Checked = True
                Me.Tag = "NORMAL"
            Case "RESERVADO"
                RBReservado.Checked = True
                Me.Tag = "RESERVADO"
            Case "CORTESIA"
                RBCortesia.Checked = True
                Me.Tag = "CORTESIA"
            Case "BOLETO DURO"
                RBBDuro.Checked = True
                Me.Tag = "BOLETO DURO"

            ' Any other value ends with none of the four radios checked and an empty Tag;
            ' RBExclusivo is not touched.
            Case Else
                Me.Tag = ""
                RBNormal.Checked = True
                RBNormal.Checked = False
                RBReservado.Checked = False
                RBCortesia.Checked = False
                RBBDuro.Checked = False
        End Select
    End Sub

    ''' <summary>
    ''' Each ticket-type handler returns its type through Tag and closes immediately; the caller
    ''' reads Tag after the form closes.
    ''' </summary>
    Private Sub RBNormal_Click(sender As Object, e As EventArgs) Handles RBNormal.Click
        If isBandPrimero = False Then
            Me.Tag = "NORMAL"
            Close()
        End If
    End Sub

    Private Sub RBReservado_Click(sender As Object, e As EventArgs) Handles RBReservado.Click
        If isBandPrimero = False Then
            Me.Tag = "RESERVADO"
            Close()
        End If
    End Sub

    Private Sub RBCortesia_Click(sender As Object, e As EventArgs) Handles RBCortesia.Click
        If isBandPrimero = False Then
            Me.Tag = "CORTESIA"
            Close()
        End If
    End Sub

    Private Sub RBBDuro_Click(sender As Object, e As EventArgs) Handles RBBDuro.Click
        If isBandPrimero = False Then
            Me.Tag = "BOLETO DURO"
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the others this runs on CheckedChanged, so once armed it fires both when RBExclusivo
    ''' is checked and when it is unchecked.
    ''' </summary>
    Private Sub RBExclusivo_CheckedChanged(sender As Object, e As EventArgs) Handles RBExclusivo.CheckedChanged
        If isBandPrimero = False Then
            Me.Tag = "EXCLUSIVO"
            Close()
        End If
    End Sub

    ''' <summary>
    ''' The discount list is built before clicks are allowed to close the form.
    ''' </summary>
    Private Sub FPuntoVenta_TipoBoleto_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ObtenerEventosDesc()

            ' 0 means no discounts were applied; only a successful apply sets 1, so closing by
            ' ticket type or BQuitar leaves 0.
            BAplicarDescuento.Tag = 0
            isBandPrimero = False

            ' If Permisos is empty or not a valid table, the exception skips the permission loop
            ' and the radios keep their designer state; clicks are already armed by then.
            Dim dtpermisos As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(Permisos)
            For i = 0 To dtpermisos.Columns.Count - 1
                Select Case dtpermisos.Columns(i).ToString
                    ' Both columns drive both RBCortesia and RBExclusivo, so when both are present
                    ' the later column in the table decides.
                    Case "CORTESIAS", "EXCLUSIVO"
                        If dtpermisos.Rows(0).Item(i) = False Then
                            RBCortesia.Enabled = False
                            RBExclusivo.Enabled = False
                        Else
                            RBCortesia.Enabled = True
                            RBExclusivo.Enabled = True
                        End If
                    Case "BOLETO DURO"
                        If dtpermisos.Rows(0).Item(i) = False Then
                            RBBDuro.Enabled = False
                        Else
                            RBBDuro.Enabled = True
                        End If
                    Case "RESERVACIONES"
                        If dtpermisos.Rows(0).Item(i) = False Then
                            RBReservado.Enabled = False
                        Else
                            RBReservado.Enabled = True
                        End If
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ObtenerEventosDesc()
        Try
            Dim DTEDId As New DataTable
            DTEDId.Columns.Add("EventoId")
            DTEDId.Columns.Add("FuncionesId")

            TDescUsar.Columns.Add("EventoId")
            TDescUsar.Columns.Add("FuncionesId")
            TDescUsar.Columns.Add("DescuentosId")

            If Not Indice = "" Then
                ' With Indice set, the same row is added once per grid row; the distinct step
                ' below collapses these to a single pair.
                For i = 0 To DGVPedido.Rows.Count - 1
                    DTEDId.Rows.Add(DGVPedido.Rows(CInt(Indice)).Cells("Pedido_EventoId").Value.ToString, DGVPedido.Rows(CInt(Indice)).Cells("Pedido_FuncionesId").Value.ToString)
                Next
            Else
                For i = 0 To DGVPedido.Rows.Count - 1
                    DTEDId.Rows.Add(DGVPedido.Rows(i).Cells("Pedido_EventoId").Value.ToString, DGVPedido.Rows(i).Cells("Pedido_FuncionesId").Value.ToString)
                Next
            End If

            ' Passing True keeps one row per EventoId and FuncionesId pair, so two tickets for the
            ' same show give one group box.
            DTEDId = DTEDId.DefaultView.ToTable(True, "EventoId", "FuncionesId")

            If DTEDId.Rows.Count > 0 Then
                Dim Registros() As DataRow = DTEDId.Select
                For filas As Integer = 0 To Registros.Length - 1
                    AgregarGBDescuento(Registros(filas).Item("EventoId"), Registros(filas).Item("FuncionesId"))
                Next
            End If
            ' These two assignments act on the group box currently in the field, the last one
            ' built by AgregarGBDescuento (or the unattached initial instance if none was built),
            ' giving it a Left of 20.
            GBDescuentos.Name = 0
            GBDescuentos.Left = 20

            ' A hidden, empty group box is placed after the last group; the handlers find no
            ' radios in it, and its Tag of Nothing leaves both ids empty in ObtenerEventoId.
            GBDescuentos = New GroupBox
            GBDescuentos.Top = fila
            GBDescuentos.Text = "Temporal"
            GBDescuentos.Height = 100
            GBDescuentos.Width = 350
            GBDescuentos.Visible = False
            PDescuento.Controls.Add(GBDescuentos)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds one group box for an event and show, with one radio per applicable discount, and
    ''' moves fila below it; does nothing when no discount applies.
    ''' </summary>
    Private Sub AgregarGBDescuento(EventoId As String, FuncionesId As String)
        Try
            Dim EventoNom As String = ""
            Dim FuncionNom As String = ""

            ' A FuncionesId of '0' in the catalogue matches every show of the event; rows come
            ' sorted by DescuentosId, which sets the radio order.
            Dim Des_Registros() As DataRow = DTDesc.Select("EventoId='" & EventoId & "' AND (FuncionesId='0' OR FuncionesId='" & FuncionesId & "')", "DescuentosId")
            If Des_Registros.Length > 0 Then
                Dim Evento_Registros() As DataRow = DTEvento.Select("EventoId='" & EventoId & "'")
                Dim Funcion_Registros() As DataRow = DTFuncion.Select("EventoId='" & EventoId & "' AND FuncionesId='" & FuncionesId & "'")

                ' Only the first event row gives the name, while the function loop keeps the last
                ' matching row.
                For Each FilaEvento As DataRow In Evento_Registros
                    EventoNom = FilaEvento.Item("EventoNom")
                    Exit For
                Next
                For Each FilaFuncion As DataRow In Funcion_Registros
                    FuncionNom = FilaFuncion.Item("funcionesTexto")
                Next

                ' Name and Left land on the group box from the previous call before the field is
                ' replaced; the new box gets its Left of 20 from the next call or from
                ' ObtenerEventosDesc.
                GBDescuentos.Name = EventoId
                GBDescuentos.Left = 20

                GBDescuentos = New GroupBox
                GBDescuentos.Top = fila
                GBDescuentos.Text = EventoNom & " - " & FuncionNom
                ' This Tag is the only link back to the ids; ObtenerEventoId splits it, for
                ' example 12-3 into event 12 and show 3.
                GBDescuentos.Tag = EventoId & "-" & FuncionesId

                ' Height starts at 30 and grows by 30 per radio, so two discounts give 90, with
                ' radios at Top 20 and 50.
                GBDescuentos.Height = 30
                GBDescuentos.Width = 450
                GBDescuentos.Visible = True
                PDescuento.Controls.Add(GBDescuentos)

                Dim topRB As Integer = 20
                For Each FilaDescuento As DataRow In Des_Registros
                    RBDescuentos = New RadioButton
                    RBDescuentos.Left = 10
                    ' The radio's Name carries DescuentosId, which the apply button copies into
                    ' TDescUsar.
                    RBDescuentos.Name = FilaDescuento.Item("DescuentosId")
                    RBDescuentos.Tag = EventoId

                    ' A non-empty coupon code marks a coupon discount; the Cupón prefix in the
                    ' caption is how the handlers recognise it later.
                    If FilaDescuento.Item("CuponesCod") <> "" Then
                        ' DescuentosExis of 0 shows Disponible with no count; otherwise the count
                        ' is existence minus use, for example 10 and 3 give Disponibles 7, since
                        ' subtraction binds tighter than &.
                        RBDescuentos.Text = "Cupón: " & FilaDescuento.Item("DescuentosDes") & IIf(FilaDescuento.Item("DescuentosExis") = 0, " Disponible", " Disponibles " & CInt(FilaDescuento.Item("DescuentosExis")) - CInt(FilaDescuento.Item("DescuentosUso")))
                        RBDescuentos.Width = 350
                    Else
                        RBDescuentos.Text = FilaDescuento.Item("DescuentosDes") & IIf(FilaDescuento.Item("DescuentosExis") = 0, " Disponible", " Disponibles " & CInt(FilaDescuento.Item("DescuentosExis")) - CInt(FilaDescuento.Item("DescuentosUso")))
                    End If

                    RBDescuentos.Top = topRB


                    If FilaDescuento.Item("CuponesCod") <> "" Then
                        ' Coupon radios end up 400 plus the caption length wide; a 40-character
                        ' caption gives 440.
                        RBDescuentos.Width = RBDescuentos.Width + RBDescuentos.Text.Length + 50
                    Else
                        RBDescuentos.Width = 300
                    End If

                    RBDescuentos.Visible = True

                    AddHandler RBDescuentos.CheckedChanged, AddressOf RBDescuentos_Changed

                    GBDescuentos.Height = GBDescuentos.Height + 30
                    GBDescuentos.Controls.Add(RBDescuentos)

                    If FilaDescuento.Item("CuponesCod") <> "" Then
                        ' The code box is a child of the radio, not of the group, so it does not
                        ' join the radio group; its Name is the expected code and its Tag the
                        ' DescuentosId that matches it to its radio.
                        TBCupon = New TextBox
                        TBCupon.Left = TBCupon.Left + 300
                        TBCupon.Name = FilaDescuento.Item("CuponesCod")
                        TBCupon.Tag = CInt(FilaDescuento.Item("DescuentosId"))
                        TBCupon.Visible = True
                        ' Stays disabled until RBDescuentos_Changed enables it for its checked
                        ' radio.
                        TBCupon.Enabled = False

                        TBCupon.MaxLength = 50
                        ' Upper-casing means typed text can only match a code whose letters are
                        ' upper case.
                        TBCupon.CharacterCasing = CharacterCasing.Upper

                        AddHandler TBCupon.KeyUp, AddressOf TBCupon_KeyUp

                        RBDescuentos.Controls.Add(TBCupon)
                    End If

                    topRB = topRB + 30
                Next

                ' The next group starts 10 pixels below this one; with fila at 20 and a height of
                ' 90 it becomes 120.
                fila = fila + GBDescuentos.Height + 10
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching TDescUsar or BAplicarDescuento.Tag, so the caller sees the state
    ''' left by Shown.
    ''' </summary>
    Private Sub BQuitar_Click(sender As Object, e As EventArgs) Handles BQuitar.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BAplicarDescuento_Click(sender As Object, e As EventArgs) Handles BAplicarDescuento.Click
        Try
            ' Cleared on each press so rows from an earlier rejected attempt are not kept.
            TDescUsar.Rows.Clear()

            Dim EventoId As String = ""
            Dim FuncionesId As String = ""

            Dim DescAplicados As Boolean = True
            ' PDescuento is found only as a direct child of the form; each of its group boxes
            ' yields the ids for its radios.
            For Each Pcontrol As Control In Me.Controls
                If Pcontrol.Name = "PDescuento" Then
                    For Each Gcontrol As Control In Pcontrol.Controls
                        ObtenerEventoId(Gcontrol.Tag, EventoId, FuncionesId)
                        For Each Cncontrol As Control In Gcontrol.Controls
                            ' Coupon radios are recognised by Cupón in their caption; their
                            ' discount is added only when the typed text equals the text box Name,
                            ' which is the coupon code.
                            If Not InStr(Cncontrol.Text, "Cupón") = 0 Then
                                For Each Ccncontrol As Control In Cncontrol.Controls
                                    If TypeOf Ccncontrol Is TextBox Then
                                        If DirectCast(Cncontrol, RadioButton).Checked = True Then
                                            If Ccncontrol.Name = Ccncontrol.Text Then
                                                TDescUsar.Rows.Add(EventoId, FuncionesId, Cncontrol.Name)
                                            Else
                                                CLGeneral.MensajeCritico("El codigo Introducido para el Evento y Funcion " & Gcontrol.Text & " no es correcto", Me.Text)
                                                ' Scanning continues after a wrong code so that
                                                ' every bad group is reported, but the form stays
                                                ' open.
                                                DescAplicados = False
                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                ' Radios inside one group box are mutually exclusive, so each
                                ' event and show gives at most one row.
                                If DirectCast(Cncontrol, RadioButton).Checked = True Then
                                    TDescUsar.Rows.Add(EventoId, FuncionesId, Cncontrol.Name)
                                End If
                            End If
                        Next
                    Next
                End If
            Next

            If DescAplicados = True Then
                ' 1 tells the caller that TDescUsar now holds the applied discounts.
                BAplicarDescuento.Tag = 1
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When a discount is checked, enables the code box of the checked coupon radio whose Tag
    ''' matches that DescuentosId, and disables and clears the box of every unchecked coupon radio
    ''' in all groups.
    ''' </summary>
    Private Sub RBDescuentos_Changed(sender As Object, e As EventArgs) Handles RBDescuentos.CheckedChanged
        Try

            If DirectCast(sender, RadioButton).Checked = True Then
                Dim DescuentosNombre As String = DirectCast(sender, RadioButton).Name()
                For Each Pcontrol As Control In Me.Controls
                    If Pcontrol.Name = "PDescuento" Then
                        For Each Gcontrol As Control In Pcontrol.Controls
                            For Each Cncontrol As Control In Gcontrol.Controls
                                If Not InStr(Cncontrol.Text, "Cupón") = 0 Then
                                    For Each Ccncontrol As Control In Cncontrol.Controls
                                        If TypeOf Ccncontrol Is TextBox Then
                                            If DirectCast(Cncontrol, RadioButton).Checked = True Then
                                                ' Tag holds an Integer and is compared with the Name
                                                ' string through late binding, so 7 matches "7".
                                                If Ccncontrol.Tag = DescuentosNombre.ToString Then
                                                    Ccncontrol.Enabled = True
                                                    Exit For
                                                End If
                                            Else
                                                ' Clearing the text means a coupon code must be
                                                ' typed again after its radio is rechecked.
                                                Ccncontrol.Enabled = False
                                                Ccncontrol.Text = ""
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        Next
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TBCupon_KeyUp(sender As Object, e As KeyEventArgs) Handles TBCupon.KeyUp
        Try
            If Char.IsLetter(ChrW(e.KeyCode)) Or Char.IsNumber(ChrW(e.KeyCode)) Then
                If DirectCast(sender, TextBox).Name = DirectCast(sender, TextBox).Text Then

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting Handled to False lets the character reach the text box; no character is both a
    ''' letter and a digit, so this branch runs for every key.
    ''' </summary>
    Private Sub TBCupon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBCupon.KeyPress
        Try
            If Not Char.IsLetter(e.KeyChar) Or Not Char.IsNumber(e.KeyChar) Then
                e.Handled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Splits a group Tag such as 12-3: digits before the first non-digit go to EventoId and later
    ''' digits go to FuncionesId, giving 12 and 3.
    ''' </summary>
    Private Sub ObtenerEventoId(Cadena As String, ByRef EventoId As String, ByRef FuncionesId As String)
        Try
            Dim isInt As Boolean = False
            EventoId = ""
            FuncionesId = ""
            ' A Cadena of Nothing, as from the hidden group, throws here and is caught, leaving
            ' both ids empty.
            For i = 0 To Cadena.Length - 1
                If Char.IsNumber(Cadena(i)) = True And isInt = False Then
                    EventoId = EventoId & Cadena(i)
                Else
                    If Char.IsNumber(Cadena(i)) = True And isInt = True Then
                        FuncionesId = FuncionesId & Cadena(i)
                    End If
                    isInt = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
