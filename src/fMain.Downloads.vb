' Fetches satellite INI files for the entry picked in listSat and saves, opens or inspects them.
' It also keeps per-satellite download counts and ratings in step with a remote counter service.
' Every fetch path calls GetINIFile to fill the shared temporary file RutaTempINI, then reads
' HTTPStatus and HTTPFileName. Saving moves that temporary file to its destination, so it has to
' be fetched again before another save, and GetFeedsINI can rewrite it in place before the move.
' Counters are keyed by the list label with its degree markings stripped, and the
' selection-dependent menu items are enabled only while an item is selected.
Imports System.IO

Partial Public Class fMain
    Inherits System.Windows.Forms.Form

#Region "Eventos Interfaz"
    ''' <summary>
    ''' Saves the INI already sitting in RutaTempINI from the last fetch without downloading again;
    ''' btnGuardar is enabled by the information panel's fetch, and the dialog's default name is the
    ''' trimmed HTTPFileName left by that fetch.
    ''' </summary>
    Private Sub DescargarArchivoCache()

        Try
            TextoFeed = ""

            savefile.FileName = HTTPFileName
            savefile.Filter = "DVB/PCTV (*.ini)|*.ini|Text (*.txt)|*.txt"

            sEstado1.Text = "Saving (Cache) .."
            DialogResult = savefile.ShowDialog()
            If DialogResult = Windows.Forms.DialogResult.OK Then
                If PersonalizarNombreININameToolStripMenuItem.CheckState = CheckState.Checked Then
                    ' With custom naming on, the prompt defaults to the current name; clearing it
                    ' or pressing Cancel (InputBox then returns an empty string) aborts before
                    ' anything is moved, so the temporary file stays in place.
                    sINIname = InputBox("Nombre por defecto:" & vbNewLine & vbNewLine & "[SATTYPE]" & vbNewLine & "2=" & sINIname & vbNewLine & vbNewLine & "Nuevo nombre:", "Establecer nombre para este satelite", sINIname)
                    If sINIname <> "" Then
                        'Calculo valor del name
                        GuardarINI(RutaTempINI, "SATTYPE", "2", sINIname)
                    Else
                        sEstado1.Text = "Save -Aborted-"
                        Exit Sub
                    End If
                End If

                ' File.Move throws if the target exists, so a file the user chose to overwrite in
                ' the dialog is deleted first.
                If File.Exists(savefile.FileName) Then File.Delete(savefile.FileName)
                ' The move consumes RutaTempINI, which is why btnGuardar is disabled after
                ' success: a second save would have no source file.
                File.Move(RutaTempINI, savefile.FileName)
                sEstado1.Text = "Saved successfully (" & HTTPFileName & ")"
                listSat.SelectedItems(0).ForeColor = Color.Gray
                SumarDescarga(listSat.SelectedItems(0).Text)


                btnGuardar.Enabled = False

            Else
                sEstado1.Text = "Save -Aborted-"
                ' On cancel the temporary file is untouched, so the button stays available for
                ' another try.
                btnGuardar.Enabled = True

            End If

        Catch
            ' The temporary file may still exist after an error, so saving is offered again.
            btnGuardar.Enabled = True
            sEstado1.Text = "Error interno"
            MsgBox("Error interno. Por favor, cualquier error reportalo en http://forum.example/foro" & vbNewLine & "Descripcion Error: " & Err.Description, MsgBoxStyle.Critical, "Error int")
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Fetches the item at index ID and stores it in Downloadfolder with no dialog, no prompt and
    ''' no download report; Downloadfolder is joined to the file name by plain concatenation, so it
    ''' needs a trailing separator. Failures show only in the status bar.
    ''' </summary>
    Private Sub DescargarArchivoQuick(ByVal ID As Integer, ByVal Downloadfolder As String)
        Try

            If Lang = "en" Then

            Else

            End If
            Application.DoEvents()
            GetINIFile(listSat.Items(ID).Tag, RutaTempINI, ID)
            ' Column 2 shows the parsed HTTP status whether or not the fetch succeeded.
            listSat.Items(ID).SubItems(2).Text = ParseHTTPstatus(HTTPStatus)


            If HTTPFileName <> "" Then
                ' Only the last eight characters of the server's file name are kept, here and in
                ' every other fetch path.
                HTTPFileName = Microsoft.VisualBasic.Right(HTTPFileName, 8)
                ' Unlike the interactive paths, an empty sINIname stops here and leaves the
                ' fetched file unsaved in RutaTempINI.
                If sINIname <> "" Then
                    GuardarINI(RutaTempINI, "SATTYPE", "2", sINIname)
                Else
                    Exit Sub
                End If

                If File.Exists(Downloadfolder & HTTPFileName) Then File.Delete(Downloadfolder & HTTPFileName)

                File.Move(RutaTempINI, Downloadfolder & HTTPFileName)

                ' Grey marks a row whose file has been saved.
                listSat.Items(ID).ForeColor = Color.Gray
            Else

            End If

        Catch ex As Exception
            sEstado1.Text = Err.Description
        End Try
    End Sub
    ''' <summary>
    ''' Interactive download-and-save for the selected item; with Feeds True the INI is reduced by
    ''' GetFeedsINI before saving, and TextoFeed carries a " [Feeds]" tag.
    ''' </summary>
    Private Sub DescargarArchivo(Optional ByVal Feeds As Boolean = False)
        Try
            TextoFeed = ""
            If Feeds = True Then TextoFeed = " [Feeds]"
            sEstado1.Text = "Connecting with service ..."
            listSat.SelectedItems(0).SubItems(2).Text = "Working .."
            ' Lets the "Working .." text paint before GetINIFile holds the UI thread.
            Application.DoEvents()
            GetINIFile(listSat.SelectedItems(0).Tag, RutaTempINI, listSat.SelectedItems(0).Index)
            listSat.SelectedItems(0).SubItems(2).Text = ParseHTTPstatus(HTTPStatus)


            ' An empty HTTPFileName after GetINIFile is treated as a failed download, and the
            ' status bar then shows the raw HTTPStatus number.
            If HTTPFileName <> "" Then
                HTTPFileName = Microsoft.VisualBasic.Right(HTTPFileName, 8)
                savefile.FileName = HTTPFileName
                savefile.Filter = "DVB/PCTV (*.ini)|*.ini|Texto (*.txt)|*.txt"

                sEstado1.Text = "Saving (WebUpdate) .."
                DialogResult = savefile.ShowDialog()
                If DialogResult = Windows.Forms.DialogResult.OK Then
                    If PersonalizarNombreININameToolStripMenuItem.CheckState = CheckState.Checked Then
                        sINIname = InputBox("Nombre por defecto:" & vbNewLine & vbNewLine & "[SATTYPE]" & vbNewLine & "2=" & sINIname & vbNewLine & vbNewLine & "Nuevo nombre:", "Establecer nombre para este satelite", sINIname)
                        If sINIname <> "" Then
                            'Calculo valor del name
                            GuardarINI(RutaTempINI, "SATTYPE", "2", sINIname)
                        Else
                            sEstado1.Text = "Save -Aborted-"
                            Exit Sub
                        End If

                    End If
                    ' The rename runs first, so a rewritten "2=" line is already in the file
                    ' GetFeedsINI re-reads; passing "" makes it overwrite RutaTempINI itself.
                    If Feeds = True Then
                        GetFeedsINI("")
                    End If
                    If File.Exists(savefile.FileName) Then File.Delete(savefile.FileName)
                    File.Move(RutaTempINI, savefile.FileName)
                    sEstado1.Text = "Saved successfully (" & HTTPFileName & ")"
                    listSat.SelectedItems(0).ForeColor = Color.Gray
                    SumarDescarga(listSat.SelectedItems(0).Text)
                Else
                    sEstado1.Text = "Save -Abort-"
                End If
            Else
                sEstado1.Text = "Download Error (" & HTTPStatus & ")"
            End If
        Catch
            sEstado1.Text = "Error"
            MsgBox("Error interno. Por favor, cualquier error reportalo en http://forum.example/foro" & vbNewLine & "Descripcion Error: " & Err.Description, MsgBoxStyle.Critical, "Error int")
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Rewrites an INI as its header plus a renumbered [DVB] list of feed entries. Lines up to the
    ''' first one starting with "2=" form the header; if there is none, the whole file is copied as
    ''' header. From the first line containing "feed" onward, each line contributes the text after
    ''' its first "=" when that text starts with two digits. For example, "7=12345,H" gives
    ''' "12345,H", written as "1=12345,H", while "[DVB]" (no "=", so the whole line) is skipped
    ''' because "[D" is not numeric.
    ''' </summary>
    Private Sub GetFeedsINI(ByVal FileName As String)
        Dim SatActual As String
        Dim numfeeds As Short
        Dim Linea As String
        Dim enfeed As Boolean = False
        Dim txtfeedsIni As String = ""
        Dim arrayINI As New ArrayList
        Dim txtfeedsINISat As String = ""
        Dim PosIgual As Short
        Dim FinCabecera As Boolean = False

        Dim oSr As System.IO.StreamReader
        Dim oSw As System.IO.StreamWriter

        ' The whole file is buffered and the reader closed before any writing, which is what lets
        ' FileName be the same RutaTempINI that was read.
        oSr = New System.IO.StreamReader(RutaTempINI)

        Linea = ""
        Do
            Linea = oSr.ReadLine()

            If Not Linea Is Nothing Then
                arrayINI.Add(Linea)

            End If


        Loop Until Linea Is Nothing

        oSr.Close()

        'Calculos
        For Each Linea In arrayINI
            'Buscar numero del sat [DVB] - 0=?

            If FinCabecera = False Then txtfeedsIni &= (Linea & vbNewLine)
            ' The header line is appended before this test sets FinCabecera, so the "2=" line itself is
            ' kept and copying stops right after it.
            If Microsoft.VisualBasic.Left(Linea, 2) = "2=" Then
                FinCabecera = True

            End If

            ' The flag never resets, so every later line is scanned, including the line that set
            ' it.
            If InStr(Linea, "feed") > 0 Then
                enfeed = True

            End If

            If enfeed = True Then
                PosIgual = InStr(Linea, "=")
                SatActual = Microsoft.VisualBasic.Right(Linea, Microsoft.VisualBasic.Len(Linea) - PosIgual)
                If IsNumeric(Microsoft.VisualBasic.Left(SatActual, 2)) Then
                    numfeeds += 1
                    txtfeedsINISat &= (numfeeds & "=" & SatActual & vbNewLine)
                End If
            End If

        Next

        ' The count line "0=n" precedes the entries, so n equals the number of numbered lines that
        ' follow; with no matches it reads "0=0".
        txtfeedsIni &= "[DVB]" & vbNewLine & "0=" & numfeeds & vbNewLine & txtfeedsINISat


        ' An empty name means the temporary file is overwritten in place.
        If FileName = "" Then FileName = RutaTempINI

        oSw = New System.IO.StreamWriter(FileName)
        oSw.Write(txtfeedsIni)
        oSw.Flush()
        oSw.Close()

    End Sub
    ''' <summary>
    ''' Counts one download locally and remotely. It bumps INIDownloads and strips the degree
    ''' markings from the label to form the id: "13.0º E" becomes "13E" and "19.2º E" becomes
    ''' "19.2E". It then reports that id to the counter service and adds one to the selected row's
    ''' download column.
    ''' </summary>
    Private Sub SumarDescarga(ByVal posicion As String)

        Try
            INIDownloads += 1
            'Calculo valor del name
            posicion = Replace(posicion, ".0º ", "")
            posicion = Replace(posicion, ".0º ", "")
            posicion = Replace(posicion, "º ", "")
            posicion = Replace(posicion, "º ", "")

            PeticionHTTP("http://counter.example/control/easytp/downloads.php?id=" & posicion, "easytp")

            ' VB converts the column text to a number for the addition; a non-numeric value
            ' throws, and the catch shows "No avaliable" instead.
            listSat.SelectedItems(0).SubItems(3).Text = listSat.SelectedItems(0).SubItems(3).Text + 1


        Catch ex As Exception
            listSat.SelectedItems(0).SubItems(3).Text = "No avaliable"
        End Try

    End Sub
    ''' <summary>
    ''' Allows one vote per satellite per session; Votos collects every key already voted on, each
    ''' between bars so that one key is not found inside another.
    ''' </summary>
    Private Sub SumarRate(ByVal rate As Short)
        Try
            Dim posicion As String = listSat.SelectedItems(0).Text

            'Calculo valor del name
            posicion = Replace(posicion, ".0º ", "")
            posicion = Replace(posicion, ".0º ", "")
            posicion = Replace(posicion, "º ", "")
            posicion = Replace(posicion, "º ", "")
            ' The same stripping as in SumarDescarga gives the key sent to the service and stored
            ' in Votos.
            If InStr(Votos, "|" & posicion & "|") > 0 Then
                sEstado1.Text = "Already rate this satellite!"
                Exit Sub
            End If
            ' The request and the column update come before Votos is extended, so if either throws
            ' the key is not recorded and the user can vote again.
            PeticionHTTP("http://counter.example/control/easytp/rates.php?id=" & posicion & "&&rate=" & rate, "easytp")

            ' The rate is added numerically to the current points in column 4.
            listSat.SelectedItems(0).SubItems(4).Text = listSat.SelectedItems(0).SubItems(4).Text + rate
            sEstado1.Text = "Rate " & rate & " points to " & listSat.SelectedItems(0).SubItems(1).Text
            Votos &= "|" & posicion & "|"
        Catch ex As Exception
            listSat.SelectedItems(0).SubItems(4).Text = "No avaliable"
        End Try

    End Sub
    ''' <summary>
    ''' Fills the download column of every row from the remote downloads.dat, read as one "id=count"
    ''' pair per line. Each row's label is stripped as in SumarDescarga and compared against every
    ''' line's key. A later matching line overwrites an earlier one, and rows with no match keep
    ''' their text.
    ''' </summary>
    Private Sub MostrarDescargas()
        Try
            ' Turns off the WinForms cross-thread check so listSat can be written when this runs
            ' off the UI thread.
            Control.CheckForIllegalCrossThreadCalls = False
            Dim Respuesta As String = PeticionHTTP("http://counter.example/control/easytp/downloads.dat", "easytp")
            Dim lineslist() As String = Split(Respuesta, vbNewLine)
            Dim i As Short
            For i = 0 To listSat.Items.Count - 1
                Dim posicion As String = listSat.Items(i).Text
                posicion = Replace(posicion, ".0º ", "")
                posicion = Replace(posicion, ".0º ", "")
                posicion = Replace(posicion, "º ", "")
                posicion = Replace(posicion, "º ", "")
                Dim j As Short
                For j = 0 To UBound(lineslist, 1)
                    Dim Campos As String() = Split(lineslist(j), "=")
                    ' A matching key on a line with no "=" has no Campos(1), throws, and ends the
                    ' whole pass in the catch.
                    If Campos(0) = posicion Then
                        listSat.Items(i).SubItems(3).Text = Campos(1)
                    End If
                Next
            Next

        Catch ex As Exception
            listSat.SelectedItems(0).SubItems(3).Text = "No avaliable"

        End Try
    End Sub
    ''' <summary>
    ''' Same scan as MostrarDescargas, run against rates.dat and writing the points into column 4.
    ''' </summary>
    Private Sub MostrarRates()
        Try
            Control.CheckForIllegalCrossThreadCalls = False
            Dim Respuesta As String = PeticionHTTP("http://counter.example/control/easytp/rates.dat", "easytp")
            Dim lineslist() As String = Split(Respuesta, vbNewLine)
            Dim i As Short
            Dim Puntos As Integer
            For i = 0 To listSat.Items.Count - 1
                Dim posicion As String = listSat.Items(i).Text
                posicion = Replace(posicion, ".0º ", "")
                posicion = Replace(posicion, ".0º ", "")
                posicion = Replace(posicion, "º ", "")
                posicion = Replace(posicion, "º ", "")
                Dim j As Short
                For j = 0 To UBound(lineslist, 1)
                    Dim Campos As String() = Split(lineslist(j), "=")
                    If Campos(0) = posicion Then
                        ' Assigning to the Integer forces a numeric conversion, so a non-numeric
                        ' value throws and stops the pass; the catch then writes "0" to the
                        ' selected row only.
                        Puntos = Campos(1)
                        listSat.Items(i).SubItems(4).Text = Puntos
                    End If
                Next
            Next
        Catch ex As Exception
            listSat.SelectedItems(0).SubItems(4).Text = "0"

        End Try
    End Sub

    Private Sub DescargarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescargarToolStripMenuItem.Click
        DescargarArchivo()
    End Sub
    ''' <summary>
    ''' Maps the status code left by GetINIFile to the text shown in column 2; 0 is reported as a
    ''' timeout, and an unlisted code passes through, so 418 gives "HTTP/1.1 418 [Unknown]". With no
    ''' declared return type, the function returns Object.
    ''' </summary>
    Private Function ParseHTTPstatus(ByVal Estado As Short)

        Select Case Estado
            Case 0 : Return "TimeOut!"
            Case 200 : Return "HTTP/1.1 200 OK"
            Case 202 : Return "HTTP/1.1 202 Aceptada"
            Case 204 : Return "HTTP/1.1 204 Sin contenido"
            Case 206 : Return "HTTP/1.1 206 Contenido parcial"
            Case 302 : Return "HTTP/1.1 302 Movido temp."
            Case 303 : Return "HTTP/1.1 303 Movido temp."
            Case 307 : Return "HTTP/1.1 307 Redirección temp."
            Case 400 : Return "HTTP/1.1 400 Solicitud incorrecta"
            Case 401 : Return "HTTP/1.1 401 No autorizado"
            Case 403 : Return "HTTP/1.1 403 Prohibido"
            Case 404 : Return "HTTP/1.1 404 Recurso no encontrado"
            Case 408 : Return "HTTP/1.1 408 TimeOut"
            Case 500 : Return "HTTP/1.1 500 Error interno"
            Case Else : Return "HTTP/1.1 " & Estado & " [Unknown]"
        End Select
    End Function

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub tContr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tContr.Tick


        ' Polls until the background worker finishes; the timer is stopped first so GetSATS2 runs
        ' only once. The counts are read once the list is filled.
        If work_http.IsBusy = False Then
            tContr.Enabled = False

            GetSATS2()
            work_descargas.RunWorkerAsync()

        End If


    End Sub
    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub listSat_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles listSat.ColumnClick
        SortMyListView(listSat, e.Column, False, True)
    End Sub

    Private Sub listSat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listSat.DoubleClick
        DescargarArchivo()
    End Sub

    Private Sub listSat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSat.SelectedIndexChanged
        ' The five items are enabled only while something is selected, because the shown handlers
        ' behind them index SelectedItems(0).
        If listSat.SelectedItems.Count > 0 Then
            DescargarToolStripMenuItem.Enabled = True
            DescargarSoloFeedsToolStripMenuItem.Enabled = True
            AbrirToolStripMenuItem.Enabled = True
            InformacionToolStripMenuItem.Enabled = True
            VotarEsteSateliteToolStripMenuItem.Enabled = True
            ' "&&" displays a literal "&" instead of marking a mnemonic key.
            DescargarToolStripMenuItem.Text = "Download && Save"
            DescargarSoloFeedsToolStripMenuItem.Text = "Download && Save (Feeds only)"
            ' Summarises the selection with its download and rate columns.
            sEstado1.Text = listSat.SelectedItems(0).Text & " - " & listSat.SelectedItems(0).SubItems(1).Text & " (DL: " & listSat.SelectedItems(0).SubItems(3).Text & ", Rate: " & listSat.SelectedItems(0).SubItems(4).Text & ")"

        Else
            DescargarSoloFeedsToolStripMenuItem.Enabled = False
            DescargarToolStripMenuItem.Enabled = False
            AbrirToolStripMenuItem.Enabled = False
            InformacionToolStripMenuItem.Enabled = False
            VotarEsteSateliteToolStripMenuItem.Enabled = False

        End If

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Closing the panel re-enables the kHz option that InformacionToolStripMenuItem_Click disables
    ''' while the panel is shown.
    ''' </summary>
    Private Sub btnhide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhide.Click
        sEstado1.Text = "Ready."
        InfoPanel.Hide()
        UsarKhzToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Fetches the selected INI into RutaTempINI and shows its details in InfoPanel without saving;
    ''' the file stays there for btnGuardar to save through DescargarArchivoCache.
    ''' </summary>
    Private Sub InformacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformacionToolStripMenuItem.Click
        TextoFeed = ""
        sEstado1.Text = "Connecting with service ..."
        listSat.SelectedItems(0).SubItems(2).Text = "Working .."
        Application.DoEvents()
        GetINIFile(listSat.SelectedItems(0).Tag, RutaTempINI, listSat.SelectedItems(0).Index)
        listSat.SelectedItems(0).SubItems(2).Text = ParseHTTPstatus(HTTPStatus)


        If HTTPFileName <> "" Then

            HTTPFileName = Microsoft.VisualBasic.Right(HTTPFileName, 8)


            With listSat.SelectedItems(0)

                'Establecer informacion del sat en el panel de informacion
                sEstado1.Text = "Show information about " & .SubItems(1).Text
                lblhttpname.Text = "Satellite name: " & .SubItems(1).Text
                lblininame.Text = "Satellite name (ini): " & LeerINI(RutaTempINI, "SATTYPE", "2", "", "")
                lblfilename.Text = "FileName: " & HTTPFileName
                lbltps.Text = "Transponders: " & LeerINI(RutaTempINI, "DVB", "0", "", "")
                ' The old transponder count is read from the registry before GuardarREG overwrites
                ' it with the new [DVB] "0" value, so the two labels compare the previous fetch
                ' with this one.
                lblnewtps.Text = "Transponders (Old): " & LeerREG(.SubItems(0).Text, "\Transponders")
                lblorbitalpos.Text = "Orbital Position: " & .SubItems(0).Text
                GuardarREG(.SubItems(0).Text, LeerINI(RutaTempINI, "DVB", "0", "", ""), "\Transponders")
                Dim posicion As String = .SubItems(0).Text
                posicion = Replace(posicion, ".0º ", "")
                posicion = Replace(posicion, ".0º ", "")
                posicion = Replace(posicion, "º ", "")
                posicion = Replace(posicion, "º ", "")
                ' The link uses the same stripped position as the counter ids.
                LinkWeb = "http://es.kingofsat.net/pos-" & posicion & ".php"

            End With
            Dim Texto As String = LeerREG(listSat.SelectedItems(0).Text, "\Notas")
            ' Notes are stored on one line with "#%&" standing for line breaks; a stored "0" is
            ' shown as no note.
            txtNote.Text = Replace(Texto, "#%&", vbNewLine)
            If txtNote.Text = "0" Then txtNote.Text = ""
            btnGuardar.Enabled = True

            InfoPanel.Show()
            UsarKhzToolStripMenuItem.Enabled = False
        Else
            sEstado1.Text = "Error getting information (" & Err.Number & ")"
        End If
    End Sub

    ''' <summary>
    ''' Opens LinkWeb with the shell's default handler.
    ''' </summary>
    Private Sub lblLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLink.LinkClicked
        System.Diagnostics.Process.Start(LinkWeb)
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        fAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles the check mark by hand; setting Checked to False also clears CheckState.
    ''' </summary>
    Private Sub UsarNombreHTTPEnNombreINIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsarNombreHTTPEnNombreINIToolStripMenuItem.Click
        If UsarNombreHTTPEnNombreINIToolStripMenuItem.CheckState = CheckState.Checked Then
            UsarNombreHTTPEnNombreINIToolStripMenuItem.Checked = False
        Else
            UsarNombreHTTPEnNombreINIToolStripMenuItem.CheckState = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' Clears the box on focus so a search starts from empty text.
    ''' </summary>
    Private Sub txtfind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfind.GotFocus
        txtfind.Text = ""
    End Sub

    Private Sub txtfind_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfind.KeyPress
        ' Enter runs the search, and marking the key handled keeps the Enter character out of the
        ' text box.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            CargarSatList(txtfind.Text)

        End If
    End Sub

    Private Sub txtfind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfind.TextChanged

    End Sub

    Private Sub VisitaLaWebDelAutorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitaLaWebDelAutorToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://forum.example")
    End Sub

    Private Sub USALSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USALSToolStripMenuItem.Click
        fUsals.ShowDialog()
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click

        TextoFeed = ""
        DescargarArchivoCache()

    End Sub

    Private Sub ToolStripComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.Click


    End Sub

    Private Sub btnbuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbuscar.Click
        CargarSatList(txtfind.Text)
    End Sub

    Private Sub btnShowall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowall.Click
        ' Passes an empty filter to CargarSatList and clears the search box to match.
        CargarSatList("")
        txtfind.Text = ""
    End Sub

    Private Sub PonerMesYAñoININameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PonerMesYAñoININameToolStripMenuItem.Click
        If PonerMesYAñoININameToolStripMenuItem.CheckState = CheckState.Checked Then
            PonerMesYAñoININameToolStripMenuItem.Checked = False
        Else
            PonerMesYAñoININameToolStripMenuItem.CheckState = CheckState.Checked
        End If

    End Sub

    Private Sub PersonalizarNombreININameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalizarNombreININameToolStripMenuItem.Click
        If PersonalizarNombreININameToolStripMenuItem.CheckState = CheckState.Checked Then
            PersonalizarNombreININameToolStripMenuItem.Checked = False
        Else
            PersonalizarNombreININameToolStripMenuItem.CheckState = CheckState.Checked
        End If

    End Sub

    ''' <summary>
    ''' Fetches the selected INI and opens RutaTempINI with whatever program the shell associates
    ''' with it; nothing is saved or counted.
    ''' </summary>
    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem.Click
        TextoFeed = ""
        sEstado1.Text = "Connecting with service ..."
        listSat.SelectedItems(0).SubItems(2).Text = "Working .."
        Application.DoEvents()
        GetINIFile(listSat.SelectedItems(0).Tag, RutaTempINI, listSat.SelectedItems(0).Index)
        listSat.SelectedItems(0).SubItems(2).Text = ParseHTTPstatus(HTTPStatus)


        If HTTPFileName <> "" Then

            HTTPFileName = Microsoft.VisualBasic.Right(HTTPFileName, 8)


            With listSat.SelectedItems(0)


                'Abrir el archivo TMP
                sEstado1.Text = "Opening.. " & .SubItems(1).Text
                Process.Start(RutaTempINI)
                sEstado1.Text = "Opened " & .SubItems(1).Text

            End With


        Else
            sEstado1.Text = "Error abriendo archivo (" & Err.Number & ")"

        End If
    End Sub

#End Region

End Class
