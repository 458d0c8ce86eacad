Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class fMain
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.listSat = New System.Windows.Forms.ListView
        Me.clumPos = New System.Windows.Forms.ColumnHeader
        Me.clumName = New System.Windows.Forms.ColumnHeader
        Me.clumINI = New System.Windows.Forms.ColumnHeader
        Me.clumDown = New System.Windows.Forms.ColumnHeader
        Me.clumRate = New System.Windows.Forms.ColumnHeader
        Me.clumID = New System.Windows.Forms.ColumnHeader
        Me.MenuListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InformacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DescargarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DescargarSoloFeedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuDownloadAllpop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.VotarEsteSateliteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.work_http = New System.ComponentModel.BackgroundWorker
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.InfoPanel = New System.Windows.Forms.Panel
        Me.lblnewtps = New System.Windows.Forms.TextBox
        Me.lbltps = New System.Windows.Forms.TextBox
        Me.lblfilename = New System.Windows.Forms.TextBox
        Me.lblininame = New System.Windows.Forms.TextBox
        Me.lblorbitalpos = New System.Windows.Forms.TextBox
        Me.lblhttpname = New System.Windows.Forms.TextBox
        Me.btnSavenote = New System.Windows.Forms.Button
        Me.lblnote = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.btnAbrir = New System.Windows.Forms.Button
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.lblLink = New System.Windows.Forms.LinkLabel
        Me.lblfichero = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblinfosat = New System.Windows.Forms.Label
        Me.btnhide = New System.Windows.Forms.Button
        Me.btnShowall = New System.Windows.Forms.Button
        Me.btnbuscar = New System.Windows.Forms.Button
        Me.txtfind = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.sEstado1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sEstado2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.barAll = New System.Windows.Forms.ToolStripProgressBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuDownAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FeedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.USALSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MapaDeCoberturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SDXGeneradorSatcodxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcimuhYElevacionDieslToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FuenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.PersonalizarNombreININameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PonerMesYAñoININameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsarKhzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ForzarWebUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.VisitaLaWebDelAutorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tContr = New System.Windows.Forms.Timer(Me.components)
        Me.savefile = New System.Windows.Forms.SaveFileDialog
        Me.EstadoImg = New System.Windows.Forms.ImageList(Me.components)
        Me.work_descargas = New System.ComponentModel.BackgroundWorker
        Me.folderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.MenuListView.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'listSat
        '
        Me.listSat.AllowColumnReorder = True
        Me.listSat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.listSat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clumPos, Me.clumName, Me.clumINI, Me.clumDown, Me.clumRate, Me.clumID})
        Me.listSat.ContextMenuStrip = Me.MenuListView
        Me.listSat.Enabled = False
        Me.listSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listSat.FullRowSelect = True
        Me.listSat.GridLines = True
        Me.listSat.HideSelection = False
        Me.listSat.Location = New System.Drawing.Point(6, 19)
        Me.listSat.MultiSelect = False
        Me.listSat.Name = "listSat"
        Me.listSat.ShowGroups = False
        Me.listSat.Size = New System.Drawing.Size(546, 318)
        Me.listSat.TabIndex = 0
        Me.listSat.UseCompatibleStateImageBehavior = False
        Me.listSat.View = System.Windows.Forms.View.Details
        '
        'clumPos
        '
        Me.clumPos.Tag = "String"
        Me.clumPos.Text = "Position"
        '
        'clumName
        '
        Me.clumName.Tag = "String"
        Me.clumName.Text = "Sat Name"
        Me.clumName.Width = 140
        '
        'clumINI
        '
        Me.clumINI.Tag = "String"
        Me.clumINI.Text = "Status"
        Me.clumINI.Width = 110
        '
        'clumDown
        '
        Me.clumDown.Tag = "Numeric"
        Me.clumDown.Text = "Downloads"
        Me.clumDown.Width = 72
        '
        'clumRate
        '
        Me.clumRate.Tag = "Numeric"
        Me.clumRate.Text = "TopRate"
        '
        'clumID
        '
        Me.clumID.Text = "SatID"
        '
        'MenuListView
        '
        Me.MenuListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformacionToolStripMenuItem, Me.AbrirToolStripMenuItem, Me.ToolStripSeparator2, Me.DescargarToolStripMenuItem, Me.DescargarSoloFeedsToolStripMenuItem, Me.menuDownloadAllpop, Me.ToolStripSeparator5, Me.VotarEsteSateliteToolStripMenuItem})
        Me.MenuListView.Name = "MenuListView"
        Me.MenuListView.Size = New System.Drawing.Size(198, 148)
        '
        'InformacionToolStripMenuItem
        '
        Me.InformacionToolStripMenuItem.Enabled = False
        Me.InformacionToolStripMenuItem.Image = CType(resources.GetObject("InformacionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InformacionToolStripMenuItem.Name = "InformacionToolStripMenuItem"
        Me.InformacionToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.InformacionToolStripMenuItem.Text = "Information"
        '
        'AbrirToolStripMenuItem
        '
        Me.AbrirToolStripMenuItem.Enabled = False
        Me.AbrirToolStripMenuItem.Image = CType(resources.GetObject("AbrirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AbrirToolStripMenuItem.Name = "AbrirToolStripMenuItem"
        Me.AbrirToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AbrirToolStripMenuItem.Text = "Open with Windows"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(194, 6)
        '
        'DescargarToolStripMenuItem
        '
        Me.DescargarToolStripMenuItem.Enabled = False
        Me.DescargarToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DescargarToolStripMenuItem.Image = CType(resources.GetObject("DescargarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DescargarToolStripMenuItem.Name = "DescargarToolStripMenuItem"
        Me.DescargarToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DescargarToolStripMenuItem.Text = "Download!"
        '
        'DescargarSoloFeedsToolStripMenuItem
        '
        Me.DescargarSoloFeedsToolStripMenuItem.Enabled = False
        Me.DescargarSoloFeedsToolStripMenuItem.Image = CType(resources.GetObject("DescargarSoloFeedsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DescargarSoloFeedsToolStripMenuItem.Name = "DescargarSoloFeedsToolStripMenuItem"
        Me.DescargarSoloFeedsToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DescargarSoloFeedsToolStripMenuItem.Text = "Download [Only Feeds]"
        '
        'menuDownloadAllpop
        '
        Me.menuDownloadAllpop.Image = CType(resources.GetObject("menuDownloadAllpop.Image"), System.Drawing.Image)
        Me.menuDownloadAllpop.Name = "menuDownloadAllpop"
        Me.menuDownloadAllpop.Size = New System.Drawing.Size(197, 22)
        Me.menuDownloadAllpop.Text = "Download all satellites"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(194, 6)
        '
        'VotarEsteSateliteToolStripMenuItem
        '
        Me.VotarEsteSateliteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.VotarEsteSateliteToolStripMenuItem.Enabled = False
        Me.VotarEsteSateliteToolStripMenuItem.Image = CType(resources.GetObject("VotarEsteSateliteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VotarEsteSateliteToolStripMenuItem.Name = "VotarEsteSateliteToolStripMenuItem"
        Me.VotarEsteSateliteToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.VotarEsteSateliteToolStripMenuItem.Text = "Rate this satellite"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "*"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "* *"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem4.Text = "* * *"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem5.Text = "* * * *"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem6.Text = "* * * * *"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.InfoPanel)
        Me.GroupBox1.Controls.Add(Me.btnShowall)
        Me.GroupBox1.Controls.Add(Me.btnbuscar)
        Me.GroupBox1.Controls.Add(Me.txtfind)
        Me.GroupBox1.Controls.Add(Me.listSat)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(558, 369)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Satelites"
        '
        'InfoPanel
        '
        Me.InfoPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.InfoPanel.ContextMenuStrip = Me.MenuListView
        Me.InfoPanel.Controls.Add(Me.lblnewtps)
        Me.InfoPanel.Controls.Add(Me.lbltps)
        Me.InfoPanel.Controls.Add(Me.lblfilename)
        Me.InfoPanel.Controls.Add(Me.lblininame)
        Me.InfoPanel.Controls.Add(Me.lblorbitalpos)
        Me.InfoPanel.Controls.Add(Me.lblhttpname)
        Me.InfoPanel.Controls.Add(Me.btnSavenote)
        Me.InfoPanel.Controls.Add(Me.lblnote)
        Me.InfoPanel.Controls.Add(Me.txtNote)
        Me.InfoPanel.Controls.Add(Me.btnAbrir)
        Me.InfoPanel.Controls.Add(Me.btnGuardar)
        Me.InfoPanel.Controls.Add(Me.lblLink)
        Me.InfoPanel.Controls.Add(Me.lblfichero)
        Me.InfoPanel.Controls.Add(Me.Label2)
        Me.InfoPanel.Controls.Add(Me.lblinfosat)
        Me.InfoPanel.Controls.Add(Me.btnhide)
        Me.InfoPanel.Location = New System.Drawing.Point(6, 19)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(546, 344)
        Me.InfoPanel.TabIndex = 5
        Me.InfoPanel.Visible = False
        '
        'lblnewtps
        '
        Me.lblnewtps.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblnewtps.BackColor = System.Drawing.SystemColors.Control
        Me.lblnewtps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblnewtps.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnewtps.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblnewtps.Location = New System.Drawing.Point(3, 198)
        Me.lblnewtps.MaxLength = 236
        Me.lblnewtps.Name = "lblnewtps"
        Me.lblnewtps.ReadOnly = True
        Me.lblnewtps.Size = New System.Drawing.Size(537, 14)
        Me.lblnewtps.TabIndex = 21
        Me.lblnewtps.Text = "txt"
        Me.lblnewtps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbltps
        '
        Me.lbltps.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltps.BackColor = System.Drawing.SystemColors.Control
        Me.lbltps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbltps.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltps.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbltps.Location = New System.Drawing.Point(3, 172)
        Me.lbltps.MaxLength = 236
        Me.lbltps.Name = "lbltps"
        Me.lbltps.ReadOnly = True
        Me.lbltps.Size = New System.Drawing.Size(537, 14)
        Me.lbltps.TabIndex = 20
        Me.lbltps.Text = "txt"
        Me.lbltps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblfilename
        '
        Me.lblfilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblfilename.BackColor = System.Drawing.SystemColors.Control
        Me.lblfilename.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilename.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblfilename.Location = New System.Drawing.Point(3, 146)
        Me.lblfilename.MaxLength = 236
        Me.lblfilename.Name = "lblfilename"
        Me.lblfilename.ReadOnly = True
        Me.lblfilename.Size = New System.Drawing.Size(537, 14)
        Me.lblfilename.TabIndex = 19
        Me.lblfilename.Text = "txt"
        Me.lblfilename.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblininame
        '
        Me.lblininame.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblininame.BackColor = System.Drawing.SystemColors.Control
        Me.lblininame.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblininame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblininame.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblininame.Location = New System.Drawing.Point(3, 120)
        Me.lblininame.MaxLength = 236
        Me.lblininame.Name = "lblininame"
        Me.lblininame.ReadOnly = True
        Me.lblininame.Size = New System.Drawing.Size(537, 14)
        Me.lblininame.TabIndex = 18
        Me.lblininame.Text = "txt"
        Me.lblininame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblorbitalpos
        '
        Me.lblorbitalpos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblorbitalpos.BackColor = System.Drawing.SystemColors.Control
        Me.lblorbitalpos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblorbitalpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblorbitalpos.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblorbitalpos.Location = New System.Drawing.Point(3, 71)
        Me.lblorbitalpos.MaxLength = 236
        Me.lblorbitalpos.Name = "lblorbitalpos"
        Me.lblorbitalpos.ReadOnly = True
        Me.lblorbitalpos.Size = New System.Drawing.Size(537, 14)
        Me.lblorbitalpos.TabIndex = 17
        Me.lblorbitalpos.Text = "txt"
        Me.lblorbitalpos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblhttpname
        '
        Me.lblhttpname.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhttpname.BackColor = System.Drawing.SystemColors.Control
        Me.lblhttpname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblhttpname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhttpname.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblhttpname.Location = New System.Drawing.Point(3, 43)
        Me.lblhttpname.MaxLength = 236
        Me.lblhttpname.Name = "lblhttpname"
        Me.lblhttpname.ReadOnly = True
        Me.lblhttpname.Size = New System.Drawing.Size(537, 14)
        Me.lblhttpname.TabIndex = 16
        Me.lblhttpname.Text = "txt"
        Me.lblhttpname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSavenote
        '
        Me.btnSavenote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSavenote.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSavenote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavenote.Location = New System.Drawing.Point(3, 318)
        Me.btnSavenote.Name = "btnSavenote"
        Me.btnSavenote.Size = New System.Drawing.Size(111, 23)
        Me.btnSavenote.TabIndex = 15
        Me.btnSavenote.Text = "&Save Note"
        Me.btnSavenote.UseVisualStyleBackColor = True
        '
        'lblnote
        '
        Me.lblnote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblnote.AutoSize = True
        Me.lblnote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblnote.Location = New System.Drawing.Point(3, 225)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.Size = New System.Drawing.Size(66, 15)
        Me.lblnote.TabIndex = 14
        Me.lblnote.Text = "Note(s) >"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.SystemColors.Control
        Me.txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(3, 244)
        Me.txtNote.MaxLength = 236
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(540, 68)
        Me.txtNote.TabIndex = 13
        '
        'btnAbrir
        '
        Me.btnAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbrir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAbrir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAbrir.Location = New System.Drawing.Point(412, 318)
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Size = New System.Drawing.Size(63, 23)
        Me.btnAbrir.TabIndex = 11
        Me.btnAbrir.Text = "&Open"
        Me.btnAbrir.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnGuardar.Location = New System.Drawing.Point(343, 318)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(63, 23)
        Me.btnGuardar.TabIndex = 10
        Me.btnGuardar.Text = "&Save"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'lblLink
        '
        Me.lblLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLink.AutoSize = True
        Me.lblLink.Location = New System.Drawing.Point(477, 2)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(58, 13)
        Me.lblLink.TabIndex = 9
        Me.lblLink.TabStop = True
        Me.lblLink.Text = "Info in line."
        '
        'lblfichero
        '
        Me.lblfichero.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblfichero.AutoSize = True
        Me.lblfichero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblfichero.Location = New System.Drawing.Point(47, 102)
        Me.lblfichero.Name = "lblfichero"
        Me.lblfichero.Size = New System.Drawing.Size(43, 15)
        Me.lblfichero.TabIndex = 8
        Me.lblfichero.Text = "File >"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label2.Location = New System.Drawing.Point(51, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Web >"
        '
        'lblinfosat
        '
        Me.lblinfosat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblinfosat.AutoSize = True
        Me.lblinfosat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblinfosat.Location = New System.Drawing.Point(13, 0)
        Me.lblinfosat.Name = "lblinfosat"
        Me.lblinfosat.Size = New System.Drawing.Size(145, 16)
        Me.lblinfosat.TabIndex = 1
        Me.lblinfosat.Text = "Satellite information"
        '
        'btnhide
        '
        Me.btnhide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnhide.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnhide.Location = New System.Drawing.Point(480, 318)
        Me.btnhide.Name = "btnhide"
        Me.btnhide.Size = New System.Drawing.Size(63, 23)
        Me.btnhide.TabIndex = 0
        Me.btnhide.Text = "&Hide"
        Me.btnhide.UseVisualStyleBackColor = True
        '
        'btnShowall
        '
        Me.btnShowall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowall.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowall.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.btnShowall.Location = New System.Drawing.Point(471, 343)
        Me.btnShowall.Name = "btnShowall"
        Me.btnShowall.Size = New System.Drawing.Size(81, 20)
        Me.btnShowall.TabIndex = 7
        Me.btnShowall.Text = "&Show all"
        Me.btnShowall.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnShowall.UseVisualStyleBackColor = True
        '
        'btnbuscar
        '
        Me.btnbuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnbuscar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnbuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.btnbuscar.Location = New System.Drawing.Point(410, 343)
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Size = New System.Drawing.Size(61, 20)
        Me.btnbuscar.TabIndex = 6
        Me.btnbuscar.Text = "&Search"
        Me.btnbuscar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnbuscar.UseVisualStyleBackColor = True
        '
        'txtfind
        '
        Me.txtfind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtfind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtfind.Location = New System.Drawing.Point(6, 343)
        Me.txtfind.MaxLength = 60
        Me.txtfind.Name = "txtfind"
        Me.txtfind.Size = New System.Drawing.Size(406, 20)
        Me.txtfind.TabIndex = 4
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sEstado1, Me.sEstado2, Me.barAll})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 410)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(582, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sEstado1
        '
        Me.sEstado1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.sEstado1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.sEstado1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sEstado1.Name = "sEstado1"
        Me.sEstado1.Size = New System.Drawing.Size(310, 17)
        Me.sEstado1.Spring = True
        Me.sEstado1.Text = ".."
        Me.sEstado1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sEstado2
        '
        Me.sEstado2.AutoSize = False
        Me.sEstado2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sEstado2.Name = "sEstado2"
        Me.sEstado2.Size = New System.Drawing.Size(155, 17)
        Me.sEstado2.Text = ".."
        '
        'barAll
        '
        Me.barAll.Name = "barAll"
        Me.barAll.Size = New System.Drawing.Size(100, 16)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.PreferenciasToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(582, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuDownAll, Me.ToolStripSeparator7, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.ArchivoToolStripMenuItem.Text = "&File"
        '
        'menuDownAll
        '
        Me.menuDownAll.Image = CType(resources.GetObject("menuDownAll.Image"), System.Drawing.Image)
        Me.menuDownAll.Name = "menuDownAll"
        Me.menuDownAll.Size = New System.Drawing.Size(191, 22)
        Me.menuDownAll.Text = "Download all satellites"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(188, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = CType(resources.GetObject("SalirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SalirToolStripMenuItem.Text = "&Exit"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FeedsToolStripMenuItem, Me.USALSToolStripMenuItem, Me.ToolStripSeparator4, Me.MapaDeCoberturaToolStripMenuItem, Me.SDXGeneradorSatcodxToolStripMenuItem, Me.AcimuhYElevacionDieslToolStripMenuItem, Me.ToolStripSeparator8, Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.HerramientasToolStripMenuItem.Text = "&Tools"
        '
        'FeedsToolStripMenuItem
        '
        Me.FeedsToolStripMenuItem.Image = CType(resources.GetObject("FeedsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FeedsToolStripMenuItem.Name = "FeedsToolStripMenuItem"
        Me.FeedsToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.FeedsToolStripMenuItem.Text = "Flysat HTML-2-INI Converter"
        '
        'USALSToolStripMenuItem
        '
        Me.USALSToolStripMenuItem.Image = CType(resources.GetObject("USALSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.USALSToolStripMenuItem.Name = "USALSToolStripMenuItem"
        Me.USALSToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.USALSToolStripMenuItem.Text = "USALS"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(248, 6)
        '
        'MapaDeCoberturaToolStripMenuItem
        '
        Me.MapaDeCoberturaToolStripMenuItem.Image = CType(resources.GetObject("MapaDeCoberturaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MapaDeCoberturaToolStripMenuItem.Name = "MapaDeCoberturaToolStripMenuItem"
        Me.MapaDeCoberturaToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.MapaDeCoberturaToolStripMenuItem.Text = "Mapa de cobertura"
        '
        'SDXGeneradorSatcodxToolStripMenuItem
        '
        Me.SDXGeneradorSatcodxToolStripMenuItem.Image = CType(resources.GetObject("SDXGeneradorSatcodxToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SDXGeneradorSatcodxToolStripMenuItem.Name = "SDXGeneradorSatcodxToolStripMenuItem"
        Me.SDXGeneradorSatcodxToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.SDXGeneradorSatcodxToolStripMenuItem.Text = "SDX Generador (Satcodx)"
        '
        'AcimuhYElevacionDieslToolStripMenuItem
        '
        Me.AcimuhYElevacionDieslToolStripMenuItem.Image = CType(resources.GetObject("AcimuhYElevacionDieslToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AcimuhYElevacionDieslToolStripMenuItem.Name = "AcimuhYElevacionDieslToolStripMenuItem"
        Me.AcimuhYElevacionDieslToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.AcimuhYElevacionDieslToolStripMenuItem.Text = "Acimut y Elevacion (Diesl)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(248, 6)
        '
        'GenerarSatlistiniParaSmartDVBToolStripMenuItem
        '
        Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem.Image = CType(resources.GetObject("GenerarSatlistiniParaSmartDVBToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem.Name = "GenerarSatlistiniParaSmartDVBToolStripMenuItem"
        Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem.Text = "Generar AllSats.txt para SmartDVB"
        Me.GenerarSatlistiniParaSmartDVBToolStripMenuItem.Visible = False
        '
        'PreferenciasToolStripMenuItem
        '
        Me.PreferenciasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FuenteToolStripMenuItem, Me.ToolStripSeparator3, Me.PersonalizarNombreININameToolStripMenuItem, Me.UsarNombreHTTPEnNombreINIToolStripMenuItem, Me.PonerMesYAñoININameToolStripMenuItem, Me.UsarKhzToolStripMenuItem})
        Me.PreferenciasToolStripMenuItem.Name = "PreferenciasToolStripMenuItem"
        Me.PreferenciasToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.PreferenciasToolStripMenuItem.Text = "&Settings"
        '
        'FuenteToolStripMenuItem
        '
        Me.FuenteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox1})
        Me.FuenteToolStripMenuItem.Enabled = False
        Me.FuenteToolStripMenuItem.Name = "FuenteToolStripMenuItem"
        Me.FuenteToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.FuenteToolStripMenuItem.Text = "Fuente ->"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"http://www.kingofsat.net"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(246, 6)
        '
        'PersonalizarNombreININameToolStripMenuItem
        '
        Me.PersonalizarNombreININameToolStripMenuItem.Name = "PersonalizarNombreININameToolStripMenuItem"
        Me.PersonalizarNombreININameToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.PersonalizarNombreININameToolStripMenuItem.Text = "Custom sat name (INI Name)"
        '
        'UsarNombreHTTPEnNombreINIToolStripMenuItem
        '
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.Checked = True
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.Name = "UsarNombreHTTPEnNombreINIToolStripMenuItem"
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.Text = "Set sat name from list (INI Name)"
        Me.UsarNombreHTTPEnNombreINIToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PonerMesYAñoININameToolStripMenuItem
        '
        Me.PonerMesYAñoININameToolStripMenuItem.Checked = True
        Me.PonerMesYAñoININameToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PonerMesYAñoININameToolStripMenuItem.Name = "PonerMesYAñoININameToolStripMenuItem"
        Me.PonerMesYAñoININameToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.PonerMesYAñoININameToolStripMenuItem.Text = "Add date to sat name (INI Name)"
        '
        'UsarKhzToolStripMenuItem
        '
        Me.UsarKhzToolStripMenuItem.Name = "UsarKhzToolStripMenuItem"
        Me.UsarKhzToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.UsarKhzToolStripMenuItem.Text = "Generate kilohertz (kHz)"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ForzarWebUpdateToolStripMenuItem, Me.ToolStripSeparator6, Me.VisitaLaWebDelAutorToolStripMenuItem, Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AyudaToolStripMenuItem.Text = "&Help"
        '
        'ForzarWebUpdateToolStripMenuItem
        '
        Me.ForzarWebUpdateToolStripMenuItem.Image = CType(resources.GetObject("ForzarWebUpdateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ForzarWebUpdateToolStripMenuItem.Name = "ForzarWebUpdateToolStripMenuItem"
        Me.ForzarWebUpdateToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ForzarWebUpdateToolStripMenuItem.Text = "Forze WebUpdate"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Image = CType(resources.GetObject("AcercaDeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AcercaDeToolStripMenuItem.Text = "About .."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(164, 6)
        '
        'VisitaLaWebDelAutorToolStripMenuItem
        '
        Me.VisitaLaWebDelAutorToolStripMenuItem.Image = CType(resources.GetObject("VisitaLaWebDelAutorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VisitaLaWebDelAutorToolStripMenuItem.Name = "VisitaLaWebDelAutorToolStripMenuItem"
        Me.VisitaLaWebDelAutorToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.VisitaLaWebDelAutorToolStripMenuItem.Text = "Project Site"
        '
        'tContr
        '
        Me.tContr.Interval = 150
        '
        'EstadoImg
        '
        Me.EstadoImg.ImageStream = CType(resources.GetObject("EstadoImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.EstadoImg.TransparentColor = System.Drawing.Color.Transparent
        Me.EstadoImg.Images.SetKeyName(0, "server_client_exchange.png")
        Me.EstadoImg.Images.SetKeyName(1, "download.png")
        Me.EstadoImg.Images.SetKeyName(2, "news_delete.png")
        Me.EstadoImg.Images.SetKeyName(3, "news_preferences.png")
        Me.EstadoImg.Images.SetKeyName(4, "server_information.png")
        Me.EstadoImg.Images.SetKeyName(5, "environment_ok.png")
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 432)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(368, 466)
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyTP"
        Me.MenuListView.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
