Imports System.Windows.Forms

''' <summary>
''' One test a job of shared/JOBS.md, run in the started program against the web stand-in.
''' </summary>
<Collection("Programa")>
Public Class Trabajos

    ''' <summary>
    ''' Reading Ventana starts the program on first use; every test instance then shares that one
    ''' window.
    ''' </summary>
    Private ReadOnly v As fMain = Ventana
    Private ReadOnly Ini As New cIniArray

    ''' <summary>
    ''' Reads one column of every row in display order, on the UI thread, so asserts see the current
    ''' sort and filter.
    ''' </summary>
    Private Function Columna(ByVal Indice As Integer) As String()
        Return EnUI(Function() v.listSat.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(Indice).Text).ToArray)
    End Function

    ''' <summary>
    ''' Deletes any earlier file of that name, so asserts read only what this run saves.
    ''' </summary>
    Private Function Fichero(ByVal Nombre As String) As String
        File.Delete(Path.Combine(Carpeta, Nombre))
        Return Path.Combine(Carpeta, Nombre)
    End Function

    <Fact>
    Sub Inicio_AbreLaVentanaConVersionYLista()
        Assert.Equal("EasyTP " & GetType(fMain).Assembly.GetName.Version.ToString(2), EnUI(Function() v.Text))
        ' Checked because the harness stored nombrehttp=1 before the start.
        Assert.True(EnUI(Function() v.UsarNombreHTTPEnNombreINIToolStripMenuItem.Checked))
        Assert.Equal(5, EnUI(Function() v.listSat.Items.Count))
    End Sub

    <Fact>
    Sub WebUpdate_ListaLosSatelitesYLosGuardaEnLaCache()
        ' With the cache deleted, the asserts on it show that the WebUpdate wrote it again.
        File.Delete(v.RutaTempCache)
        Actualizar()
        Assert.Equal("Satellites found: 5 (WebUpdate)", EnUI(Function() v.sEstado1.Text))
        Assert.Equal({"4.8º E", "13.0º E", "19.2º E", "30.0º W", "105.5º E"}, Columna(0))
        ' Column 5 holds the position as four digits: 4.8º E gives 0048 and 105.5º E gives 1055,
        ' while 30.0º W gives 3300.
        Assert.Equal({"0048", "0130", "0192", "3300", "1055"}, Columna(5))
        Assert.Equal("5", Ini.IniGet(v.RutaTempCache, "SATINFO", "sats"))
        ' SAT_3 holds the fourth row (30.0º W), so the cache sections count from 0.
        Assert.Equal("dl.php?pos=30.0W&fkhz=0", Ini.IniGet(v.RutaTempCache, "SAT_3", "tag"))
        ' A WebUpdate stores today's day as upd.
        Assert.Equal(CStr(Date.Today.Day), LeerREG("upd"))
    End Sub

    <Fact>
    Sub Cache_SeUsaSiLaListaEsReciente()
        Actualizar()
        ' Edits the cache behind the program's back; the new name shows only if the next load
        ' reads the cache and not the web.
        Ini.IniWrite(v.RutaTempCache, "SAT_1", "name", "Hot Bird 13C")
        ' Web:=False sets upd to today's day, so no update is due and the cache is read.
        Actualizar(Web:=False)
        Assert.Equal("Satellites found: 5 (Cache)", EnUI(Function() v.sEstado1.Text))
        ' SAT_1 is the second row, where Hot Bird 13B was.
        Assert.Equal("Hot Bird 13C", Columna(1)(1))
        ' Loads from the web again so the edited name does not reach later tests.
        Actualizar()
    End Sub

    <Fact>
    Sub Buscar_FiltraYMostrarTodoVuelve()
        Actualizar()
        EnUI(Sub() v.txtfind.Text = "astra")
        ' Enter (character 13) is passed to the private KeyPress handler; the lowercase "astra"
        ' matches both Astra rows, kept in list order.
        Llamar("txtfind_KeyPress", v.txtfind, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"Astra 4A", "Astra 1KR"}, Columna(1))
        EnUI(Sub() v.txtfind.Text = "HOT")
        ' The search button filters the same way, and uppercase "HOT" still matches.
        EnUI(Sub() v.btnbuscar.PerformClick())
        Assert.Equal({"Hot Bird 13B"}, Columna(1))
        EnUI(Sub() v.btnShowall.PerformClick())
        ' Show all brings back all 5 rows.
        Assert.Equal(5, Columna(1).Length)
    End Sub

    <Fact>
    Sub Ordenar_NumerosComoNumerosYTextoComoTexto()
        Actualizar()
        ' The download counts are read as numbers, so the expected order is numeric.
        Dim Descargas() As Integer = Columna(3).Select(Function(t) CInt(t)).ToArray
        Llamar("listSat_ColumnClick", v.listSat, New ColumnClickEventArgs(3))
        ' The first click on a column sorts ascending; download counts compare as numbers, so 9
        ' comes before 10 where text order would put 10 first.
        Assert.Equal(Descargas.OrderBy(Function(n) n).Select(Function(n) CStr(n)).ToArray, Columna(3))
        Llamar("listSat_ColumnClick", v.listSat, New ColumnClickEventArgs(3))
        ' A second click on the same column reverses the order.
        Assert.Equal(Descargas.OrderByDescending(Function(n) n).Select(Function(n) CStr(n)).ToArray, Columna(3))
        Llamar("listSat_ColumnClick", v.listSat, New ColumnClickEventArgs(1))
        ' A click on another column sorts ascending again, and names compare as text.
        Assert.Equal({"AsiaSat 7", "Astra 1KR", "Astra 4A", "Hispasat 30W-5", "Hot Bird 13B"}, Columna(1))
    End Sub

    <Fact>
    Sub Descargar_GuardaElIniConNombreYFechaYCuentaLaDescarga()
        Actualizar()
        Seleccionar("Astra 1KR")
        Dim Antes As Integer = CInt(Fila("Astra 1KR").SubItems(3).Text)
        Dim Ruta As String = Fichero("astra.ini")
        ' The click blocks in the save dialog, so ConDialogos types the path and presses Save.
        ConDialogos(Sub() v.DescargarToolStripMenuItem.PerformClick(), Guardar(Ruta))
        ' The name gets today's date in brackets because the harness stored ponerfecha=1.
        Assert.Equal("Astra 1KR [" & Date.Today & "]", Ini.IniGet(Ruta, "SATTYPE", "2"))
        Assert.Equal("0192", Ini.IniGet(Ruta, "SATTYPE", "1"))
        ' DVB 0 is the transponder count and DVB 1 the first transponder.
        Assert.Equal("4", Ini.IniGet(Ruta, "DVB", "0"))
        Assert.Equal("10714,H,22000,56", Ini.IniGet(Ruta, "DVB", "1"))
        Assert.Equal(CStr(Antes + 1), Fila("Astra 1KR").SubItems(3).Text)
        ' The download also counts on the web service, under the position without the degree sign:
        ' 19.2º E gives 19.2E.
        Assert.Contains("19.2E=" & (Antes + 1), Web("http://counter.example/control/easytp/downloads.dat"))
    End Sub

    <Fact>
    Sub Descargar_NombrePersonalizadoOCancelar()
        Actualizar()
        Seleccionar("Hispasat 30W-5")
        ' Turns on custom naming, so an InputBox follows the save dialog; Finally turns it off
        ' again for later tests.
        EnUI(Sub() v.PersonalizarNombreININameToolStripMenuItem.PerformClick())
        Try
            Dim Ruta As String = Fichero("hispasat.ini")
            ConDialogos(Sub() v.DescargarToolStripMenuItem.PerformClick(), Guardar(Ruta), Escribir("Mi Hispasat"))
            Assert.Equal("Mi Hispasat", Ini.IniGet(Ruta, "SATTYPE", "2"))
            Ruta = Fichero("cancelado.ini")
            ' Cancel in the InputBox stops the whole save, so no file is written.
            ConDialogos(Sub() v.DescargarToolStripMenuItem.PerformClick(), Guardar(Ruta), Pulsar("Cancel"))
            Assert.Equal("Save -Aborted-", EnUI(Function() v.sEstado1.Text))
            Assert.False(File.Exists(Ruta))
        Finally
            EnUI(Sub() v.PersonalizarNombreININameToolStripMenuItem.PerformClick())
        End Try
    End Sub

    <Fact>
    Sub DescargarSoloFeeds_GuardaSoloLosFeeds()
        Actualizar()
        Seleccionar("Hot Bird 13B")
        Dim Ruta As String = Fichero("feeds.ini")
        ConDialogos(Sub() v.DescargarSoloFeedsToolStripMenuItem.PerformClick(), Guardar(Ruta))
        ' Feeds only adds [Feeds] to the name and keeps just 2 transponders.
        Assert.Equal("Hot Bird 13B [" & Date.Today & "] [Feeds]", Ini.IniGet(Ruta, "SATTYPE", "2"))
        Assert.Equal("2", Ini.IniGet(Ruta, "DVB", "0"))
        Assert.Equal("11013,H,6111,34", Ini.IniGet(Ruta, "DVB", "1"))
        Assert.Equal("11021,H,6111,34", Ini.IniGet(Ruta, "DVB", "2"))
    End Sub

    <Fact>
    Sub DescargarTodos_UnIniPorSateliteEnLaCarpeta()
        Actualizar()
        Dim Destino As String = Path.Combine(Carpeta, "todos")
        Directory.CreateDirectory(Destino)
        ' The folder dialog opens on this path, so its OK accepts it; the second OK answers the
        ' dialog that comes after it.
        EnUI(Sub() v.folderDialog.SelectedPath = Destino)
        ConDialogos(Sub() v.menuDownAll.PerformClick(), Pulsar("OK"), Pulsar("OK"))
        ' One file per satellite, each named by the four-digit position from column 5.
        Assert.Equal({"0048.ini", "0130.ini", "0192.ini", "1055.ini", "3300.ini"}, Directory.GetFiles(Destino).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray)
        Assert.Equal("Hispasat 30W-5 [" & Date.Today & "]", Ini.IniGet(Path.Combine(Destino, "3300.ini"), "SATTYPE", "2"))
    End Sub

    <Fact>
    Sub Informacion_MuestraElSateliteGuardaYRecuerdaLaNota()
        Actualizar()
        Seleccionar("Astra 4A")
        EnUI(Sub() v.InformacionToolStripMenuItem.PerformClick())
        Assert.True(EnUI(Function() v.InfoPanel.Visible))
        Assert.Equal("Satellite name: Astra 4A", EnUI(Function() v.lblhttpname.Text))
        ' The file name is column 5 plus ".ini".
        Assert.Equal("FileName: 0048.ini", EnUI(Function() v.lblfilename.Text))
        Assert.Equal("Transponders: 3", EnUI(Function() v.lbltps.Text))
        Assert.Equal("Orbital Position: 4.8º E", EnUI(Function() v.lblorbitalpos.Text))
        EnUI(Sub() v.txtNote.Text = "Motor" & vbNewLine & "a 4.8")
        ' Saves the note; when the panel opens again it must show the note.
        EnUI(Sub() v.btnSavenote.PerformClick())
        Dim Ruta As String = Fichero("info.ini")
        ' The panel's save button uses the same save dialog as the menu download.
        ConDialogos(Sub() v.btnGuardar.PerformClick(), Guardar(Ruta))
        Assert.Equal("Astra 4A [" & Date.Today & "]", Ini.IniGet(Ruta, "SATTYPE", "2"))
        EnUI(Sub() v.btnhide.PerformClick())
        Assert.False(EnUI(Function() v.InfoPanel.Visible))
        EnUI(Sub() v.InformacionToolStripMenuItem.PerformClick())
        ' Opened again after a save, the panel marks the transponder count as (Old).
        Assert.Equal("Transponders (Old): 3", EnUI(Function() v.lblnewtps.Text))
        Assert.Equal("Motor" & vbNewLine & "a 4.8", EnUI(Function() v.txtNote.Text))
        ' Open with no satellite selected does not throw.
        EnUI(Sub() v.listSat.SelectedItems.Clear())
        EnUI(Sub() v.btnAbrir.PerformClick())
        ' Hides the panel so later tests start without it.
        EnUI(Sub() v.btnhide.PerformClick())
    End Sub

    <Fact>
    Sub Votar_SumaLasEstrellasUnaVezPorSatelite()
        Actualizar()
        Seleccionar("Astra 4A")
        Dim Antes As Integer = CInt(Fila("Astra 4A").SubItems(4).Text)
        ' ToolStripMenuItem4 rates with three stars, going by the +3 asserted next.
        EnUI(Sub() v.ToolStripMenuItem4.PerformClick())
        Assert.Equal(CStr(Antes + 3), Fila("Astra 4A").SubItems(4).Text)
        ' A second rating of the same satellite, with another star count, is refused.
        EnUI(Sub() v.ToolStripMenuItem6.PerformClick())
        Assert.Equal("Already rate this satellite!", EnUI(Function() v.sEstado1.Text))
        ' The web service holds the new total under the position key.
        Assert.Contains("4.8E=" & (Antes + 3), Web("http://counter.example/control/easytp/rates.dat"))
    End Sub

    <Fact>
    Sub Cuentas_LasDelServicioEnLaLista()
        ' Loads from the cache, then checks each row's counts against the counter files read
        ' straight from the service.
        Actualizar(Web:=False)
        Dim Descargas As String = Web("http://counter.example/control/easytp/downloads.dat")
        Dim Votos As String = Web("http://counter.example/control/easytp/rates.dat")
        For Each Item As ListViewItem In EnUI(Function() v.listSat.Items.Cast(Of ListViewItem)().ToArray)
            ' The position key drops the degree sign, the space and ".0": "13.0º E" gives "13E"
            ' and "4.8º E" gives "4.8E".
            Dim Clave As String = Item.Text.Replace(".0º ", "").Replace("º ", "")
            ' The vbCrLf after the value keeps a count of 12 from matching a line holding 123.
            Assert.Contains(Clave & "=" & Item.SubItems(3).Text & vbCrLf, Descargas)
            Assert.Contains(Clave & "=" & Item.SubItems(4).Text & vbCrLf, Votos)
        Next
    End Sub

    <Fact>
    Sub Khz_ElMismoSateliteEnKilohercios()
        Actualizar()
        Seleccionar("Hot Bird 13B")
        ' Turns on kHz; Finally turns it off again so later downloads are in MHz.
        EnUI(Sub() v.UsarKhzToolStripMenuItem.PerformClick())
        Try
            Dim Ruta As String = Fichero("khz.ini")
            ConDialogos(Sub() v.DescargarToolStripMenuItem.PerformClick(), Guardar(Ruta))
            Assert.Equal("0130", Ini.IniGet(Ruta, "SATTYPE", "1"))
            ' The frequency is written in kHz, a thousand times the MHz figure, while the position
            ' stays 0130.
            Assert.Equal("10719000,V,27500,56", Ini.IniGet(Ruta, "DVB", "1"))
        Finally
            EnUI(Sub() v.UsarKhzToolStripMenuItem.PerformClick())
        End Try
    End Sub

    <Fact>
    Sub AcercaDe_MuestraLasDescargasDelMes()
        Actualizar(Web:=False)
        ' The month's download count, from a file named by the two-digit month and year.
        Dim Mes As String = Web("http://updates.example/control/easytp/control/c_" & Date.Today.ToString("MM-yy") & ".txt")
        Dim Texto As String = Nothing
        ConDialogos(Sub() v.AcercaDeToolStripMenuItem.PerformClick(),
                    Sub(f)
                        ' The label is read before OK closes the window.
                        Texto = CType(f, fAbout).lbdl.Text
                        Pulsar("OK")(f)
                    End Sub)
        Assert.Equal("DL: " & Mes, Texto)
    End Sub

    <Theory>
    <InlineData("19.2º E Astra 1KR", "-18º")>
    <InlineData("30.0º W Hispasat 30W-5", "38º")>
    Sub Usals_AnguloDelMotor(ByVal Satelite As String, ByVal Angulo As String)
        Dim Resultado As String = Nothing
        ConDialogos(Sub() v.USALSToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim u As fUsals = CType(f, fUsals)
                        ' Picks the satellite, sets the site at longitude 3 east, and Button1
                        ' computes the motor angle.
                        u.comboSat.SelectedItem = Satelite
                        u.txtLong.Text = "3"
                        u.comboLong.Text = "Este"
                        u.Button1.PerformClick()
                        Resultado = u.lblresult.Text
                        ' Closing the form ends the modal dialog, so ConDialogos sees it hidden
                        ' and goes on.
                        u.Close()
                    End Sub)
        Assert.Equal(Angulo, Resultado)
    End Sub

    <Fact>
    Sub Flysat_ConvierteLaPaginaEnIni()
        Actualizar()
        Seleccionar("Astra 1KR")
        EnUI(Sub() v.FeedsToolStripMenuItem.PerformClick())
        ' The feeds window opens without blocking the click, so it is taken from OpenForms and not
        ' through ConDialogos.
        Dim f As fFeeds = EnUI(Function() Application.OpenForms.OfType(Of fFeeds)().First)
        Clipboard.SetText("http://www.flysat.com/astra1kr.php")
        ' Pastes the address from the clipboard into the form, then Button1 starts the scan.
        EnUI(Sub() f.btnpegar.PerformClick())
        EnUI(Sub() f.Button1.PerformClick())
        ' The scan runs in the background; a status starting with "Done" marks its end.
        Esperar(Function() EnUI(Function() f.lblestado.Text.StartsWith("Done")))
        ' Expects the position 0192, the name with a FLYSAT prefix and 4 transponders without the
        ' last field.
        Assert.StartsWith("[SATTYPE]" & vbNewLine & "1=0192" & vbNewLine & "2=FLYSAT - Astra 1KR" & vbNewLine & "[DVB]" & vbNewLine & "0=4" & vbNewLine & "1=10714,H,22000" & vbNewLine, EnUI(Function() f.txtTPs.Text))
        EnUI(Sub() f.chkFeeds.Checked = True)
        EnUI(Sub() f.Button1.PerformClick())
        ' With feeds only checked, a new scan finds 1 transponder.
        Esperar(Function() EnUI(Function() f.lblestado.Text = "Done, 1 transponders found."))
        Dim Ruta As String = Fichero("0192.ini")
        ConDialogos(Sub() f.btnGuardar.PerformClick(), Guardar(Ruta))
        ' The saved file holds only that feed transponder.
        Assert.Equal("12610,V,3327", Ini.IniGet(Ruta, "DVB", "1"))
        ' A page the host does not have, and an address that is not one: an error, and Scan again.
        For Each Direccion As String In {"http://www.flysat.com/nosuch.php", "flysat"}
            EnUI(Sub() f.txtURL.Text = Direccion)
            EnUI(Sub() f.Button1.PerformClick())
            ' The scan button enabled again means the attempt has ended, whether it failed or not.
            Esperar(Function() EnUI(Function() f.Button1.Enabled))
            Assert.StartsWith("Error scanning " & Direccion, EnUI(Function() f.lblestado.Text))
        Next
        ' Closes the feeds window so later tests find no extra open form.
        EnUI(Sub() f.Close())
    End Sub

End Class
