''' <summary>
''' The program run as a user runs it, from EasyTP.exe: a process and a display (Xvfb) of its
''' own, its own registry and temporary folder, and keys typed on its window with xdotool.
''' </summary>
Public Class Ejecucion
    Implements IDisposable

    Public ReadOnly Carpeta As String = Path.Combine(Programa.Carpeta, Guid.NewGuid.ToString("N"))
    Public ReadOnly Registro As String = Path.Combine(Carpeta, "LocalMachine/software/obvitro-software/easytp/values.xml")
    Public ReadOnly Proceso As Process
    Private ReadOnly Pantalla As Process
    Private ReadOnly Display As String

    ' Ajustes are "name=value" registry values left by an earlier run.
    Public Sub New(ByVal ParamArray Ajustes() As String)
        IniciarServidor()
        Directory.CreateDirectory(Path.GetDirectoryName(Registro))
        If Ajustes.Length > 0 Then
            File.WriteAllText(Registro, "<values>" & String.Concat(Ajustes.Select(Function(a) "<value name=""" & a.Split("="c)(0) & """ type=""string"">" & a.Split("="c)(1) & "</value>")) & "</values>")
        End If
        Pantalla = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -screen 0 1024x768x24") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Display = ":" & Pantalla.StandardOutput.ReadLine()
        Dim Inicio As New ProcessStartInfo("mono", "EasyTP.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        Inicio.EnvironmentVariables("DISPLAY") = Display
        Inicio.EnvironmentVariables("MONO_REGISTRY_PATH") = Carpeta
        Inicio.EnvironmentVariables("TMPDIR") = Carpeta
        Proceso = Process.Start(Inicio)
        Xdotool("search --sync --name ^EasyTP")
        Thread.Sleep(2000)
    End Sub

    ' Keys on the program's window, as xdotool names them ("Escape alt+f e" is File > Exit), or
    ' on the window that has the focus, such as a message box.
    Public Sub Teclas(ByVal Secuencia As String, Optional ByVal EnLaVentana As Boolean = True)
        Xdotool(If(EnLaVentana, "search --sync --name ^EasyTP windowfocus --sync ", "") & "key --delay 400 " & Secuencia)
    End Sub

    Private Sub Xdotool(ByVal Argumentos As String)
        Dim Orden As New ProcessStartInfo("xdotool", Argumentos) With {.UseShellExecute = False, .RedirectStandardError = True}
        Orden.EnvironmentVariables("DISPLAY") = Display
        Using p As Process = Process.Start(Orden)
            p.BeginErrorReadLine()
            If Not p.WaitForExit(30000) Then
                p.Kill()
                Throw New TimeoutException("xdotool " & Argumentos)
            End If
        End Using
    End Sub

    ' A value the program keeps in its registry.
    Public Function Valor(ByVal Nombre As String) As String
        Return XDocument.Load(Registro).Root.Elements("value").Where(Function(e) e.Attribute("name").Value = Nombre).Select(Function(e) e.Value).FirstOrDefault
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proceso.HasExited Then Proceso.Kill()
        Pantalla.Kill()
    End Sub

End Class
