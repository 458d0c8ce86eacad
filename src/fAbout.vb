Public Class fAbout

    Private Sub fAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblnombre.Text = "EasyTP " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        ' fMain.MostrarEject reads the month's download figure into valor at the start.
        lbdl.Text = "DL: " & fMain.valor
    End Sub

End Class
