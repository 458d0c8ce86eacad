' Fetches a satellite list page, parses it into the listSat view and caches it in an INI file in
' the temp folder, reloading it from that cache on later starts. fMain_Load sets the temp paths,
' restores window settings and calls ComprobarSatList. That call either starts work_http to fetch
' the page into CodigoBruto, which GetSATS2 parses, or reloads the cache through CargarSatList and
' starts work_descargas. GetSATS2 and CargarSatList build rows with the same six columns, and
' GuardarSatList writes those columns back. On close, settings are saved through GuardarREG and a
' usage line is posted before the process ends.
Imports System.IO
Imports System.ComponentModel
Imports System.Security.Principal
Imports System.Windows.Forms

Partial Public Class fMain
    Inherits System.Windows.Forms.Form

    'Declaracion de variables publicas y/o privadas

    Public Sub GetSATS2()
        Try
            ' Turns off the cross-thread check for every control in the process.
            Control.CheckForIllegalCrossThreadCalls = False
            Dim lstPOS As String
            Dim lstNAME As String
            Dim lstFreq As String
            Dim lstPol As String
            Dim lstSR As String
            Dim lstFEC As String
            Dim lstID As String
            Dim lstURL As String
            Dim line As String

            sEstado1.Text = "Updating list ..."
            HTTPFileName = 0
            HTTPStatus = 0
            listSat.Items.Clear()

            Dim i As Short, f, p As Integer

            ' Cuts the map area out of CodigoBruto between two fixed markers. If the start marker
            ' is missing, InStr returns 0, Mid rejects a start of 0 and the Catch shows the error
            ' status.
            f = InStr(CodigoBruto, "id=""textDiv""><AREA", CompareMethod.Text)
            p = InStr(CodigoBruto, "></MAP><IMG SRC=")
            Dim CodigoFiltrado = Mid(CodigoBruto, f, p - f)

            Dim arr() As String
            arr = Split(CodigoFiltrado, "HREF=")
            lstNAME = "None"
            lstPOS = "None"
            lstFreq = "None"
            lstPol = "None"
            lstFEC = "None"
            lstSR = "None"
            lstURL = "None"
            line = "None"

            ' Starts at 1 because arr(0) holds the text before the first HREF=, which is not a
            ' satellite entry.
            For i = 1 To UBound(arr)
                ' Keeps the window repainting while the loop runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()

                Dim sINFO() As String = Split(arr(i), """")
                ' The title with coordinates sits between the second pair of quotes. Example: "Sat
                ' A (19.2&deg;E)" gives name "Sat A", position "19.2º E", lstLatLon "19.2E" and
                ' URL "dl.php?pos=19.2E&fkhz=0".
                lstNAME = sINFO(3)
                ' Only the last "(" part is taken as coordinates, so a name that contains its own
                ' parentheses keeps them.
                Dim splitNcoords() As String = Split(lstNAME, "(")
                Dim coords As String = splitNcoords(UBound(splitNcoords))
                lstNAME = Replace(lstNAME, coords, "")
                ' Removing the coordinates leaves "Sat A (", and dropping two characters strips
                ' the space and the "(".
                lstNAME = Strings.Left(lstNAME, Len(lstNAME) - 2)
                Dim lstPOS2 As String = Replace(coords, "&deg;", "º ")
                ' Drops the closing ")" that was carried over from the coordinates.
                lstPOS = Strings.Left(lstPOS2, Len(lstPOS2) - 1)
                Dim lstLatLon As String = Replace(lstPOS, "º ", "")
                lstURL = "dl.php?pos=" & lstLatLon & "&fkhz=0"

                ' Columns are position, name, status, two counters set to "0", and the ID added
                ' below; GuardarSatList and CargarSatList rely on this order.
                Dim satListItem As New System.Windows.Forms.ListViewItem
                satListItem.Text = lstPOS
                satListItem.SubItems.Add(lstNAME)
                satListItem.SubItems.Add("Ready.")
                satListItem.SubItems.Add("0")
                satListItem.SubItems.Add("0")
                ' West positions count down from 3600 after the dot is removed. Example: "30.0W"
                ' becomes "300", and 3600 - 300 gives "3300" once the number is converted back
                ' into the string.
                If InStr(lstPOS, "W") > 0 Then
                    lstLatLon = Replace(lstLatLon, "W", "")
                    lstLatLon = Replace(lstLatLon, ".", "")
                    lstID = 3600 - lstLatLon
                End If
                If InStr(lstPOS, "E") > 0 Then
                    lstLatLon = Replace(lstLatLon, "E", "")
                    lstLatLon = Replace(lstLatLon, ".", "")
                    ' East IDs of 1 to 3 digits are zero-padded to four, and 100.0E and on
                    ' already have four. Example: "19.2E" becomes "192", then "0192".
                    If lstLatLon.Length = 1 Then lstID = "000" & lstLatLon
                    If lstLatLon.Length = 2 Then lstID = "00" & lstLatLon
                    If lstLatLon.Length = 3 Then lstID = "0" & lstLatLon
                    If lstLatLon.Length = 4 Then lstID = lstLatLon
                End If
                ' A position with neither W nor E leaves lstID as it was from the previous entry.
                satListItem.SubItems.Add(lstID)
                satListItem.Tag = lstURL
                listSat.Items.Add(satListItem)
            Next
            ' The cache and the day stamp are written only after every entry has parsed.
            GuardarSatList()
            sEstado1.Text = "Satellites found: " & listSat.Items.Count & " (WebUpdate)"
            ' Items(0) throws on an empty list, which sends control to the Catch and disables the
            ' list.
            sEstado2.Text = listSat.Items(0).Text & " <> " & listSat.Items(listSat.Items.Count - 1).Text
            listSat.Enabled = True
        Catch
            sEstado1.Text = "Error receiving list(" & Err.Number & ")"
            sEstado2.Text = "Error"
            listSat.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' The form is hidden at once, so saving and posting happen out of sight.
    ''' </summary>
    Private Sub fMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Hide()
        ' From here on, a failure in saving settings or in the HTTP post does not stop the
        ' shutdown.
        On Error Resume Next
        GuardarConfiguracion()
        'EXPERIMENTAL
        Dim frase As String = "#" & DateTime.Now & "# UserName=" & Environment.UserName & ", ICVer=" & Application.ProductVersion & ", NETVer=" & Environment.Version.ToString & ", INI-Downloads=" & INIDownloads & ", Lang=" & Lang
        PeticionHTTP("http://www.stats-host.example/control/easytp/c.php", frase)
        'fin de experimental
        End
    End Sub
    ''' <summary>
    ''' Downloads every listed satellite into one folder the user picks, updating the status text
    ''' and barAll as it goes.
    ''' </summary>
    Private Sub DownloadAll()
        Try
            folderDialog.Description = "Folder to save all satellites." & vbNewLine & "All files overwrite!"
            DialogResult = folderDialog.ShowDialog
            If Me.DialogResult = DialogResult.OK Then
                Dim i As Short
                listSat.Enabled = False
                ' An empty list makes Maximum -1, which the progress bar rejects, so the Catch
                ' shows the message and re-enables the list.
                barAll.Maximum = listSat.Items.Count - 1
                barAll.Value = 0
                For i = 0 To listSat.Items.Count - 1
                    listSat.Items(i).EnsureVisible()
                    sEstado2.Text = i & " / " & (listSat.Items.Count - 1) & " Satellites downloaded"
                    ' The folder path gets a trailing backslash here, so DescargarArchivoQuick
                    ' receives a directory prefix.
                    DescargarArchivoQuick(i, folderDialog.SelectedPath & "\")
                    barAll.Value = i
                Next i

                listSat.Enabled = True
                sEstado1.Text = "done. " & listSat.Items.Count & " satellites downloaded."
                MsgBox("All done!", MsgBoxStyle.Information, "EasyTP")
                barAll.Value = 0
                listSat.Enabled = True
            End If
        Catch ex As Exception
            listSat.Enabled = True
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a comparer from the column's Tag: "Numeric", "Date" or "String".
    ''' </summary>
    Friend Sub SortMyListView(ByVal ListViewToSort As ListView, _
    ByVal ColumnNumber As Integer, _
        Optional ByVal Resort As Boolean = False, _
        Optional ByVal ForceSort As Boolean = False)

        ' Static locals keep the last column and order between calls and are shared by every
        ' ListView passed in.
        Static lvsColum As Integer = -1
        Static _SortOrder As SortOrder = SortOrder.Ascending
        Dim SortOrderToUse As SortOrder
        Dim ColumnType As String

        ' Resort keeps the previous order; clicking the same column again flips it; a new column
        ' starts ascending.
        If Resort = True Then
            SortOrderToUse = _SortOrder
        ElseIf lvsColum = ColumnNumber Then
            If _SortOrder = SortOrder.Ascending Then
                SortOrderToUse = SortOrder.Descending
            Else
                SortOrderToUse = SortOrder.Ascending
            End If
        Else
            SortOrderToUse = SortOrder.Ascending
        End If

        ' An untagged column is skipped unless ForceSort is set, in which case it is tagged
        ' "String" and sorted as text.
        If String.IsNullOrEmpty(ListViewToSort.Columns(ColumnNumber).Tag) = True AndAlso ForceSort = True Then
            ListViewToSort.Columns(ColumnNumber).Tag = "String"
        ElseIf String.IsNullOrEmpty(ListViewToSort.Columns(ColumnNumber).Tag) = True Then
            Exit Sub
        End If

        ColumnType = ListViewToSort.Columns(ColumnNumber).Tag.ToString

        ' Any other Tag value sets no comparer, but the column and order are still recorded below.
        If ColumnType = "Numeric" Then
            ListViewToSort.ListViewItemSorter = New ListViewNumericSort(ColumnNumber, SortOrderToUse)
        ElseIf ColumnType = "Date" Then
            ListViewToSort.ListViewItemSorter = New ListViewDateSort(ColumnNumber, SortOrderToUse)
        ElseIf ColumnType = "String" Then
            ListViewToSort.ListViewItemSorter = New ListViewStringSort(ColumnNumber, SortOrderToUse)
        End If

        lvsColum = ColumnNumber
        _SortOrder = SortOrderToUse
        ListViewToSort.ListViewItemSorter = Nothing

    End Sub

    ''' <summary>
    ''' fMain_Load compares the returned text literally with "Windows 7" and "Windows Vista", so
    ''' those strings must stay unchanged.
    ''' </summary>
    Public Function GetOSVersion() As String
        Dim OSVer As String = "Unknown"

        Select Case Environment.OSVersion.Platform
            ' Windows NT/XP/2000
            Case PlatformID.Win32NT
                ' An NT major version not listed here, or a minor version missing from the 5 and 6
                ' branches, leaves "Unknown".
                Select Case Environment.OSVersion.Version.Major
                    Case 3
                        OSVer = "Windows NT 3.51"
                    Case 4
                        OSVer = "Windows NT 4.0"
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                OSVer = "Windows 2000"
                            Case 1
                                OSVer = "Windows XP"
                            Case 2
                                OSVer = "Windows 2003"
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                OSVer = "Windows Vista"
                            Case 1
                                OSVer = "Windows 7"
                            Case 2
                                OSVer = "Windows 8**"

                        End Select

                    Case Else
                        OSVer = "Unknown"
                End Select
                ' Windows 95/Windows 98/Windows ME
            Case PlatformID.Win32Windows
                Select Case Environment.OSVersion.Version.Minor
                    Case 0
                        OSVer = "Windows 95"
                    Case 10
                        OSVer = "Windows 98"
                    Case 90
                        OSVer = "Winndows ME"
                    Case Else
                        OSVer = "Unknown"
                End Select
                ' Windows CE
            Case PlatformID.WinCE
                OSVer = "Win CE"
                ' Windows 3.1
            Case PlatformID.Win32S
                OSVer = "Win 3.1"
        End Select

        Return OSVer
    End Function

    Public Function IsRunningAsLocalAdmin() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim admins As IdentityReference
        Dim account As SecurityIdentifier

        ' Returns True when any group in the current token is the account administrator SID or the
        ' built-in Administrators SID. Where the groups can't be read (Mono), none is counted.
        Try
        For Each admins In identity.Groups
            ' Only references that can become a SecurityIdentifier are translated and checked.
            If admins.IsValidTargetType(GetType(SecurityIdentifier)) Then
                account = TryCast( _
                    admins.Translate(GetType(SecurityIdentifier)), _
                    SecurityIdentifier)
                If _
                    account.IsWellKnown(WellKnownSidType.AccountAdministratorSid) _
                    OrElse _
                    account.IsWellKnown(WellKnownSidType.BuiltinAdministratorsSid) _
                    Then
                    Return True
                End If
            End If
        Next
        Catch ex As NotImplementedException
        End Try

        Return False
    End Function

    Private Sub fMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "EasyTP " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        ' The warning appears only for a non-administrator on Vista or 7; every other system loads
        ' without it.
        If IsRunningAsLocalAdmin() = False Then
            If GetOSVersion() = "Windows 7" Then
                MsgBox("English: Need run this application as Administrator rights to work properly." & vbNewLine & vbNewLine & "Spanish: Necesario ejecutar esta aplicacion con derechos de administrador para un funcionamiento correcto.", MsgBoxStyle.Critical, "Windows 7")
            End If
            If GetOSVersion() = "Windows Vista" Then
                MsgBox("English: Need run this application as Administrator rights to work properly." & vbNewLine & vbNewLine & "Spanish: Necesario ejecutar esta aplicacion con derechos de administrador para un funcionamiento correcto.", MsgBoxStyle.Critical, "Windows Vista")
            End If
        End If
        'Definiendo variables de ficheros temporales
        RutaTempCache = System.IO.Path.GetTempPath & "satlist.cache"
        ' The temp paths must be set before ComprobarSatList, because the cache is read and
        ' written through RutaTempCache.
        RutaTempINI = System.IO.Path.GetTempPath & "temp.ini"
        'Usar campos locales (KHZ)
        ToolStripComboBox1.Text = ToolStripComboBox1.Items.Item(0)
        'Cargar configuracion anterior
        CargarConfiguracion()
        ComprobarSatList()
    End Sub
    Private Sub CargarConfiguracion()
        ' A stored "upd" of "0" skips the whole restore and leaves the designer defaults.
        If LeerREG("upd") = "0" Then
        Else
            Me.PersonalizarNombreININameToolStripMenuItem.CheckState = LeerREG("personalizar")
            Me.PonerMesYAñoININameToolStripMenuItem.CheckState = LeerREG("ponerfecha")
            Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.CheckState = LeerREG("nombrehttp")
            Me.UsarKhzToolStripMenuItem.CheckState = LeerREG("khz")
            Me.Height = LeerREG("h")
            Me.Width = LeerREG("w")
            ' The position is restored only when the stored top is not negative.
            If LeerREG("t") >= 0 Then
                Me.Left = LeerREG("l")
                Me.Top = LeerREG("t")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The key names must match those read back in CargarConfiguracion.
    ''' </summary>
    Private Sub GuardarConfiguracion()
        'Guardando variables
        GuardarREG("personalizar", PersonalizarNombreININameToolStripMenuItem.CheckState)
        GuardarREG("ponerfecha", PonerMesYAñoININameToolStripMenuItem.CheckState)
        GuardarREG("nombrehttp", UsarNombreHTTPEnNombreINIToolStripMenuItem.CheckState)
        GuardarREG("khz", UsarKhzToolStripMenuItem.CheckState)
        GuardarREG("h", Me.Height)
        GuardarREG("w", Me.Width)
        GuardarREG("l", Me.Left)
        GuardarREG("t", Me.Top)
    End Sub
    ''' <summary>
    ''' The status column is not saved; CargarSatList fills it with "..." when rebuilding.
    ''' </summary>
    Private Sub GuardarSatList(Optional ByVal GuardarUPD As Boolean = True)
        Dim i As Short
        ' Stores only the day of the month, which ComprobarSatList later compares with today's
        ' day.
        If GuardarUPD = True Then GuardarREG("upd", DateTime.Today.Day())
        ' Cache layout: SATINFO holds the count, and each entry has its own section, SAT_0, SAT_1
        ' and so on.
        GuardarINI(RutaTempCache, "SATINFO", "sats", listSat.Items.Count)
        For i = 0 To (listSat.Items.Count - 1)
            GuardarINI(RutaTempCache, "SAT_" & i, "pos", listSat.Items(i).SubItems(0).Text)
            GuardarINI(RutaTempCache, "SAT_" & i, "name", listSat.Items(i).SubItems(1).Text)
            GuardarINI(RutaTempCache, "SAT_" & i, "dl", listSat.Items(i).SubItems(3).Text)
            GuardarINI(RutaTempCache, "SAT_" & i, "rate", listSat.Items(i).SubItems(4).Text)
            GuardarINI(RutaTempCache, "SAT_" & i, "tag", listSat.Items(i).Tag)
            GuardarINI(RutaTempCache, "SAT_" & i, "id", listSat.Items(i).SubItems(5).Text)
        Next
    End Sub
    Private Sub ComprobarSatList()
        Try
            Dim UltimaComprobacion As Short = LeerREG("upd")
            ' Refreshes when the stored day and today's day differ by 14 or more in either
            ' direction. Example: stored 3 and today 20 gives 17, so the list is fetched again.
            If UltimaComprobacion - DateTime.Today.Day() >= 14 Or DateTime.Today.Day - UltimaComprobacion >= 14 Then
                tContr.Enabled = True
                work_http.RunWorkerAsync()
            Else
                CargarSatList("")
                work_descargas.RunWorkerAsync()
            End If
        Catch
            ' Any failure here, including an "upd" value that cannot convert to Short, takes the
            ' web refresh path.
            tContr.Enabled = True
            work_http.RunWorkerAsync()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the cache and keeps only names that contain Filtro, ignoring case.
    ''' </summary>
    Private Sub CargarSatList(ByVal Filtro As String)
        listSat.Items.Clear()
        Dim i As Short
        For i = 0 To (LeerINI(RutaTempCache, "SATINFO", "sats") - 1)
            Dim satListItem As New ListViewItem
            Dim retval As String = LeerINI(RutaTempCache, "SAT_" & i, "name")
            If InStr(UCase(retval), UCase(Filtro)) > 0 Then
                satListItem.Text = LeerINI(RutaTempCache, "SAT_" & i, "pos")
                satListItem.SubItems.Add(retval)
                satListItem.SubItems.Add("...")
                ' Passes "0" and "0000" as LeerINI's fourth argument, matching the placeholders
                ' GetSATS2 writes.
                satListItem.SubItems.Add(LeerINI(RutaTempCache, "SAT_" & i, "dl", , "0"))
                satListItem.SubItems.Add(LeerINI(RutaTempCache, "SAT_" & i, "rate", , "0"))
                satListItem.Tag = LeerINI(RutaTempCache, "SAT_" & i, "tag")
                satListItem.SubItems.Add(LeerINI(RutaTempCache, "SAT_" & i, "id", , "0000"))
                listSat.Items.Add(satListItem)
            Else
                ' With an empty filter, this branch adds the entries the substring test rejected,
                ' so the whole cache is listed.
                If Filtro = "" Then
                    satListItem.Text = LeerINI(RutaTempCache, "SAT_" & i, "pos")
                    satListItem.SubItems.Add(retval)
                    satListItem.SubItems.Add("...")
                    satListItem.SubItems.Add(LeerINI(RutaTempCache, "SAT_" & i, "dl", , "0"))
                    satListItem.SubItems.Add(LeerINI(RutaTempCache, "SAT_" & i, "rate", , "0"))
                    satListItem.Tag = LeerINI(RutaTempCache, "SAT_" & i, "tag")
                    satListItem.SubItems.Add(LeerINI(RutaTempCache, "SAT_" & i, "id", , "0000"))
                    listSat.Items.Add(satListItem)
                End If
            End If
        Next
        sEstado1.Text = "Satellites found: " & listSat.Items.Count & " (Cache)"
        Try
            ' An empty result makes Items(0) throw, so the range falls back to "0 <> 0".
            sEstado2.Text = listSat.Items(0).Text & " <> " & listSat.Items(listSat.Items.Count - 1).Text
        Catch
            sEstado2.Text = "0 <> 0"
        End Try
        listSat.Enabled = True
    End Sub
    Private Sub work_http_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles work_http.DoWork
        ' If GetHTML fails, CodigoBruto keeps its previous value. tContr_Tick parses the page and
        ' then starts the downloads worker. Both lines change the status bar, so they run on the UI
        ' thread.
        On Error Resume Next
        ' Invoke blocks the worker until the delegate ends, so the page download happens on the UI
        ' thread while the worker waits.
        Me.Invoke(New MethodInvoker(Sub()
                                        sEstado1.Text = "Connecting with service..."
                                        CodigoBruto = GetHTML("http://en.kingofsat.net/satellites.php", "SATUpdater")
                                    End Sub))
    End Sub
End Class
