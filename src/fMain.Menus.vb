' Menu and button handlers for the main form, plus a module that reads and writes strings in the
' registry. Most handlers pass the user's choice on to other routines: SumarRate,
' DescargarArchivo, DownloadAll, or the shell through Process.Start. Notes and the forced-update
' marker are saved through GuardarREG. The background download worker runs two list-filling
' routines on the UI thread through Invoke, then runs MostrarEject on its own thread. Every
' registry call uses one base key under LocalMachine, named after the product, with an optional
' subfolder appended.
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic


Partial Public Class fMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' TextoFeed is cleared before the selection check, so it is reset even when the handler exits
    ''' early. Process.Start hands RutaTempINI to the shell, which opens it with the program
    ''' associated with that file.
    ''' </summary>
    Private Sub btnAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrir.Click
        TextoFeed = ""

        'Si el satelite esta marcado
        If listSat.SelectedItems.Count = 0 Then Exit Sub
        Dim litem As ListViewItem = listSat.SelectedItems(0)

        sEstado1.Text = "Opening.. " & litem.SubItems(1).Text
        Process.Start(RutaTempINI)
        sEstado1.Text = "Opened " & litem.SubItems(1).Text

        'Finalizamos
        litem = Nothing

    End Sub

    Private Sub cLang_OwnerChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cLang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cLang_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cLang_TextUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Each of these three items opens a fixed web page in the default browser through the shell.
    ''' </summary>
    Private Sub MapaDeCoberturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapaDeCoberturaToolStripMenuItem.Click
        Process.Start("http://www.lyngsat-maps.com/europe.html")
    End Sub

    Private Sub SDXGeneradorSatcodxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SDXGeneradorSatcodxToolStripMenuItem.Click
        Process.Start("http://satcodx.rocam.com/generator.shtml")
    End Sub

    Private Sub AcimuhYElevacionDieslToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcimuhYElevacionDieslToolStripMenuItem.Click
        Process.Start("http://www.diesl.com/web/index.php?page=acimut")
    End Sub

    ''' <summary>
    ''' The three requests run one after another. The two that fill the list run on the UI thread,
    ''' which alone may change its controls; MostrarEject runs on the BackgroundWorker thread.
    ''' </summary>
    Private Sub work_descargas_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles work_descargas.DoWork
        Me.Invoke(New MethodInvoker(AddressOf MostrarDescargas))
        Me.Invoke(New MethodInvoker(AddressOf MostrarRates))
        MostrarEject()

    End Sub

    ''' <summary>
    ''' The file name is built from the month padded to two digits (3 becomes 03) and the last two
    ''' digits of the year. CInt turns the reply into valor, so a reply that is not a number goes to
    ''' the catch just as a failed request does.
    ''' </summary>
    Private Sub MostrarEject()
        Try
            valor = CInt(PeticionHTTP("http://updates.example/control/easytp/control/c_" & Format(Date.Today.Month, "0#") & "-" & Microsoft.VisualBasic.Right(CStr(Date.Today.Year), 2) & ".txt", "easytp"))
        Catch ex As Exception
            ' The label belongs to the UI thread, where My.Forms has the About box that is shown.
            Me.Invoke(New MethodInvoker(Sub() fAbout.lbdl.Text = "DL: Error"))
        End Try
    End Sub


    ''' <summary>
    ''' The five rating items pass 1 to 5 to SumarRate, in menu order.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        SumarRate(1)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        SumarRate(2)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SumarRate(3)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        SumarRate(4)
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        SumarRate(5)
    End Sub

    Private Sub btnSavenote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavenote.Click
        Try
            ' Newlines become "#%&" so the note is stored as one registry string, and whatever
            ' reads it back must reverse this. With no satellite selected, SelectedItems(0) throws
            ' and the catch reports it, as it does a write that GuardarREG could not make.
            If GuardarREG(listSat.SelectedItems(0).Text, Replace(txtNote.Text, vbNewLine, "#%&"), "\Notas") Then
                sEstado1.Text = "Saved successfully"
                btnSavenote.Enabled = False
            Else
                sEstado1.Text = "Error Reg."
            End If
        Catch
            sEstado1.Text = "Error Reg."
        End Try
    End Sub

    Private Sub InfoPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles InfoPanel.Paint

    End Sub

    Private Sub txtNote_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNote.LostFocus

    End Sub

    ''' <summary>
    ''' Any edit enables saving again, and a successful save disables it, so the button shows
    ''' whether there are unsaved changes.
    ''' </summary>
    Private Sub txtNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNote.TextChanged
        btnSavenote.Enabled = True
    End Sub


    ''' <summary>
    ''' Gives only the executable's file name. The forced update joins it with StartupPath to start
    ''' the same program again.
    ''' </summary>
    Public ReadOnly Property StartupName() As String
        Get
            Return Path.GetFileName(Application.ExecutablePath)
        End Get
    End Property


    Private Sub ForzarWebUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForzarWebUpdateToolStripMenuItem.Click

        ' The MsgBox result is stored in the form's DialogResult property. The test below works
        ' because OK has the value 1 in both MsgBoxResult and DialogResult.
        DialogResult = MsgBox("Es necesario reiniciar para actualizar lista de satelites." & vbNewLine & vbNewLine & "Need restart for update satlist.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "EasyTP")

        If DialogResult = Windows.Forms.DialogResult.OK Then
            ' Writes today's day of the month plus 15 as text under "upd" in the base key, so day
            ' 20 is stored as "35". A new instance then starts, and this one closes.
            GuardarREG("upd", CStr(Date.Today.Day + 15), "")
            Process.Start(Path.Combine(Application.StartupPath, StartupName))
            Me.Close()
        End If


    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UsarKhzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsarKhzToolStripMenuItem.Click
        ' Flips the check state on each click: a checked item becomes unchecked, and any other
        ' state becomes checked.
        If UsarKhzToolStripMenuItem.CheckState = CheckState.Checked Then
            UsarKhzToolStripMenuItem.Checked = False
        Else
            UsarKhzToolStripMenuItem.CheckState = CheckState.Checked

        End If

    End Sub

    Private Sub DescargarSoloFeedsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescargarSoloFeedsToolStripMenuItem.Click
        DescargarArchivo(True)
    End Sub

    Private Sub FeedsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedsToolStripMenuItem.Click
        fFeeds.Show(Me)
    End Sub

    Private Sub cLang_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The main menu and the popup menu both run the same full download.
    ''' </summary>
    Private Sub menuDownAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDownAll.Click
        DownloadAll()
    End Sub

    Private Sub menuDownloadAllpop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDownloadAllpop.Click
        DownloadAll()
    End Sub
End Class

Module Registro

    ''' <summary>
    ''' SubCarpeta is appended directly to the path, so it must begin with a backslash, as "\Notas"
    ''' does. An empty value writes into the base key itself. CreateSubKey opens the key or creates
    ''' it. Any failure, such as lacking rights to LocalMachine, returns False instead of throwing.
    ''' </summary>
    Public Function GuardarREG(ByVal Titulo As String, ByVal Parametro As String, Optional ByRef SubCarpeta As String = "") As Boolean
        Try
            Dim key As RegistryKey

            key = Registry.LocalMachine.CreateSubKey("Software\Obvitro-Software\" & Application.ProductName & SubCarpeta)

            key.SetValue(Titulo, Parametro)
            ' Closing the key writes the value at once; Mono would otherwise write it later, and an
            ' exit can come first.
            key.Close()
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns "0" when the value is absent, through the GetValue default. If the key does not
    ''' exist, OpenSubKey returns Nothing and the GetValue call throws, and the catch also returns
    ''' "0". Callers therefore cannot tell a stored "0" apart from a missing value.
    ''' </summary>
    Public Function LeerREG(ByVal Titulo As String, Optional ByRef SubCarpeta As String = "") As String
        Try

            Dim reg As RegistryKey

            reg = Registry.LocalMachine.OpenSubKey("Software\Obvitro-Software\" & Application.ProductName & SubCarpeta)

            LeerREG = CStr(reg.GetValue(Titulo, "0"))
            reg.Close()
        Catch
            Return "0"
        End Try


    End Function

End Module
