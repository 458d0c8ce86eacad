''' <summary>
''' The rules the jobs rest on: the INI file class, the list page parser and a failed download.
''' </summary>
<Collection("Programa")>
Public Class Reglas

    ''' <summary>
    ''' Each call takes the INI path as its first argument, so this one instance serves every test
    ''' in the class.
    ''' </summary>
    Private ReadOnly Ini As New cIniArray

    <Fact>
    Sub Ini_ClavesYSeccionesQueFaltanDanElValorPorDefecto()
        ' The file sits in the harness folder, which ColeccionPrograma deletes once all the tests
        ' have run.
        Dim Ruta As String = Path.Combine(Carpeta, "reglas.ini")
        File.Delete(Ruta)
        ' With the file deleted, the call gives back the default passed as its last argument.
        Assert.Equal("0", Ini.IniGet(Ruta, "DVB", "0", "0"))
        File.WriteAllText(Ruta, "[SATTYPE]" & vbCrLf & "1=0192" & vbCrLf & "2=Astra" & vbCrLf & "[DVB]" & vbCrLf & "0=1" & vbCrLf & "1=10714,H,22000,56" & vbCrLf)
        ' A missing section with no default argument gives an empty value.
        Assert.Equal("", Ini.IniGet(Ruta, "SATINFO", "sats"))
        Assert.Equal("x", Ini.IniGet(Ruta, "SATTYPE", "3", "x"))
        ' Section names match whatever their case, so "dvb" finds [DVB].
        Assert.Equal("1", Ini.IniGet(Ruta, "dvb", "0"))
    End Sub

    <Fact>
    Sub Ini_EscribeEnSuSeccionYSustituyeLaClave()
        Dim Ruta As String = Path.Combine(Carpeta, "escritura.ini")
        File.Delete(Ruta)
        Ini.IniWrite(Ruta, "SATTYPE", "2", "Astra")
        Ini.IniWrite(Ruta, "DVB", "0", "0")
        ' Writing to [SATTYPE] after [DVB] exists puts the key under [SATTYPE], after its key 2,
        ' not at the end of the file.
        Ini.IniWrite(Ruta, "SATTYPE", "1", "0192")
        ' Rewriting a key replaces its line where it stands, so key 2 stays above key 1.
        Ini.IniWrite(Ruta, "SATTYPE", "2", "Astra 1KR")
        Assert.Equal({"[SATTYPE]", "2=Astra 1KR", "1=0192", "[DVB]", "0=0"}, File.ReadAllLines(Ruta))
    End Sub

    <Fact>
    Sub ListaWeb_UnaPaginaSinMarcasDejaElErrorYLaListaApagada()
        Dim v As fMain = Ventana
        Try
            ' CodigoBruto is set through reflection to a page with none of the markers the list
            ' parser looks for, and GetSATS2 then parses it.
            GetType(fMain).GetField("CodigoBruto", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(v, "<html>Service unavailable</html>")
            EnUI(Sub() v.GetSATS2())
            Assert.Equal("Error", EnUI(Function() v.sEstado2.Text))
            Assert.False(EnUI(Function() v.listSat.Enabled))
        Finally
            ' Reloads from the web so later tests find the list filled and enabled.
            Actualizar()
        End Try
    End Sub

    <Fact>
    Sub Descarga_FallidaNoGuardaNada()
        Dim v As fMain = Ventana
        Actualizar()
        Seleccionar("Astra 4A")
        ' With the temporary INI deleted first, the last assert shows that the failed download
        ' wrote nothing.
        File.Delete(v.RutaTempINI)
        Dim Item As ListViewItem = Fila("Astra 4A")
        ' The Tag holds the download query; this position is not in the list.
        EnUI(Sub() Item.Tag = "dl.php?pos=99.9E&fkhz=0")
        EnUI(Sub() v.DescargarToolStripMenuItem.PerformClick())
        Assert.Equal("Download Error (0)", EnUI(Function() v.sEstado1.Text))
        ' The failure also shows in the row's third column.
        Assert.Equal("TimeOut!", Fila("Astra 4A").SubItems(2).Text)
        Assert.False(File.Exists(v.RutaTempINI))
        ' Reloading rebuilds the row with its own Tag.
        Actualizar()
    End Sub

End Class
