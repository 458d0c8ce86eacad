Partial Class fMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents listSat As System.Windows.Forms.ListView
    Friend WithEvents clumPos As System.Windows.Forms.ColumnHeader
    Friend WithEvents clumName As System.Windows.Forms.ColumnHeader
    Friend WithEvents work_http As System.ComponentModel.BackgroundWorker
    Friend WithEvents clumINI As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtfind As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sEstado1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sEstado2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuListView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitaLaWebDelAutorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescargarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tContr As System.Windows.Forms.Timer
    Friend WithEvents savefile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents InformacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents lblfichero As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblinfosat As System.Windows.Forms.Label
    Friend WithEvents btnhide As System.Windows.Forms.Button
    Friend WithEvents PreferenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsarNombreHTTPEnNombreINIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FuenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblLink As System.Windows.Forms.LinkLabel
    Friend WithEvents EstadoImg As System.Windows.Forms.ImageList
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USALSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnShowall As System.Windows.Forms.Button
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents PonerMesYAñoININameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalizarNombreININameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAbrir As System.Windows.Forms.Button
    Friend WithEvents AbrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapaDeCoberturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SDXGeneradorSatcodxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcimuhYElevacionDieslToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clumDown As System.Windows.Forms.ColumnHeader
    Friend WithEvents clumRate As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VotarEsteSateliteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
