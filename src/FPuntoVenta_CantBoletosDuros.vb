' Shows how many "boletos duros" exist per zone for the chosen event and function, with their
' total. The event combo is filled from the shared DataSet when the form loads, and picking an
' event filters the functions offered. Committing a function builds a request from the API key and
' both ids, serializes it to JSON, encrypts it with Key, calls the web service, decrypts and
' parses the reply, and then fills the grid. A loading dialog runs on a background worker for the
' whole call, and DetenerCargando closes it on every path.
Imports System.ComponentModel
Imports Newtonsoft

Public Class FPuntoVenta_CantBoletosDuros
    Dim ApikeyUser As String
    Dim cnBolDataSet As DataSet
    Dim txtCargando As String
    Dim Cargando As New CLCargando.FCargando
    ''' <summary>
    ''' Its columns are added only in Load, so rows can be added only after the form has loaded.
    ''' </summary>
    Dim DTBoletosDuros As New DataTable("BoletosDuros")
    Public Sub New(ApikeyParam As String, dataSetparam As DataSet)

        ' This call is required by the designer.
        InitializeComponent()
        ApikeyUser = ApikeyParam
        cnBolDataSet = dataSetparam
        CargarKey()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FPuntoVenta_CantBoletosDuros_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'llenar combobox
        CBEvento.DataSource = cnBolDataSet.Tables("DTEvento")
        CBEvento.DisplayMember = "EventoNom"
        CBEvento.ValueMember = "EventoId"

        DTBoletosDuros.Columns.Add("Descripcion")
        DTBoletosDuros.Columns.Add("NBoletos")

    End Sub

    Private Sub CBFuncion_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CBFuncion.SelectionChangeCommitted

        ' Both selected values are converted implicitly to the Integer parameters.
        SubNBoletosDuros(CBEvento.SelectedValue, CBFuncion.SelectedValue)

    End Sub

    Private Sub BWCarga_DoWork(sender As Object, e As DoWorkEventArgs) Handles BWCarga.DoWork

        Try

            ' Lets the dialog created on the worker thread be touched from the UI thread without
            ' cross-thread exceptions.
            Control.CheckForIllegalCrossThreadCalls = False
            Cargando = New CLCargando.FCargando With {
                .Texto = txtCargando
            }
            ' ShowDialog blocks the worker until the dialog is closed, so BWCarga stays busy for
            ' as long as the dialog is shown.
            Cargando.ShowDialog()
        Catch ex As Exception
            DetenerCargando()
            ProcesoError(Me, "Error en cargar la información: " + ex.Message)
        End Try

    End Sub

    Private Sub SubNBoletosDuros(EventoId As Integer, FuncionId As Integer)

        Try
            Dim Peticion As CLJSon.PeticionCantBoletosDuros
            Peticion = New CLJSon.PeticionCantBoletosDuros
            Peticion.key = ApikeyUser
            Peticion.EventoId = EventoId
            Peticion.FuncionId = FuncionId

            Dim CantTotal As Integer = 0
            IniciarCargando("Cargando Datos del Servidor")
            ' Rows are cleared before the request, so a failed call or a non-zero codigo leaves
            ' the grid empty while lbl_total keeps its old value.
            DTBoletosDuros.Rows.Clear()

            Dim JsonPeticion As String = Newtonsoft.Json.JsonConvert.SerializeObject(Peticion)
            Dim JsonEncriptado As String = Cifrar.Encriptar_AES(JsonPeticion, Key)
            Dim respuesta As Newtonsoft.Json.Linq.JObject = nBoletosDuros(JsonEncriptado)
            ' Only codigo 0 fills the grid, and VB compares the string to the number numerically.
            ' Any other code skips the table silently.
            If respuesta("codigo").ToString = 0 Then
                Dim ArrBoletosDuros As Newtonsoft.Json.Linq.JArray = respuesta("respuesta")("BoletosDuros")
                For Each item As Newtonsoft.Json.Linq.JObject In ArrBoletosDuros
                    ' Running sum, for example zones with Cantidad 5 and 3 give lbl_total 8.
                    CantTotal = CantTotal + CInt(item("Cantidad"))

                    DTBoletosDuros.Rows.Add(item("Zona"), item("Cantidad"))

                Next

                DVNBoletos.DataSource = DTBoletosDuros
                lbl_total.Text = CantTotal
            End If
            DetenerCargando()
        Catch ex As Exception
            DetenerCargando()
            ProcesoError(Me, "Error en cargar la información: " + ex.Message)
        End Try

    End Sub
    Private Sub IniciarCargando(Texto As String)
        Try
            'inyectar el mensaje

            txtCargando = Texto
            BWCarga.RunWorkerAsync()
            ' Waits until the worker shows its dialog and its window exists, so that DetenerCargando
            ' closes that one (Close on a dialog with no window yet does not close it).
            Do While BWCarga.IsBusy AndAlso Not (Cargando.Visible AndAlso Cargando.IsHandleCreated)
                Application.DoEvents()
            Loop

        Catch ex As Exception


        End Try
    End Sub
    Private Sub DetenerCargando()

        Try

            ' Errors are swallowed, so closing a dialog that is already closed does no harm.
            Cargando.Close()
        Catch ex As Exception

        End Try

    End Sub
    Private Function nBoletosDuros(json As String) As Newtonsoft.Json.Linq.JObject
        Dim response As String = ModPuntoVenta.WSAutenticacion.WebService.getCantidadBoletosDuros(json)
        ' The reply is decrypted with the same Key used for the request before being parsed as a
        ' JSON object.
        Dim Respuesta As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(Cifrar.Desencriptar_AES(response, Key))
        Return Respuesta
    End Function

    Private Sub btn_cerrar_Click(sender As Object, e As EventArgs) Handles btn_cerrar.Click
        Me.Close()
    End Sub

    Private Sub CBEvento_ListBoxSelectedChanged(sender As Object, e As System.EventArgs) Handles CBEvento.ListBoxSelectedChanged
        ' For event 7 the filter is "EventoId=7 OR EventoId=0", so rows with EventoId 0 are
        ' offered for every event, and the sort puts them first.
        Dim FuncionView As New DataView(cnBolDataSet.Tables("DTFuncion"), "EventoId=" & CBEvento.SelectedValue & " OR EventoId=0", "EventoId", Global.System.Data.DataViewRowState.CurrentRows)
        'llenar combobox
        CBFuncion.DataSource = FuncionView
        CBFuncion.DisplayMember = "FuncionesTexto"
        CBFuncion.ValueMember = "FuncionesId"
    End Sub

    Private Sub CBEvento_ListboxKeyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBEvento.ListboxKeyup
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter reapplies the function filter only when an event is selected.
            If Not (CBEvento.SelectedValue = Nothing) Then
                CBEvento_ListBoxSelectedChanged(sender, e)
            End If
        End If
    End Sub

End Class
