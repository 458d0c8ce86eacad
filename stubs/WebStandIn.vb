' Web stand-in: a small HTTP server on 127.0.0.1 that answers, from its own data in
' satellites.txt, for the web hosts EasyTP names (the satellite list and INI files, the download
' and rating counters, the month's figure, the statistics host and the Flysat pages). EasyTP
' reaches it through the http_proxy environment variable, so each request names the full URL.
' Usage: mono WebStandIn.exe PORT [FOLDER]; the exit lines received by c.php go to FOLDER/c.log.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Main loads satellites.txt into shared lists and counters, then hands each accepted connection to
''' the thread pool, where Atender reads the request line and headers, rebuilds an absolute URL from
''' the Host header when the path is relative, and calls Responder under one lock, so only one
''' request at a time reads or changes the counters; Responder picks a generated page by host and
''' path, and answers 404 when nothing matches.
''' </summary>
Module WebStandIn

    Class Satelite
        Public Posicion, Nombre, Pagina As String
        Public Transpondedores As New List(Of String())
    End Class

    Private Satelites As New List(Of Satelite)
    Private Descargas As New Dictionary(Of String, Integer)
    Private Votos As New Dictionary(Of String, Integer)
    Private DescargasMes As New Dictionary(Of String, Integer)
    Private Carpeta As String
    Private Cerrojo As New Object

    Sub Main(ByVal Args As String())
        Carpeta = If(Args.Length > 1, Args(1), Path.GetTempPath)
        CargarDatos(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "satellites.txt"))
        Dim Escucha As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Escucha.Start()
        Console.WriteLine("Web stand-in on 127.0.0.1:" & Args(0))
        Do
            Dim Cliente As TcpClient = Escucha.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(AddressOf Atender, Cliente)
        Loop
    End Sub

    Private Sub CargarDatos(ByVal Fichero As String)
        Dim Total As Integer = 0
        For Each Linea As String In File.ReadAllLines(Fichero)
            If Linea.StartsWith("SAT ") Then
                Dim c() As String = Linea.Substring(4).Split(";"c)
                Satelites.Add(New Satelite With {.Posicion = c(0), .Nombre = c(1), .Pagina = c(2)})
                Descargas(Clave(c(0))) = CInt(c(3))
                Votos(Clave(c(0))) = CInt(c(4))
                Total += CInt(c(3))
            ElseIf Linea.StartsWith("TP ") Then
                Satelites(Satelites.Count - 1).Transpondedores.Add(Linea.Substring(3).Split(";"c))
            End If
        Next
        ' The counts so far are this month's downloads.
        DescargasMes(Mes(Date.Today)) = Total
    End Sub

    ' The counter key the program sends: "13.0E" is "13E", "19.2E" stays.
    Private Function Clave(ByVal Posicion As String) As String
        Return Posicion.Replace(".0E", "E").Replace(".0W", "W")
    End Function

    Private Function Mes(ByVal Fecha As Date) As String
        Return Fecha.ToString("MM-yy")
    End Function

    Private Sub Atender(ByVal Estado As Object)
        Using Cliente As TcpClient = CType(Estado, TcpClient)
            Dim Flujo As NetworkStream = Cliente.GetStream()
            Dim Lector As New StreamReader(Flujo, Encoding.ASCII)
            Dim Peticion As String = Lector.ReadLine()
            If Peticion Is Nothing Then Exit Sub
            Dim Cabeceras As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Do
                Dim Linea As String = Lector.ReadLine()
                If String.IsNullOrEmpty(Linea) Then Exit Do
                Dim p As Integer = Linea.IndexOf(":"c)
                If p > 0 Then Cabeceras(Linea.Substring(0, p).Trim) = Linea.Substring(p + 1).Trim
            Loop
            Dim Url As String = Peticion.Split(" "c)(1)
            If Url.StartsWith("/") AndAlso Cabeceras.ContainsKey("Host") Then Url = "http://" & Cabeceras("Host") & Url
            Dim EstadoHTTP As Integer = 200, Extra As String = "", Cuerpo As String
            Dim Agente As String = ""
            Cabeceras.TryGetValue("User-Agent", Agente)
            SyncLock Cerrojo
                Cuerpo = Responder(New Uri(Url), Agente, EstadoHTTP, Extra)
            End SyncLock
            Dim Datos() As Byte = Encoding.UTF8.GetBytes(Cuerpo)
            Dim Cabecera As String = "HTTP/1.1 " & EstadoHTTP & If(EstadoHTTP = 200, " OK", " Not Found") & vbCrLf & _
                "Content-Type: text/html; charset=utf-8" & vbCrLf & Extra & _
                "Content-Length: " & Datos.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
            Dim Bytes() As Byte = Encoding.ASCII.GetBytes(Cabecera)
            Flujo.Write(Bytes, 0, Bytes.Length)
            Flujo.Write(Datos, 0, Datos.Length)
            Flujo.Flush()
        End Using
    End Sub

    Private Function Parametros(ByVal Consulta As String) As Dictionary(Of String, String)
        Dim Valores As New Dictionary(Of String, String)
        For Each Par As String In Consulta.TrimStart("?"c).Split("&"c)
            Dim p As Integer = Par.IndexOf("="c)
            If p > 0 Then Valores(Par.Substring(0, p)) = Uri.UnescapeDataString(Par.Substring(p + 1))
        Next
        Return Valores
    End Function

    Private Function Buscar(ByVal Posicion As String) As Satelite
        Return Satelites.Find(Function(s) s.Posicion = Posicion)
    End Function

    Private Function Responder(ByVal Url As Uri, ByVal Agente As String, ByRef Estado As Integer, ByRef Extra As String) As String
        Dim Ruta As String = Url.Host.Replace("www.", "") & Url.AbsolutePath
        Dim Valores As Dictionary(Of String, String) = Parametros(Url.Query)
        Select Case Ruta
            Case "en.kingofsat.net/satellites.php"
                Return PaginaLista()
            Case "en.kingofsat.net/dl.php"
                Dim Sat As Satelite = If(Valores.ContainsKey("pos"), Buscar(Valores("pos")), Nothing)
                If Sat IsNot Nothing Then
                    Extra = "Content-disposition: attachment; filename=" & Identificador(Sat.Posicion) & ".ini" & vbCrLf
                    Return FicheroINI(Sat, Valores.ContainsKey("fkhz") AndAlso Valores("fkhz") = "1")
                End If
            Case "counter.example/control/easytp/downloads.php"
                Sumar(Descargas, Valores("id"), 1)
                Sumar(DescargasMes, Mes(Date.Today), 1)
                Return "OK"
            Case "counter.example/control/easytp/rates.php"
                Sumar(Votos, Valores("id"), CInt(Valores("rate")))
                Return "OK"
            Case "counter.example/control/easytp/downloads.dat"
                Return Lista(Descargas)
            Case "counter.example/control/easytp/rates.dat"
                Return Lista(Votos)
            Case "stats-host.example/control/easytp/c.php"
                File.AppendAllText(Path.Combine(Carpeta, "c.log"), Agente & vbNewLine)
                Return "OK"
            Case Else
                Dim Nombre As String = Path.GetFileNameWithoutExtension(Url.AbsolutePath)
                If Ruta.StartsWith("updates.example/control/easytp/control/c_") AndAlso DescargasMes.ContainsKey(Nombre.Substring(2)) Then
                    Return CStr(DescargasMes(Nombre.Substring(2)))
                End If
                Dim Sat As Satelite = Satelites.Find(Function(s) Ruta = "flysat.com/" & s.Pagina & ".php")
                If Sat IsNot Nothing Then Return PaginaFlysat(Sat)
        End Select
        Estado = 404
        Return "Not found"
    End Function

    Private Sub Sumar(ByVal Cuentas As Dictionary(Of String, Integer), ByVal Clave As String, ByVal Cantidad As Integer)
        If Not Cuentas.ContainsKey(Clave) Then Cuentas(Clave) = 0
        Cuentas(Clave) += Cantidad
    End Sub

    Private Function Lista(ByVal Cuentas As Dictionary(Of String, Integer)) As String
        Dim Texto As New StringBuilder
        For Each Par As KeyValuePair(Of String, Integer) In Cuentas
            Texto.Append(Par.Key & "=" & Par.Value & vbCrLf)
        Next
        Return Texto.ToString
    End Function

    ' The position in tenths of a degree, four digits; west counts back from 3600.
    Private Function Identificador(ByVal Posicion As String) As String
        Dim Decimas As Integer = CInt(Posicion.Substring(0, Posicion.Length - 1).Replace(".", ""))
        If Posicion.EndsWith("W") Then Decimas = 3600 - Decimas
        Return Decimas.ToString("0000")
    End Function

    Private Function PaginaLista() As String
        Dim Areas As New List(Of String)
        For Each Sat As Satelite In Satelites
            Areas.Add("<AREA SHAPE=""rect"" HREF=""pos-" & Sat.Posicion & ".php"" title=""" & Sat.Nombre & " (" & _
                      Sat.Posicion.Substring(0, Sat.Posicion.Length - 1) & "&deg;" & Sat.Posicion.Substring(Sat.Posicion.Length - 1) & ")""")
        Next
        Return "<html><body><h1>Satellites</h1><MAP NAME=""sats"" id=""textDiv"">" & String.Join(">", Areas.ToArray) & _
               "></MAP><IMG SRC=""sats.gif""></body></html>"
    End Function

    ' The site's banner runs into the first section name, as the program expects to strip it.
    Private Function FicheroINI(ByVal Sat As Satelite, ByVal Khz As Boolean) As String
        Dim Texto As New StringBuilder
        Texto.Append("          [ downloaded from www.kingofsat.net (c)SATTYPE]" & vbCrLf)
        Texto.Append("1=" & Identificador(Sat.Posicion) & vbCrLf & "2=" & Sat.Nombre & vbCrLf)
        Texto.Append("[DVB]" & vbCrLf & "0=" & Sat.Transpondedores.Count & vbCrLf)
        Dim n As Integer = 0
        For Each Feed As Boolean In New Boolean() {False, True}
            If Feed Then Texto.Append("; feed transponders" & vbCrLf)
            For Each Tp As String() In Sat.Transpondedores
                If (Tp(4) = "feed") <> Feed Then Continue For
                n += 1
                Dim Frecuencia As Integer = CInt(Tp(0)) * If(Khz, 1000, 1)
                Texto.Append(n & "=" & Frecuencia & "," & Tp(1) & "," & Tp(2) & "," & Tp(3).Replace("/", "") & vbCrLf)
            Next
        Next
        Return Texto.ToString
    End Function

    ' Parsing starts 260 characters past the "Comments" header cell, then a row per
    ' "size=2><b>": frequency, polarization, three words, the symbol rate.
    Private Function PaginaFlysat(ByVal Sat As Satelite) As String
        Dim Texto As New StringBuilder
        Texto.Append("<html><body><table><tr><td><font size=1>Frequency</font></td><td><font size=1>Comments</font></td>")
        Texto.Append("</tr>" & New String(" "c, 260) & vbCrLf)
        For Each Tp As String() In Sat.Transpondedores
            Texto.Append("<tr><td><font face=arial size=2><b>" & Tp(0) & " " & Tp(1) & " DVB-S QPSK " & Tp(3) & " " & Tp(2) & _
                         " </b></font></td><td><font size=1>" & If(Tp(4) = "feed", "Feed", "FTA") & "</font></td></tr>" & vbCrLf)
        Next
        Texto.Append("</table><font size=1><b> © www.flysat.com</b></font></body></html>")
        Return Texto.ToString
    End Function

End Module
