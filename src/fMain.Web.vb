' Fetches satellite pages over HTTP and turns them into satellite INI files and a list view of
' satellites, reading and writing INI values through mINI. GetSATS parses page text already held
' in CodigoBruto into listSat rows whose Tag holds a relative download path. GetINIFile later
' prefixes that path with the site host, fetches it through GetHTML, writes the body to a file and
' may rename its SATTYPE entry. GetHTML and GetSATS share HTTPFileName, HTTPStatus, the status
' labels and listSat's enabled state with the rest of the form.
Partial Public Class fMain
    Inherits System.Windows.Forms.Form

#Region "Funciones"

    ' Procedimiento bueno
    Function LeerINI(ByVal sRutaINI As String, ByRef sSeccion As String, ByRef sClave As String, Optional ByRef sValor As String = "", Optional ByRef Defecto As String = "") As String
        ' A missing key and a key with an empty value both give Defecto.
        Dim CONTENIDO As String = mINI.IniGet(sRutaINI, sSeccion, sClave, sValor)
        If CONTENIDO = "" Then
            Return Defecto
        End If
        Return CONTENIDO
    End Function

    ' Procedimiento bueno
    Sub GuardarINI(ByVal sRutaINI As String, ByRef sSeccion As String, ByRef sClave As String, ByRef sValor As String)
        mINI.IniWrite(sRutaINI, sSeccion, sClave, sValor)
    End Sub

    ' Procedimiento magico
    Function GetHTML(ByVal URL As String, ByVal UserAgent As String) As String
        ' Two requests go to the same URL. This first one uses default settings and only supplies
        ' the Content-disposition header and status code. The second one, with the user agent,
        ' redirects and a ten-second timeout, supplies the body.
        Dim firstRequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(URL)
        Dim strResponse As String, request As System.Net.HttpWebRequest, Response As System.Net.HttpWebResponse, firstResponse As System.Net.HttpWebResponse, StrBuffer(0 To 256) As Char, charactersReaded As Integer, strChunk As String, streamRes As System.IO.Stream, strmReader As System.IO.StreamReader
        Try
            System.Windows.Forms.Application.DoEvents()
            firstResponse = firstRequest.GetResponse()
            request = System.Net.HttpWebRequest.Create(URL)
            If Not UserAgent = "" Then request.UserAgent = UserAgent
            request.AllowAutoRedirect = True
            request.UseDefaultCredentials = True
            request.Timeout = 10000
            Response = request.GetResponse()
            streamRes = Response.GetResponseStream
            strmReader = New System.IO.StreamReader(streamRes)
            ' Reads at most 256 characters per call into the 257-slot buffer. A read of 0 marks
            ' the end of the stream and stops the loop.
            charactersReaded = strmReader.Read(StrBuffer, 0, 256)
            strResponse = ""
            Do While charactersReaded > 0
                strChunk = New String(StrBuffer, 0, charactersReaded)
                charactersReaded = strmReader.Read(StrBuffer, 0, 256)
                strResponse &= strChunk
            Loop
            If Lang = "en" Then
                sEstado1.Text = URL & " ..."
            Else
                sEstado1.Text = URL & " ..."
            End If
            ' These fields come from the first response, not from the one whose body is returned.
            HTTPFileName = firstResponse.GetResponseHeader("Content-disposition")
            HTTPStatus = firstResponse.StatusCode
            strmReader.Close()
            streamRes.Close()
            Response.Close()
            firstResponse.Close()
            Return strResponse
        Catch Excepcion As Exception
            ' What was opened before the failure is closed, so its connection is handed back.
            If Response IsNot Nothing Then Response.Close()
            If firstResponse IsNot Nothing Then firstResponse.Close()
            listSat.Enabled = True
            HTTPFileName = ""
            HTTPStatus = 0
            ' On any failure the error number comes back as a string, which GetINIFile detects
            ' with IsNumeric. The header fields are cleared and listSat is re-enabled.
            Return Err.Number
        End Try
    End Function

    'One more func:
    Private Function PeticionHTTP(ByVal URL As String, ByVal UserAgent As String) As String
        ' Reads the body the same way as GetHTML but makes a single request with a five-second
        ' timeout. It always sets the user agent and echoes each chunk to the console. Exceptions
        ' are not caught here and reach the caller.
        Dim request As System.Net.HttpWebRequest
        request = System.Net.HttpWebRequest.Create(URL)
        request.UserAgent = UserAgent
        request.UseDefaultCredentials = True
        request.Timeout = 5000
        request.AllowAutoRedirect = True
        Dim response As System.Net.HttpWebResponse
        response = request.GetResponse()
        Dim strm As System.IO.Stream
        Dim buf(0 To 256) As Char
        strm = response.GetResponseStream
        Dim sr As System.IO.StreamReader
        sr = New System.IO.StreamReader(strm)
        Dim str As String, i As Integer
        i = sr.Read(buf, 0, 256)
        str = ""
        Do While i > 0
            Dim s As New String(buf, 0, i)
            Console.Write(s)
            i = sr.Read(buf, 0, 256)
            str += s
        Loop
        ' Closing the response hands its connection back; Mono keeps it busy until then.
        response.Close()
        Return str
    End Function

    ' Función magica
    Sub GetINIFile(ByVal DownloadLink As String, ByVal FileName As String, ByVal SatlistIndex As Integer)
        Dim CodigoBruto As String
        ' Flips the fkhz=0 flag that GetSATS put into each Tag to fkhz=1.
        If UsarKhzToolStripMenuItem.CheckState = CheckState.Checked Then DownloadLink = Replace(DownloadLink, "fkhz=0", "fkhz=1")
        CodigoBruto = GetHTML("http://en.kingofsat.net/" & DownloadLink, "UpdateTransponders")

        ' A numeric body is GetHTML's error code, so nothing is written.
        If Not (IsNumeric(CodigoBruto)) Then
            ' Replaces the site credit text with "[" before the body is saved as INI text.
            CodigoBruto = Replace(CodigoBruto, "          [ downloaded from www.kingofsat.net (c)", "[")
            ' An empty FileName falls back to RutaTempINI.
            If FileName = "" Then FileName = RutaTempINI
            Dim StringWriter As New IO.StreamWriter(FileName)
            StringWriter.Write(CodigoBruto)
            StringWriter.Flush() : StringWriter.Close()

            ' The name defaults to key 2 of section SATTYPE in the file just written.
            sINIname = LeerINI(FileName, "SATTYPE", "2", "")

            If UsarNombreHTTPEnNombreINIToolStripMenuItem.CheckState = CheckState.Checked Then

                ' The name is taken from the second column of row SatlistIndex and may get today's
                ' date in brackets. The file then receives it with TextoFeed appended, while
                ' sINIname keeps it without.
                sINIname = listSat.Items(SatlistIndex).SubItems(1).Text
                If PonerMesYAñoININameToolStripMenuItem.CheckState = CheckState.Checked Then sINIname = sINIname & " [" & Today.Date & "]"

                GuardarINI(FileName, "SATTYPE", "2", sINIname & TextoFeed)

            End If

        End If

    End Sub

    Sub GetSATS()
        Try
            ' Turns off cross-thread checks so the labels and listSat can be changed from
            ' whichever thread runs this.
            Control.CheckForIllegalCrossThreadCalls = False
            sEstado1.Text = "Updating list ..."
            HTTPFileName = 0
            HTTPStatus = 0
            listSat.Items.Clear()
            Dim Aux2, Buffer As String
            Dim m, Pos As Integer
            Dim i As Int16
            ' Buffer spans from the "Last updated" header link to the closing table tags. If
            ' either marker is missing, InStr gives 0, Mid throws and the Catch reports the error.
            Dim Inicio As Integer = InStr(CodigoBruto, "<a class=""bld"" href=""?s=date"">Last updated</a></TD>", vbTextCompare)
            Dim Fin As Integer = InStr(CodigoBruto, "</td></tr></table></div>")
            Buffer = Mid(CodigoBruto, Inicio, Fin - Inicio)
            ' Element 0 is the text before the first row, so the loop starts at 1.
            Dim Sat() As String = Split(Buffer, "<TR BGCOLOR=""#E")
            Dim Nombre As String = "None", Aux As String = "None", Fecha As String = "None", Transpondedores As String = "None", ID As String = "None", Aux1 As String = "None", Primer As String = "None"

            For i = 1 To UBound(Sat)
                Application.DoEvents()
                m = InStr(Sat(i), "<TD WIDTH=120 bgcolor=", vbBinaryCompare)
                ' When the cell is not found, Nombre keeps the previous row's value, or "None" on
                ' the first row.
                If m > 10 Then
                    Pos = InStr(Mid(Sat(i), m), "</TD>")
                    ' Takes the cell up to just before its </TD>. The Replace calls then strip the
                    ' opening tag for the three listed background colours.
                    Nombre = Mid(Sat(i), m, Pos - 1)
                    Nombre = Replace(Nombre, "</TD>", "")
                    Nombre = Replace(Nombre, "<TD WIDTH=120 bgcolor=""#E6ECC9"">", "")
                    Nombre = Replace(Nombre, "<TD WIDTH=120 bgcolor=""#EEF4E9"">", "")
                    Nombre = Replace(Nombre, "<TD WIDTH=120 bgcolor=""#E6DFD1"">", "")
                End If

                m = InStr(Sat(i), ".php"">")
                If m > 10 Then
                    Pos = InStr(Mid(Sat(i), m), "</a></TD>")
                    ' m + 6 skips the six characters of .php"> and Pos - 7 drops them plus the
                    ' closing tag. For .php">19.2&deg;E</a></TD>, Pos is 17 and the length is 10,
                    ' giving 19.2&deg;E, which becomes "19.2º E".
                    ID = Mid(Sat(i), m + 6, Pos - 7) : ID = Replace(ID, "&deg;", "º ")
                End If

                ' For "19.2º E", Aux2 is "19.2E" and the Tag becomes "dl.php?pos=19.2E&fkhz=0".
                Aux2 = Replace(ID, "º ", "")

                Aux = "dl.php?pos=" & Aux2 & "&fkhz=0"

                Dim item As New ListViewItem
                ' The columns are position, name, status and two counters that start at "0".
                item.Text = ID : item.SubItems.Add(Nombre) : item.SubItems.Add("Ready.") : item.SubItems.Add("0") : item.SubItems.Add("0") : item.Tag = Aux
                listSat.Items.Add(item)

            Next

            GuardarSatList(True)
            sEstado1.Text = "Satellites found: " & listSat.Items.Count & " (WebUpdate)"
            ' With no rows, Item(0) throws, so the Catch disables listSat.
            sEstado2.Text = listSat.Items.Item(0).Text & " <> " & listSat.Items.Item(listSat.Items.Count - 1).Text
            listSat.Enabled = True

        Catch
            sEstado1.Text = "Error receiving list(" & Err.Number & ")"
            sEstado2.Text = "Error" : listSat.Enabled = False
        End Try
    End Sub

#End Region

End Class
