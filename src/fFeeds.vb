' Turns a satellite listing web page into a transponder list in an ini-style layout and saves it
' to a file. A click disables the inputs and starts the background worker, which runs
' LimpiarStream on the form's thread. LimpiarStream fetches the page through GetHTML, scrapes it,
' writes the result into txtTPs and re-enables the controls. The header uses PosCode and PosName,
' which the Load handler copies from the selected row of the main form's satellite list, and the
' save handler later reads the file name back out of that header.
Imports system.IO
Imports system.Runtime.InteropServices
Imports System.Net

Public Class fFeeds

    ''' <summary>
    ''' Set once on Load and written after "1=" in the header, from where btnGuardar_Click cuts it
    ''' back out as the default file name.
    ''' </summary>
    Dim PosCode As String
    Private PosName As String

    ''' <summary>
    ''' Returns the whole response body as one string; on any failure it returns the error number as
    ''' text instead, and callers tell the two cases apart with IsNumeric.
    ''' </summary>
    Public Function GetHTML(ByVal URL As String, ByVal UserAgent As String) As String

        Dim HttpStream As System.IO.Stream
        Dim HttpString As System.IO.StreamReader
        Dim Page As String
        Dim PageBuffer(256) As Char
        Dim NumCharsRead As Integer
        Dim NewChunk As String
        Dim MyHwr As System.Net.HttpWebRequest
        Dim PageReq As System.Net.HttpWebResponse = Nothing
        Dim ResponseHTTP As HttpWebResponse = Nothing

        Try
            MyHwr = System.Net.WebRequest.Create(URL)
            Me.lblestado.Text = "Scanning " & URL & " .."
            Application.DoEvents()

            PageReq = MyHwr.GetResponse

            Dim RequestHTTP As HttpWebRequest = _
            HttpWebRequest.Create(URL)

            If Not UserAgent = "" Then
                RequestHTTP.UserAgent = UserAgent
            End If


            RequestHTTP.AllowAutoRedirect = True
            RequestHTTP.UseDefaultCredentials = True

            ' 10000 milliseconds, so the request gives up after ten seconds.
            RequestHTTP.Timeout = 10000

            ResponseHTTP = RequestHTTP.GetResponse()

            HttpStream = ResponseHTTP.GetResponseStream()
            HttpString = New StreamReader(HttpStream)

            NumCharsRead = HttpString.Read(PageBuffer, 0, 256)

            Page = ""

            ' Read returns 0 at the end of the stream, which ends the loop; each chunk is copied
            ' into a string before the next Read overwrites the buffer.
            Do While NumCharsRead > 0
                NewChunk = New String(PageBuffer, 0, NumCharsRead)
                NumCharsRead = HttpString.Read(PageBuffer, 0, 256)
                Page = Page & NewChunk
            Loop

            HttpString.Close()
            HttpStream.Close()
            ResponseHTTP.Close()


            PageReq.Close()
            Return Page
        Catch ex As Exception
            ' What was opened before the failure is closed, so its connection is handed back.
            If ResponseHTTP IsNot Nothing Then ResponseHTTP.Close()
            If PageReq IsNot Nothing Then PageReq.Close()
            Return Err.Number
        End Try

    End Function

    Private Sub LimpiarStream(ByVal sURL As String)

        txtTPs.Text = ""
        Dim html As String = Me.GetHTML(sURL, "Opera 11.0")
        Dim iEncontrados, iTrozo, iPalabra, iFinish As Integer
        Dim sStream, sExplode() As String
        ' If the marker is missing, InStr gives 0, so the Mid below still starts reading 260
        ' characters into the page.
        Dim iComments As Integer = InStr(html, ">Comments</font></td>")
        iFinish = InStr(html, "<b> © www.flysat.com")

        sStream = Mid(html, iComments + 260)

        sExplode = Split(sStream, "size=2><b>")
        Dim Code As Object

        iEncontrados = 0


        For iTrozo = 0 To UBound(sExplode)
            ' Each piece is checked on its own, and only its first 150 characters are split into
            ' space-separated words.
            Dim ar() As String = Split(Strings.Left(sExplode(iTrozo), 150), " ")

            If chkFeeds.Checked = True Then
                ' The match position must be above 1, so a piece that begins with "feed" is
                ' skipped.
                If InStr(LCase(sExplode(iTrozo)), "feed") > 1 Then
                    ' Example: if ar(0) is "11747", ar(1) starts with "H" and ar(6) is "27500",
                    ' the line "1=11747,H,27500" is added. Each numeric word from index 5 onward
                    ' adds its own numbered line, so one piece can yield several.
                    If IsNumeric(ar(0)) Then
                        For iPalabra = 5 To UBound(ar)
                            Code = Replace(ar(iPalabra), "size=2>", "")
                            If IsNumeric(Code) = True Then
                                iEncontrados = iEncontrados + 1
                                txtTPs.Text = txtTPs.Text & iEncontrados & "=" & ar(0) & "," & Strings.Left(ar(1), 1) & "," & Code & vbNewLine
                            End If
                        Next
                    End If
                End If
            Else
                If IsNumeric(ar(0)) Then
                    For iPalabra = 5 To UBound(ar)
                        Code = Replace(ar(iPalabra), "size=2>", "")
                        If IsNumeric(Code) = True Then
                            iEncontrados = iEncontrados + 1
                            txtTPs.Text = txtTPs.Text & iEncontrados & "=" & ar(0) & "," & Strings.Left(ar(1), 1) & "," & Code & vbNewLine
                        End If
                    Next
                End If
            End If
        Next

        ' The count under [DVB] equals the number of numbered lines that follow, which start at 1.
        Dim head As String = "[SATTYPE]" & vbNewLine & "1=" & PosCode & vbNewLine & "2=FLYSAT - " & PosName & vbNewLine & "[DVB]" & vbNewLine & "0=" & iEncontrados & vbNewLine

        txtTPs.Text = head & txtTPs.Text & vbNewLine & "; - Powered by EasyTP (c)2009 - 2010, Obvitro-Software 2004, and Flysat."

        ' Save stays disabled when nothing was found, so an empty list cannot be written.
        If iEncontrados > 0 Then Me.btnGuardar.Enabled = True

        Me.box1.Enabled = True
        Me.txtURL.Enabled = True
        Me.chkFeeds.Enabled = True
        Me.Button1.Enabled = True

        ' A number in place of the page is GetHTML's error, not a page without transponders.
        If IsNumeric(html) Then
            Me.lblestado.Text = "Error scanning " & sURL & " (" & html & ")"
        Else
            Me.lblestado.Text = "Done, " & iEncontrados & " transponders found."
        End If

    End Sub

    Private Sub fFeeds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Columns 5 and 1 of the selected row. With no selection, SelectedItems(0) throws and
            ' both fields fall back to "####".
            Me.PosCode = My.Forms.fMain.listSat.SelectedItems(0).SubItems(5).Text
            Me.PosName = My.Forms.fMain.listSat.SelectedItems(0).SubItems(1).Text
        Catch ex As Exception
            Me.PosCode = "####"
            Me.PosName = "####"
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.lblestado.Text = "Conecting to http-server .."
        ' These controls stay disabled until LimpiarStream finishes and re-enables them.
        Me.Button1.Enabled = False
        Me.btnGuardar.Enabled = False
        Me.box1.Enabled = False
        Me.txtURL.Enabled = False
        Me.chkFeeds.Enabled = False
        Me.work_fly.RunWorkerAsync()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.flysat.com/satlist.php")

    End Sub

    Private Sub txtTPs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTPs.TextChanged

    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click

        ' "[SATTYPE]" plus a newline is 11 characters, so InStr finds "1=" at 1-based position 12.
        ' Adding 1 gives 0-based index 13, the first character after "=", and the next 4
        ' characters become the suggested name.
        saveDialog.FileName = txtTPs.Text.Substring((InStr(txtTPs.Text.Substring(0, 25), "1=") + 1), 4)
        saveDialog.Filter = "DVB/PCTV (*.ini)|*.ini|Text (*.txt)|*.txt"
        Me.DialogResult = saveDialog.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            ' This StreamWriter constructor replaces any existing file with the current text box
            ' contents.
            Dim SW As System.IO.StreamWriter = New System.IO.StreamWriter(saveDialog.FileName)
            SW.Write(txtTPs.Text)
            SW.Flush()
            SW.Close()
            lblestado.Text = "Saved successfully!"
        Else
            lblestado.Text = "Aborted!"
        End If

    End Sub

    Private Sub work_fly_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles work_fly.DoWork
        ' LimpiarStream changes the controls, so it runs on the form's own thread.
        Me.Invoke(New MethodInvoker(Sub() Me.LimpiarStream(Me.txtURL.Text)))
    End Sub

    Private Sub btnpegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpegar.Click

        Me.txtURL.Text = Clipboard.GetText

    End Sub

End Class
