Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Every test class is in this collection, so the stand-in is stopped once they have all run.
<CollectionDefinition("Programa")>
Public Class ColeccionPrograma
    Implements ICollectionFixture(Of ColeccionPrograma), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        If Servidor IsNot Nothing AndAlso Not Servidor.HasExited Then Servidor.Kill()
        Directory.Delete(Carpeta, True)
    End Sub

End Class

''' <summary>
''' Test harness: starts the web stand-in (stubs/) and then the program, once, on a UI thread of
''' its own through My.Application, the way the program starts; test steps run on that thread.
''' </summary>
Module Programa

    Public ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath, "easytp-tests-" & Process.GetCurrentProcess.Id)
    Private Puerto As Integer
    Public Servidor As Process
    Private Principal As fMain
    ' What the program threw on its UI thread and no test has reported yet.
    Private ErrorUI As Exception

    Public ReadOnly Property Ventana As fMain
        Get
            If Principal Is Nothing Then Iniciar()
            Return Principal
        End Get
    End Property

    ' The web stand-in, once; the program reaches it through http_proxy.
    Public Sub IniciarServidor()
        If Puerto <> 0 Then Exit Sub
        Directory.CreateDirectory(Carpeta)
        Dim Libre As New TcpListener(IPAddress.Loopback, 0)
        Libre.Start() : Puerto = CType(Libre.LocalEndpoint, IPEndPoint).Port : Libre.Stop()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Carpeta, "registry"))
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Puerto)
        Servidor = Process.Start(New ProcessStartInfo("mono", "WebStandIn.exe " & Puerto & " """ & Carpeta & """") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Esperar(Function()
                    Try
                        Using c As New TcpClient("127.0.0.1", Puerto)
                            Return True
                        End Using
                    Catch
                        Return False
                    End Try
                End Function)
    End Sub

    Private Sub Iniciar()
        IniciarServidor()
        ' Settings as a previous run leaves them, with a WebUpdate due, as after Help > Forze WebUpdate.
        For Each Valor As String In {"h=500", "w=700", "l=0", "t=0", "nombrehttp=1", "ponerfecha=1", "upd=" & (Date.Today.Day + 15)}
            GuardarREG(Valor.Split("="c)(0), Valor.Split("="c)(1))
        Next
        Dim Hilo As New Thread(Sub()
                                   Principal = EasyTP.My.MyProject.Forms.fMain
                                   ' The program's temporary files go to the tests' folder.
                                   AddHandler Principal.Load, Sub()
                                                                  Principal.RutaTempCache = Path.Combine(Carpeta, "satlist.cache")
                                                                  Principal.RutaTempINI = Path.Combine(Carpeta, "temp.ini")
                                                              End Sub
                                   AddHandler Application.ThreadException, Sub(s, e) ErrorUI = e.Exception
                                   Try
                                       EasyTP.My.MyProject.Application.Run(New String() {})
                                   Catch ex As Exception
                                       ' Under Mono a timer's exception ends the message loop.
                                       ErrorUI = ex
                                   End Try
                               End Sub)
        Hilo.IsBackground = True
        Hilo.SetApartmentState(ApartmentState.STA)
        Hilo.Start()
        Esperar(Function() Principal IsNot Nothing AndAlso Principal.IsHandleCreated)
        EsperarLista()
    End Sub

    Public Sub Esperar(ByVal Condicion As Func(Of Boolean))
        Dim Limite As Date = Date.Now.AddSeconds(30)
        Do Until Condicion()
            If Date.Now > Limite Then Throw New TimeoutException()
            Thread.Sleep(100)
        Loop
    End Sub

    ' Until the list is filled and the counts are read. GetSATS2 lets this check run between
    ' two satellites, while the status still says it is updating.
    Public Sub EsperarLista()
        Esperar(Function() EnUI(Function() Principal.listSat.Enabled AndAlso Not Principal.tContr.Enabled AndAlso Not Principal.work_http.IsBusy AndAlso Not Principal.work_descargas.IsBusy AndAlso Principal.sEstado1.Text <> "Updating list ..."))
    End Sub

    Public Function EnUI(Of T)(ByVal Funcion As Func(Of T)) As T
        Return CType(Terminar(Ventana.BeginInvoke(Funcion)), T)
    End Function

    Public Sub EnUI(ByVal Accion As Action)
        Terminar(Ventana.BeginInvoke(Accion))
    End Sub

    ' Waits, within a time limit, for a step started on the UI thread; what the program threw
    ' there meanwhile fails the test that is running.
    Private Function Terminar(ByVal Resultado As IAsyncResult) As Object
        Dim Hecho As Boolean = Resultado.AsyncWaitHandle.WaitOne(30000)
        Dim Lanzada As Exception = Interlocked.Exchange(ErrorUI, Nothing)
        If Lanzada IsNot Nothing Then ExceptionDispatchInfo.Capture(Lanzada).Throw()
        If Not Hecho Then Throw New TimeoutException("The program's UI thread did not answer")
        Return Ventana.EndInvoke(Resultado)
    End Function

    ''' <summary>
    ''' Starts Accion on the UI thread, then answers each dialog it opens, in order, and waits for
    ''' Accion to end.
    ''' </summary>
    Public Sub ConDialogos(ByVal Accion As Action, ByVal ParamArray Respuestas() As Action(Of Form))
        Dim Resultado As IAsyncResult = Ventana.BeginInvoke(Accion)
        For Each Respuesta As Action(Of Form) In Respuestas
            Dim Dialogo As Form = Nothing
            Esperar(Function()
                        Dialogo = EnUI(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible))
                        Return Dialogo IsNot Nothing
                    End Function)
            EnUI(Sub() Respuesta(Dialogo))
            Esperar(Function() EnUI(Function() Not Dialogo.Visible))
        Next
        Terminar(Resultado)
    End Sub

    ' Calls a private member of the main form on the UI thread.
    Public Function Llamar(ByVal Nombre As String, ByVal ParamArray Argumentos() As Object) As Object
        Dim Metodo As Reflection.MethodInfo = GetType(fMain).GetMethod(Nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return EnUI(Function() Metodo.Invoke(Ventana, Argumentos))
    End Function

    ' Checks the list as the start does: from the web when an update is due, else from the cache.
    Public Sub Actualizar(Optional ByVal Web As Boolean = True)
        GuardarREG("upd", CStr(Date.Today.Day + If(Web, 15, 0)))
        Llamar("ComprobarSatList")
        EsperarLista()
    End Sub

    Public Function Fila(ByVal Nombre As String) As ListViewItem
        Return EnUI(Function() Ventana.listSat.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = Nombre))
    End Function

    ' Selects the satellite as a click on its row does.
    Public Sub Seleccionar(ByVal Nombre As String)
        Dim Item As ListViewItem = Fila(Nombre)
        EnUI(Sub()
                 Ventana.listSat.SelectedItems.Clear()
                 Item.Selected = True
             End Sub)
    End Sub

    ' Reads a page through the web stand-in, as the program does.
    Public Function Web(ByVal Url As String) As String
        Using Cliente As New WebClient
            Return Cliente.DownloadString(Url)
        End Using
    End Function

    Public Function Controles(ByVal Padre As Control) As IEnumerable(Of Control)
        Return Padre.Controls.Cast(Of Control)().SelectMany(Function(c) New Control() {c}.Concat(Controles(c)))
    End Function

    ' An answer that clicks the button with this text.
    Public Function Pulsar(ByVal Texto As String) As Action(Of Form)
        Return Sub(f) Controles(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = Texto).PerformClick()
    End Function

    ' An answer to a file dialog: the file name box gets Ruta, then Save.
    Public Function Guardar(ByVal Ruta As String) As Action(Of Form)
        Return Sub(f)
                   Controles(f).OfType(Of ComboBox)().First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Ruta
                   Pulsar("Save")(f)
               End Sub
    End Function

    ' An answer to InputBox: the text, then OK.
    Public Function Escribir(ByVal Texto As String) As Action(Of Form)
        Return Sub(f)
                   Controles(f).OfType(Of TextBox)().First().Text = Texto
                   Pulsar("OK")(f)
               End Sub
    End Function

End Module
