Public Class fUsals

    Private Sub fUsals_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Variable contadora
        Dim xnum As Short

        'Recorremos listview y buscamos satelites
        For xnum = 0 To (fMain.listSat.Items.Count() - 1)
            Dim litem As ListViewItem = fMain.listSat.Items(xnum)

            ' The entry is the item text, a space, then subitem 1; Button1_Click depends on this
            ' layout.
            comboSat.Items.Add(litem.Text & Space(1) & litem.SubItems(1).Text)

            litem = Nothing
        Next

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim aSat As String()
            Dim iSatD As Long
            Dim s1 As String 'Longi variable aux

            Dim ssT As Integer 'Satelite valor entero Aux
            Dim Longitud As Integer
            Dim Angulo As Long

            'Sacar numero satelite de gms llegir

            aSat = Split(comboSat.Text, " ", 3)
            s1 = Replace(aSat(0), "º", "")

            ' Split stops at the second space, so aSat(1) is the E or W of the position, and "E"
            ' makes the position negative.
            If aSat(1) = "E" Then
                ssT = CInt("-" & s1)
            Else
                ssT = CInt(s1)
            End If

            'Sacar Longitud 
            If comboLong.Text = "Este" Then
                ' East is negative, the same as for the satellite. CInt rounds away the decimals.
                Longitud = CInt("-" & txtLong.Text)
            Else
                Longitud = CInt(txtLong.Text)
            End If




            iSatD = ssT - Longitud

            ' For example, satellite 19 E gives -19 and longitude 3 Este gives -3, so -16 × 1.15 =
            ' -18.4, which CLng makes -18.
            Angulo = CLng(iSatD * 1.15)

            lblresult.Text = Angulo & "º"

        Catch

            lblresult.Text = "Null"
            ' A missing satellite choice or unparsable text ends up here.
            MsgBox("Error interno: " & Err.Description, MsgBoxStyle.Critical, "USALS")
        End Try
    End Sub
End Class
