Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' code on one thread with a message loop, as the program runs: My.Forms keeps
''' its default form instances per thread, and a modal dialog is answered by a timer on that loop.
''' </summary>
Module Ui
    Private Puerta As Control
    Private ReadOnly Pasos As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private FalloRespuesta As Exception
    Private Atascado As Boolean

    Public Sub Run(ByVal Accion As Action)
        If Atascado Then Throw New InvalidOperationException("Una prueba anterior dejó el hilo esperando una ventana")
        If Puerta Is Nothing Then
            Dim Lista As New ManualResetEvent(False)
            Dim Hilo As New Thread(Sub() Bucle(Lista))
            Hilo.SetApartmentState(ApartmentState.STA)
            Hilo.IsBackground = True
            Hilo.Start()
            Lista.WaitOne()
        End If
        Dim Fallo As Exception = Nothing
        Dim Fin As IAsyncResult = Puerta.BeginInvoke(New MethodInvoker(
            Sub()
                Pasos.Clear()
                FalloRespuesta = Nothing
                Try
                    Accion()
                    If FalloRespuesta IsNot Nothing Then Fallo = FalloRespuesta
                    If Fallo Is Nothing AndAlso Pasos.Count > 0 Then Fallo = New Exception("No se mostró la ventana " & Pasos(0).Key)
                Catch ex As Exception
                    Fallo = ex
                End Try
            End Sub))
        If Not Fin.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(3)) Then
            Atascado = True
            Throw New TimeoutException("La prueba quedó esperando una ventana")
        End If
        If Fallo IsNot Nothing Then ExceptionDispatchInfo.Capture(Fallo).Throw()
    End Sub

    Private Sub Bucle(ByVal Lista As ManualResetEvent)
        Puerta = New Control()
        Dim h As IntPtr = Puerta.Handle
        Dim Reloj As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Reloj.Tick, AddressOf Revisar
        Reloj.Start()
        Lista.Set()
        Application.Run()
    End Sub

    ''' <summary>
    ''' Queues an answer: when a window titled Titulo shows, Accion gets it. Answers go in order. A
    ''' failing answer closes its window and fails the test.
    ''' </summary>
    Public Sub Responder(ByVal Titulo As String, ByVal Accion As Action(Of Form))
        Pasos.Add(New KeyValuePair(Of String, Action(Of Form))(Titulo, Accion))
    End Sub

    Private Sub Revisar(ByVal sender As Object, ByVal e As EventArgs)
        If Pasos.Count = 0 Then Exit Sub
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Text = Pasos(0).Key Then
                Dim Accion As Action(Of Form) = Pasos(0).Value
                Pasos.RemoveAt(0)
                Puerta.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            Accion(f)
                        Catch ex As Exception
                            If FalloRespuesta Is Nothing Then FalloRespuesta = ex
                            f.Close()
                        End Try
                    End Sub))
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Types Texto into an InputBox and presses OK.</summary>
    Public Sub Teclear(ByVal Titulo As String, ByVal Texto As String)
        Responder(Titulo, Sub(f)
                              Hallar(Of TextBox)(f).Text = Texto
                              Hallar(Of Button)(f, "OK").PerformClick()
                          End Sub)
    End Sub

    Public Sub Pulsar(ByVal Titulo As String, ByVal Boton As String)
        Responder(Titulo, Sub(f) Hallar(Of Button)(f, Boton).PerformClick())
    End Sub

    ''' <summary>Answers a message box that must say Texto.</summary>
    Public Sub Avisa(ByVal Titulo As String, ByVal Texto As String)
        Responder(Titulo, Sub(f)
                              Dim Dicho As String = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                              Hallar(Of Button)(f, "OK").PerformClick()
                              Assert.Contains(Texto, Dicho)
                          End Sub)
    End Sub

    ''' <summary>Answers a file dialog with a path and its Open or Save button.</summary>
    Public Sub Archivo(ByVal Titulo As String, ByVal Ruta As String, ByVal Boton As String)
        Responder(Titulo, Sub(f)
                              For Each c As ComboBox In f.Controls.OfType(Of ComboBox)()
                                  If c.DropDownStyle = ComboBoxStyle.DropDown Then c.Text = Ruta
                              Next
                              Hallar(Of Button)(f, Boton).PerformClick()
                          End Sub)
    End Sub

    Public Function Hallar(Of T As Control)(ByVal Padre As Control, Optional ByVal Texto As String = Nothing) As T
        For Each c As Control In Padre.Controls
            If TypeOf c Is T AndAlso (Texto Is Nothing OrElse c.Text = Texto) Then Return c
            Dim d As T = Hallar(Of T)(c, Texto)
            If d IsNot Nothing Then Return d
        Next
        Return Nothing
    End Function

    ''' <summary>Raises one of a control's own events through its protected On... method.</summary>
    Public Sub Disparar(ByVal Control As Control, ByVal Metodo As String, ByVal Args As EventArgs)
        Dim m As MethodInfo = Control.GetType().GetMethod(Metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing)
        m.Invoke(Control, {Args})
    End Sub

    Public Function Esperar(ByVal Condicion As Func(Of Boolean), ByVal Segundos As Double) As Boolean
        Dim Limite As Date = Date.Now.AddSeconds(Segundos)
        While Not Condicion() AndAlso Date.Now < Limite
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return Condicion()
    End Function

    ''' <summary>A new main window with the default points, shown as the splash screen shows it.</summary>
    Public Function Principal() As ARMA___VIENTO_TURBULENTO.ARMAFormMdi
        Programa.Forms.ARMAFormMdi = Nothing
        Programa.Forms.ARMAFormMdi.Show()
        Return Programa.Forms.ARMAFormMdi
    End Function

    ''' <summary>Calculates the model from the toolbar with the chosen spectrum.</summary>
    Public Sub Calcular(ByVal m As ARMA___VIENTO_TURBULENTO.ARMAFormMdi, ByVal Espectro As String)
        Responder("Iniciar Simulación", Sub(f)
                                            Programa.Forms.CalcularForm.FDPECombBox.Text = Espectro
                                            Programa.Forms.CalcularForm.CalcAnalDinamBtn.PerformClick()
                                        End Sub)
        m.GenerarSeñalToolStrBtn.PerformClick()
    End Sub
End Module
