' Test helpers: show a dialog as the host does, act on the dialogs it opens, and answer its message
' boxes, keeping their texts.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices

Public Module Ayuda
    Public Const ApiKey1 As String = "TAQ1-7F3A9C"
    Public Const ApiKey2 As String = "TAQ2-51B0D4"
    Public ReadOnly Mensajes As New List(Of String)
    Private ReadOnly Pendientes As New Dictionary(Of Type, Action(Of Form))
    Private Limite As Date
    Private Fallo As Exception

    ''' <summary>Shows forma in a message loop of its own; accion runs once it is shown, then the form closes.
    ''' A window still open after 20 s is closed and noted in Mensajes, so that a test fails instead of hanging;
    ''' an exception of accion is thrown once the loop has ended, as one escaping the loop stops the next.</summary>
    Public Sub Mostrar(forma As Form, Optional accion As Action = Nothing)
        Mensajes.Clear()
        Limite = Date.Now.AddSeconds(20)
        Fallo = Nothing
        Using Vigia As New Timer With {.Interval = 50}
            AddHandler Vigia.Tick, AddressOf Vigilar
            AddHandler forma.Shown, Sub()
                                        Atrapar(accion)
                                        forma.Close()
                                    End Sub
            Vigia.Start()
            Application.Run(forma)
        End Using
        Pendientes.Clear()
        If Fallo IsNot Nothing Then ExceptionDispatchInfo.Capture(Fallo).Throw()
    End Sub

    Private Sub Atrapar(accion As Action)
        Try
            accion?.Invoke()
        Catch ex As Exception
            Fallo = ex
        End Try
    End Sub

    ''' <summary>When a form of type T opens, accion runs on it once.</summary>
    Public Sub AlAbrir(Of T As Form)(accion As Action(Of T))
        Pendientes(GetType(T)) = Sub(f) accion(DirectCast(f, T))
    End Sub

    Private Sub Vigilar(sender As Object, e As EventArgs)
        For Each Forma As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
            If Date.Now > Limite Then
                Mensajes.Add("SIGUE ABIERTA: " & Forma.Text)
                Forma.Close()
            ElseIf Forma.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(CStr(Forma.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Forma)))
                Forma.Close()
            ElseIf Pendientes.ContainsKey(Forma.GetType()) Then
                Dim Accion As Action(Of Form) = Pendientes(Forma.GetType())
                Pendientes.Remove(Forma.GetType())
                Forma.BeginInvoke(New Action(Sub() Atrapar(Sub() Accion(Forma))))
            End If
        Next
    End Sub

    ''' <summary>Lets the message loop run for the given time.</summary>
    Public Sub Esperar(milisegundos As Integer)
        Dim Fin As Date = Date.Now.AddMilliseconds(milisegundos)
        Do While Date.Now < Fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Function Ctl(Of T As Control)(forma As Control, nombre As String) As T
        Return DirectCast(forma.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as a user's action does.</summary>
    Public Sub Disparar(control As Control, metodo As String, e As EventArgs)
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>The example's data file, read with DSetPv.xsd as the host reads it.</summary>
    Public Function Datos() As DataSet
        Dim DSet As New DataSet
        DSet.ReadXmlSchema(Path.Combine(Application.StartupPath, "DSetPv.xsd"))
        DSet.ReadXml(Path.Combine(Application.StartupPath, "Datos.xml"), XmlReadMode.InferSchema)
        Return DSet
    End Function

    ''' <summary>The print file, emptied.</summary>
    Public Function Impresion() As String
        Dim Archivo As String = Path.Combine(Application.StartupPath, "Impresion.txt")
        File.Delete(Archivo)
        Return Archivo
    End Function
End Module
