''' <summary>
''' The jobs that end or restart the program, run from EasyTP.exe as a user runs it.
''' </summary>
<Collection("Programa")>
Public Class Reinicios

    ''' <summary>
    ''' Close log in the harness folder; each close line the program sends adds one line to it, so
    ''' the tests compare counts taken before and after.
    ''' </summary>
    Private ReadOnly Cierres As String = Path.Combine(Carpeta, "c.log")

    Private Function LineasDeCierre() As Integer
        ' Before the first close line the file does not exist, which counts as zero.
        If Not File.Exists(Cierres) Then Return 0
        Return File.ReadAllLines(Cierres).Length
    End Function

    <Fact>
    Sub Salir_GuardaLosAjustesYEnviaLaLineaDeCierre()
        ' A process of its own with its own registry; Using kills it and its display even when an
        ' assert fails.
        Using Programa As New Ejecucion()
            Dim Antes As Integer = LineasDeCierre()
            ' Escape closes any open menu first, so alt+f e reaches File > Exit.
            Programa.Teclas("Escape alt+f e")
            Assert.True(Programa.Proceso.WaitForExit(20000))
            Assert.Equal(Antes + 1, LineasDeCierre())
            Assert.Contains("INI-Downloads=0", File.ReadAllLines(Cierres).Last)
            ' No settings were passed in, so these values are the ones the program writes on exit
            ' by itself.
            Assert.Equal("1", Programa.Valor("nombrehttp"))
            Assert.NotNull(Programa.Valor("h"))
        End Using
    End Sub

    <Fact>
    Sub Ajustes_SeConservanAlReiniciar()
        ' upd set to today's day, unlike the harness's today + 15, so no WebUpdate is due at
        ' start.
        Using Programa As New Ejecucion("personalizar=0", "ponerfecha=0", "nombrehttp=0", "khz=1", "h=500", "w=700", "l=0", "t=0", "upd=" & Date.Today.Day)
            ' Settings > Custom sat name, then File > Exit.
            Programa.Teclas("Escape alt+f Left Left Down Down Return")
            Programa.Teclas("Escape alt+f e")
            Assert.True(Programa.Proceso.WaitForExit(20000))
            ' Only personalizar, toggled from 0 to 1 by the menu, changes; the other values must
            ' come back as they were given.
            Assert.Equal({"1", "0", "0", "1"}, {Programa.Valor("personalizar"), Programa.Valor("ponerfecha"), Programa.Valor("nombrehttp"), Programa.Valor("khz")})
        End Using
    End Sub

    <Fact>
    Sub ForzarWebUpdate_ReiniciaYVuelveABajarLaLista()
        Using Programa As New Ejecucion("h=500", "w=700", "l=0", "t=0", "upd=" & Date.Today.Day)
            Dim Cache As String = Path.Combine(Programa.Carpeta, "satlist.cache")
            Dim Ini As New cIniArray
            Dim Antes As Integer = LineasDeCierre()
            ' Left from File moves to the menu that holds Forze WebUpdate, and Down Return picks
            ' it.
            Programa.Teclas("Escape alt+f Left Down Return")
            Thread.Sleep(1000)
            ' The confirmation box has the focus, so the key goes to it and not to the main
            ' window.
            Programa.Teclas("Return", EnLaVentana:=False)
            Assert.True(Programa.Proceso.WaitForExit(20000))
            ' A restarted process has fetched the list once the cache in this run's TMPDIR folder
            ' holds 5 satellites.
            Esperar(Function() File.Exists(Cache) AndAlso Ini.IniGet(Cache, "SATINFO", "sats") = "5")
            Thread.Sleep(2000)
            Programa.Teclas("Escape alt+f e")
            ' Two close lines, one when the first process exits and one from this exit, because
            ' the restarted process is not Proceso and can't be awaited directly.
            Esperar(Function() LineasDeCierre() = Antes + 2)
        End Using
    End Sub

End Class
