' Holds the designer-generated half of the main form and the state shared across the partial
' class. The constructor builds the controls through InitializeComponent, and Dispose releases the
' components container before the base form. Declaring the controls WithEvents lets Handles
' clauses bind to their events.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fMain
    Inherits System.Windows.Forms.Form

    Public Lang As String
    Public RutaTempCache As String
    Public RutaTempINI As String
    Public valor As Integer
    Dim m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Field initializers run before the constructor body, so mINI already exists when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim mINI As New cIniArray
    ''' <summary>
    ''' temporizador is declared but not created here, so it stays Nothing until assigned.
    ''' </summary>
    Dim temporizador As Stopwatch
    Private Votos As String
    ''' <summary>
    ''' TextoFeed starts as an empty string, while the other String fields start as Nothing.
    ''' </summary>
    Private TextoFeed As String = ""
    Public HTTPFileName As String
    Public HTTPStatus As String
    Dim CodigoBruto As String
    Dim LinkWeb As String
    Dim sINIname As String    'Nombre del ini base 
    ''' <summary>
    ''' Being Int16, this count ranges from -32768 to 32767.
    ''' </summary>
    Dim INIDownloads As Int16   'Cuenta el numero de inis bajados en los threads o procesos

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched; components is Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A BackgroundWorker runs DoWork off the UI thread, so controls must be updated through
    ''' ProgressChanged, RunWorkerCompleted or Invoke.
    ''' </summary>
    Friend WithEvents work_descargas As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lblnote As System.Windows.Forms.Label
    Friend WithEvents btnSavenote As System.Windows.Forms.Button
    Friend WithEvents ForzarWebUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UsarKhzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescargarSoloFeedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblnewtps As System.Windows.Forms.TextBox
    Friend WithEvents lbltps As System.Windows.Forms.TextBox
    Friend WithEvents lblfilename As System.Windows.Forms.TextBox
    Friend WithEvents lblininame As System.Windows.Forms.TextBox
    Friend WithEvents lblorbitalpos As System.Windows.Forms.TextBox
    Friend WithEvents lblhttpname As System.Windows.Forms.TextBox
    Friend WithEvents clumID As System.Windows.Forms.ColumnHeader
    Friend WithEvents barAll As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents folderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents menuDownAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDownloadAllpop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerarSatlistiniParaSmartDVBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
