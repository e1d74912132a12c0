' Declares the designer-managed half of the terminal form: its menus, tool strip, status strip,
' file and print dialogs, and a group of variable buttons, along with private fields used for
' process launching, editing state and printing. The constructor runs InitializeComponent. Dispose
' releases the components container and then the base form. The printing fields are class members
' rather than locals, so their values persist from one call to the next within the form's
' lifetime.
Imports System
Imports System.IO.Ports
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVELLENOTerminal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is called first so that the WithEvents fields already hold their
    ''' controls before any other code in the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that MyBase.Dispose still runs even if disposing the components
        ' container throws.
        Try
            ' When disposing is False, as on the finalizer path, managed components are left alone
            ' and only the base class is told. The Nothing check covers the case where the
            ' container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets Handles clauses anywhere in this partial class attach to that
    ''' control's events. Assigning a different control to the field moves those handlers to the new
    ''' control automatically.
    ''' </summary>
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ssCyriRioProgrammer As System.Windows.Forms.StatusStrip
    Friend WithEvents sblMessages As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sblLine_Column As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuCyriRioPgmmr As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoadPrefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpgrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents prefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveprefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveprefsas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewEditWin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewTerminalWin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFindComm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdEditor As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdEditor As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tssFileHistory As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCyriRioPgmmr As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClearTerminal As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnErrorList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    'UPDATE: Print Buffer List
    'END UPDATE
    'UPDATE: Programming Assistant
    'UPDATE: ReMap Drive Command
    'END UPDATE

    'UPDATE: Motion Analyzer
    'END UPDATE

    'UPDATE: 03/15/13 - Terminal Utilities
    'END UPDATE

    'UPDATE: Ram Viewer Print Sub-Menu
    'END UPDATE

    'UPDATE: Added New Commands
    'END UPDATE

    'UPDATE: New Sub-Menu
    Friend WithEvents mnuEthernet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCANopen As System.Windows.Forms.ToolStripMenuItem
    'END UPDATE

    'UPDATE: Shortcut menu fix
    Friend WithEvents mnuNewEditWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewTermWindow As System.Windows.Forms.ToolStripMenuItem
    'END UPDATE

    'UPDATE: 06/20/11 - Programming Assistant
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents gbVariables As System.Windows.Forms.GroupBox
    Friend WithEvents btnVarPrint As System.Windows.Forms.Button
    Friend WithEvents btnVarDeclareVar As System.Windows.Forms.Button
    Friend WithEvents btnVarSetVar As System.Windows.Forms.Button
    Friend WithEvents btnVarHMT As System.Windows.Forms.Button
    'END UPDATE

    'UPDATE: Drive Settings Window
    Friend WithEvents mnuDriveSettings As System.Windows.Forms.ToolStripMenuItem
    'END UPDATE

    Dim procLMDxP As New ProcessStartInfo
    ''' <summary>
    ''' These ProcessStartInfo objects are created by field initializers before the constructor body
    ''' runs. They are therefore never Nothing afterwards unless something reassigns them.
    ''' </summary>
    Dim procLMDxA As New ProcessStartInfo
    Dim procLMDxE As New ProcessStartInfo

    Dim bFault As Boolean           'Indicates that the window has faulted
    ''' <summary>
    ''' Boolean fields default to False, so both bFault and bInsMode start off until code sets them.
    ''' </summary>
    Dim bInsMode As Boolean

    ''' <summary>
    ''' iCol is an Integer field and starts at 0 until assigned.
    ''' </summary>
    Dim iCol As Integer

    Dim iMnuFileCt As Integer        'Number of document drop-down items

    ''' <summary>
    ''' STP and PF are fields, so they outlive any single method call. A StreamReader held here
    ''' keeps its read position between calls, and the reader and font stay Nothing until assigned.
    ''' </summary>
    Private STP As IO.StreamReader
    Private PF As Font

    ''' <summary>
    ''' Both counters start at 0. Being fields, they carry their values from one call to the next
    ''' until code resets them.
    ''' </summary>
    Private iPgCt As Integer
    Private iFirstCharOnPage As Integer

    'UPDATE: 05/10/11 - Print Drive Program
    Private strDocFolder As String = ""
    'END UPDATE

    'UPDATE: 11/27/12 - Print Drive Program
    Private pages As Dictionary(Of Integer, pageDetails)
    ''' <summary>
    ''' pages has no New, so it stays Nothing until it is assigned, and any use before that raises a
    ''' NullReferenceException. maxPagesWide and maxPagesTall start at 0.
    ''' </summary>
    Private maxPagesWide As Integer
    Private maxPagesTall As Integer
    'END UPDATE

End Class  ' frmVELLENOTerminal
