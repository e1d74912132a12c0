Imports RTBExVB
Imports CommPort
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmVELLENOTerminal
    Inherits System.Windows.Forms.Form

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVELLENOTerminal))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ssCyriRioProgrammer = New System.Windows.Forms.StatusStrip()
        Me.sblMessages = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sblLine_Column = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuCyriRioPgmmr = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewEditWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewTermWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssRamViewerSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrintRamVwrPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphicPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTextPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintRamViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoadPrefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssFileHistory = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.selall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.find = New System.Windows.Forms.ToolStripMenuItem()
        Me.findnext = New System.Windows.Forms.ToolStripMenuItem()
        Me.replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.prefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTerminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.saveprefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveprefsas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewEditWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewTerminalWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAssistant = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSimulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuErrList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMotionAnalyzer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssTerminalUtilities = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFindComm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShaftFlatPos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMotorPWMSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssReMap = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRemapDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssRamViewer = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRamViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDriveSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPauseCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStopCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTileHoriz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTileVert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArrangeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUtilities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPulseAndDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEthernet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCANopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdEditor = New System.Windows.Forms.OpenFileDialog()
        Me.sfdEditor = New System.Windows.Forms.SaveFileDialog()
        Me.tsCyriRioPgmmr = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnCut = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnProperties = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnErrorList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnClearTerminal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.mnuBlank = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuGeneral = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuGen_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGen_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGen_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGen_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.tsGreenBar = New System.Windows.Forms.ToolStrip()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlPgmmgAssistant = New System.Windows.Forms.Panel()
        Me.gbVariables = New System.Windows.Forms.GroupBox()
        Me.btnVarHMT = New System.Windows.Forms.Button()
        Me.btnVarPrint = New System.Windows.Forms.Button()
        Me.btnVarDeclareVar = New System.Windows.Forms.Button()
        Me.btnVarSetVar = New System.Windows.Forms.Button()
        Me.btnStartPgmming = New System.Windows.Forms.Button()
        Me.gbProgram = New System.Windows.Forms.GroupBox()
        Me.btnTripOnMainPwrLoss = New System.Windows.Forms.Button()
        Me.btnInpVar = New System.Windows.Forms.Button()
        Me.btnTripEnables = New System.Windows.Forms.Button()
        Me.btnHMT = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnCallIf = New System.Windows.Forms.Button()
        Me.btnDeclareVar = New System.Windows.Forms.Button()
        Me.btnSetVar = New System.Windows.Forms.Button()
        Me.btnHybridTrip = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnTripOnCapture = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.btnTripOnTime = New System.Windows.Forms.Button()
        Me.btnCallSub = New System.Windows.Forms.Button()
        Me.btnPosTrip = New System.Windows.Forms.Button()
        Me.btnBranchIf = New System.Windows.Forms.Button()
        Me.btnInputTrip = New System.Windows.Forms.Button()
        Me.btnBranchTo = New System.Windows.Forms.Button()
        Me.gbIO = New System.Windows.Forms.GroupBox()
        Me.btnAttenOut = New System.Windows.Forms.Button()
        Me.btnConfigAnalog = New System.Windows.Forms.Button()
        Me.btnConfigOutputs = New System.Windows.Forms.Button()
        Me.btnSetOutputs = New System.Windows.Forms.Button()
        Me.btnConfigInputs = New System.Windows.Forms.Button()
        Me.gbMotion = New System.Windows.Forms.GroupBox()
        Me.btnEncoder = New System.Windows.Forms.Button()
        Me.btnHoming = New System.Windows.Forms.Button()
        Me.btnSetPosition = New System.Windows.Forms.Button()
        Me.btnSlew = New System.Windows.Forms.Button()
        Me.btnMovToPos = New System.Windows.Forms.Button()
        Me.gbGlobal = New System.Windows.Forms.GroupBox()
        Me.btnUserVariables = New System.Windows.Forms.Button()
        Me.btnGlobal_IO = New System.Windows.Forms.Button()
        Me.btnMotionVariables = New System.Windows.Forms.Button()
        Me.pnlConfigAssistant = New System.Windows.Forms.Panel()
        Me.btnMAM_AttenOut = New System.Windows.Forms.Button()
        Me.btnMAM_HMT = New System.Windows.Forms.Button()
        Me.btnMAM_Print = New System.Windows.Forms.Button()
        Me.btnMAM_Analog = New System.Windows.Forms.Button()
        Me.btnMAM_Counters = New System.Windows.Forms.Button()
        Me.btnMAM_Slew = New System.Windows.Forms.Button()
        Me.btnMAM_IO = New System.Windows.Forms.Button()
        Me.btnMAMMotionVariables = New System.Windows.Forms.Button()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ssCyriRioProgrammer.SuspendLayout()
        Me.mnuCyriRioPgmmr.SuspendLayout()
        Me.tsCyriRioPgmmr.SuspendLayout()
        Me.mnuGeneral.SuspendLayout()
        Me.pnlPgmmgAssistant.SuspendLayout()
        Me.gbVariables.SuspendLayout()
        Me.gbProgram.SuspendLayout()
        Me.gbIO.SuspendLayout()
        Me.gbMotion.SuspendLayout()
        Me.gbGlobal.SuspendLayout()
        Me.pnlConfigAssistant.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(522, 0)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(4, 3)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(522, 21)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ssCyriRioProgrammer
        '
        Me.ssCyriRioProgrammer.BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.ssCyriRioProgrammer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sblMessages, Me.sblLine_Column})
        Me.ssCyriRioProgrammer.Location = New System.Drawing.Point(0, 721)
        Me.ssCyriRioProgrammer.Name = "ssCyriRioProgrammer"
        Me.ssCyriRioProgrammer.ShowItemToolTips = True
        Me.ssCyriRioProgrammer.Size = New System.Drawing.Size(1016, 22)
        Me.ssCyriRioProgrammer.SizingGrip = False
        Me.ssCyriRioProgrammer.TabIndex = 3
        '
        'sblMessages
        '
        Me.sblMessages.AutoSize = False
        Me.sblMessages.BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.sblMessages.ForeColor = System.Drawing.Color.White
        Me.sblMessages.Name = "sblMessages"
        Me.sblMessages.Size = New System.Drawing.Size(500, 17)
        Me.sblMessages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sblMessages.ToolTipText = "Error messages"
        '
        'sblLine_Column
        '
        Me.sblLine_Column.AutoSize = False
        Me.sblLine_Column.ForeColor = System.Drawing.Color.White
        Me.sblLine_Column.Name = "sblLine_Column"
        Me.sblLine_Column.Size = New System.Drawing.Size(501, 17)
        Me.sblLine_Column.Spring = True
        '
        'mnuCyriRioPgmmr
        '
        Me.mnuCyriRioPgmmr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTransfer, Me.mnuUpgrade, Me.mnuWindow, Me.mnuUtilities, Me.mnuHelp})
        Me.mnuCyriRioPgmmr.Location = New System.Drawing.Point(0, 0)
        Me.mnuCyriRioPgmmr.Name = "mnuCyriRioPgmmr"
        Me.mnuCyriRioPgmmr.Size = New System.Drawing.Size(1016, 24)
        Me.mnuCyriRioPgmmr.TabIndex = 5
        Me.mnuCyriRioPgmmr.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewEditWindow, Me.mnuNewTermWindow, Me.ToolStripSeparator7, Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.mnuPrint, Me.tssRamViewerSep, Me.mnuPrintRamVwrPreview, Me.mnuPrintRamViewer, Me.ToolStripMenuItem1, Me.mnuLoadPrefs, Me.ToolStripMenuItem2, Me.mnuExit, Me.tssFileHistory})
        Me.mnuFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuNewEditWindow
        '
        Me.mnuNewEditWindow.Name = "mnuNewEditWindow"
        Me.mnuNewEditWindow.Size = New System.Drawing.Size(205, 22)
        Me.mnuNewEditWindow.Text = "New Editor"
        '
        'mnuNewTermWindow
        '
        Me.mnuNewTermWindow.Name = "mnuNewTermWindow"
        Me.mnuNewTermWindow.Size = New System.Drawing.Size(205, 22)
        Me.mnuNewTermWindow.Text = "New Terminal"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(202, 6)
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(205, 22)
        Me.mnuNew.Text = "New..."
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(205, 22)
        Me.mnuOpen.Text = "Open..."
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(205, 22)
        Me.mnuSave.Text = "Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(205, 22)
        Me.mnuSaveAs.Text = "Save as..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Size = New System.Drawing.Size(205, 22)
        Me.mnuPrint.Text = "Print..."
        '
        'tssRamViewerSep
        '
        Me.tssRamViewerSep.Name = "tssRamViewerSep"
        Me.tssRamViewerSep.Size = New System.Drawing.Size(202, 6)
        Me.tssRamViewerSep.Visible = False
        '
        'mnuPrintRamVwrPreview
        '
        Me.mnuPrintRamVwrPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraphicPreview, Me.mnuTextPreview})
        Me.mnuPrintRamVwrPreview.Name = "mnuPrintRamVwrPreview"
        Me.mnuPrintRamVwrPreview.Size = New System.Drawing.Size(205, 22)
        Me.mnuPrintRamVwrPreview.Text = "Print RamViewer Preview"
        Me.mnuPrintRamVwrPreview.Visible = False
        '
        'mnuGraphicPreview
        '
        Me.mnuGraphicPreview.Name = "mnuGraphicPreview"
        Me.mnuGraphicPreview.Size = New System.Drawing.Size(159, 22)
        Me.mnuGraphicPreview.Tag = "0"
        Me.mnuGraphicPreview.Text = "Graphic Preview"
        '
        'mnuTextPreview
        '
        Me.mnuTextPreview.Name = "mnuTextPreview"
        Me.mnuTextPreview.Size = New System.Drawing.Size(159, 22)
        Me.mnuTextPreview.Tag = "1"
        Me.mnuTextPreview.Text = "Text Preview"
        '
        'mnuPrintRamViewer
        '
        Me.mnuPrintRamViewer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraphic, Me.mnuText})
        Me.mnuPrintRamViewer.Name = "mnuPrintRamViewer"
        Me.mnuPrintRamViewer.Size = New System.Drawing.Size(205, 22)
        Me.mnuPrintRamViewer.Text = "Print RamViewer"
        Me.mnuPrintRamViewer.Visible = False
        '
        'mnuGraphic
        '
        Me.mnuGraphic.Name = "mnuGraphic"
        Me.mnuGraphic.Size = New System.Drawing.Size(115, 22)
        Me.mnuGraphic.Tag = "0"
        Me.mnuGraphic.Text = "Graphic"
        '
        'mnuText
        '
        Me.mnuText.Name = "mnuText"
        Me.mnuText.Size = New System.Drawing.Size(115, 22)
        Me.mnuText.Tag = "1"
        Me.mnuText.Text = "Text"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(202, 6)
        '
        'mnuLoadPrefs
        '
        Me.mnuLoadPrefs.Name = "mnuLoadPrefs"
        Me.mnuLoadPrefs.Size = New System.Drawing.Size(205, 22)
        Me.mnuLoadPrefs.Text = "Load Preferences..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(202, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(205, 22)
        Me.mnuExit.Text = "Exit"
        '
        'tssFileHistory
        '
        Me.tssFileHistory.Name = "tssFileHistory"
        Me.tssFileHistory.Size = New System.Drawing.Size(202, 6)
        Me.tssFileHistory.Visible = False
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undo, Me.redo, Me.ToolStripSeparator3, Me.cut, Me.copy, Me.paste, Me.delete, Me.ToolStripSeparator8, Me.selall, Me.ToolStripSeparator4, Me.find, Me.findnext, Me.replace, Me.ToolStripSeparator5, Me.prefs, Me.ToolStripSeparator6, Me.saveprefs, Me.saveprefsas})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "Edit"
        '
        'undo
        '
        Me.undo.Name = "undo"
        Me.undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.undo.Size = New System.Drawing.Size(187, 22)
        Me.undo.Text = "Undo"
        '
        'redo
        '
        Me.redo.Name = "redo"
        Me.redo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.redo.Size = New System.Drawing.Size(187, 22)
        Me.redo.Text = "Redo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(184, 6)
        '
        'cut
        '
        Me.cut.Name = "cut"
        Me.cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cut.Size = New System.Drawing.Size(187, 22)
        Me.cut.Text = "Cut"
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(187, 22)
        Me.copy.Text = "Copy"
        '
        'paste
        '
        Me.paste.Name = "paste"
        Me.paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.paste.Size = New System.Drawing.Size(187, 22)
        Me.paste.Text = "Paste"
        '
        'delete
        '
        Me.delete.Name = "delete"
        Me.delete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.delete.Size = New System.Drawing.Size(187, 22)
        Me.delete.Text = "Delete"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(184, 6)
        '
        'selall
        '
        Me.selall.Name = "selall"
        Me.selall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.selall.Size = New System.Drawing.Size(187, 22)
        Me.selall.Text = "Select All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(184, 6)
        '
        'find
        '
        Me.find.Name = "find"
        Me.find.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.find.Size = New System.Drawing.Size(187, 22)
        Me.find.Text = "Find..."
        '
        'findnext
        '
        Me.findnext.Name = "findnext"
        Me.findnext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.findnext.Size = New System.Drawing.Size(187, 22)
        Me.findnext.Text = "Find Next"
        '
        'replace
        '
        Me.replace.Name = "replace"
        Me.replace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.replace.Size = New System.Drawing.Size(187, 22)
        Me.replace.Text = "Replace"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(184, 6)
        '
        'prefs
        '
        Me.prefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGeneral, Me.tsmEditor, Me.tsmTerminal})
        Me.prefs.Name = "prefs"
        Me.prefs.Size = New System.Drawing.Size(187, 22)
        Me.prefs.Text = "Preferences"
        '
        'tsmGeneral
        '
        Me.tsmGeneral.Name = "tsmGeneral"
        Me.tsmGeneral.Size = New System.Drawing.Size(166, 22)
        Me.tsmGeneral.Text = "General Settings"
        '
        'tsmEditor
        '
        Me.tsmEditor.Name = "tsmEditor"
        Me.tsmEditor.Size = New System.Drawing.Size(166, 22)
        Me.tsmEditor.Text = "Editor Settings"
        '
        'tsmTerminal
        '
        Me.tsmTerminal.Name = "tsmTerminal"
        Me.tsmTerminal.Size = New System.Drawing.Size(166, 22)
        Me.tsmTerminal.Text = "Terminal Settings"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(184, 6)
        '
        'saveprefs
        '
        Me.saveprefs.Name = "saveprefs"
        Me.saveprefs.Size = New System.Drawing.Size(187, 22)
        Me.saveprefs.Text = "Save Preferences"
        '
        'saveprefsas
        '
        Me.saveprefsas.Name = "saveprefsas"
        Me.saveprefsas.Size = New System.Drawing.Size(187, 22)
        Me.saveprefsas.Text = "Save Preferences As..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewEditWin, Me.mnuNewTerminalWin, Me.ToolStripMenuItem5, Me.mnuAssistant, Me.mnuSimulator, Me.mnuErrList, Me.mnuMotionAnalyzer, Me.tssTerminalUtilities, Me.mnuFindComm, Me.mnuShaftFlatPos, Me.mnuMotorPWMSettings, Me.tssReMap, Me.mnuRemapDrive, Me.tssRamViewer, Me.mnuRamViewer, Me.mnuDriveSettings})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(44, 20)
        Me.mnuView.Text = "View"
        '
        'mnuNewEditWin
        '
        Me.mnuNewEditWin.Name = "mnuNewEditWin"
        Me.mnuNewEditWin.Size = New System.Drawing.Size(191, 22)
        Me.mnuNewEditWin.Text = "New Editor"
        '
        'mnuNewTerminalWin
        '
        Me.mnuNewTerminalWin.Name = "mnuNewTerminalWin"
        Me.mnuNewTerminalWin.Size = New System.Drawing.Size(191, 22)
        Me.mnuNewTerminalWin.Text = "New Terminal"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(188, 6)
        '
        'mnuAssistant
        '
        Me.mnuAssistant.Name = "mnuAssistant"
        Me.mnuAssistant.Size = New System.Drawing.Size(191, 22)
        Me.mnuAssistant.Text = "Assistant"
        '
        'mnuSimulator
        '
        Me.mnuSimulator.Name = "mnuSimulator"
        Me.mnuSimulator.Size = New System.Drawing.Size(191, 22)
        Me.mnuSimulator.Text = "Simulator"
        Me.mnuSimulator.Visible = False
        '
        'mnuErrList
        '
        Me.mnuErrList.Name = "mnuErrList"
        Me.mnuErrList.Size = New System.Drawing.Size(191, 22)
        Me.mnuErrList.Text = "Error List"
        '
        'mnuMotionAnalyzer
        '
        Me.mnuMotionAnalyzer.Name = "mnuMotionAnalyzer"
        Me.mnuMotionAnalyzer.Size = New System.Drawing.Size(191, 22)
        Me.mnuMotionAnalyzer.Text = "Motion Analyzer"
        '
        'tssTerminalUtilities
        '
        Me.tssTerminalUtilities.Name = "tssTerminalUtilities"
        Me.tssTerminalUtilities.Size = New System.Drawing.Size(188, 6)
        Me.tssTerminalUtilities.Visible = False
        '
        'mnuFindComm
        '
        Me.mnuFindComm.Name = "mnuFindComm"
        Me.mnuFindComm.Size = New System.Drawing.Size(191, 22)
        Me.mnuFindComm.Text = "Find Comm Settings"
        Me.mnuFindComm.Visible = False
        '
        'mnuShaftFlatPos
        '
        Me.mnuShaftFlatPos.Enabled = False
        Me.mnuShaftFlatPos.Name = "mnuShaftFlatPos"
        Me.mnuShaftFlatPos.Size = New System.Drawing.Size(191, 22)
        Me.mnuShaftFlatPos.Text = "Set Shaft-Flat Positon"
        Me.mnuShaftFlatPos.Visible = False
        '
        'mnuMotorPWMSettings
        '
        Me.mnuMotorPWMSettings.Name = "mnuMotorPWMSettings"
        Me.mnuMotorPWMSettings.Size = New System.Drawing.Size(191, 22)
        Me.mnuMotorPWMSettings.Text = "Motor PWM Settings"
        Me.mnuMotorPWMSettings.Visible = False
        '
        'tssReMap
        '
        Me.tssReMap.Name = "tssReMap"
        Me.tssReMap.Size = New System.Drawing.Size(188, 6)
        Me.tssReMap.Visible = False
        '
        'mnuRemapDrive
        '
        Me.mnuRemapDrive.Name = "mnuRemapDrive"
        Me.mnuRemapDrive.Size = New System.Drawing.Size(191, 22)
        Me.mnuRemapDrive.Text = "Encoder Remap Utility"
        Me.mnuRemapDrive.Visible = False
        '
        'tssRamViewer
        '
        Me.tssRamViewer.Name = "tssRamViewer"
        Me.tssRamViewer.Size = New System.Drawing.Size(188, 6)
        Me.tssRamViewer.Visible = False
        '
        'mnuRamViewer
        '
        Me.mnuRamViewer.Name = "mnuRamViewer"
        Me.mnuRamViewer.Size = New System.Drawing.Size(191, 22)
        Me.mnuRamViewer.Text = "Ram Viewer"
        Me.mnuRamViewer.Visible = False
        '
        'mnuDriveSettings
        '
        Me.mnuDriveSettings.Name = "mnuDriveSettings"
        Me.mnuDriveSettings.Size = New System.Drawing.Size(191, 22)
        Me.mnuDriveSettings.Text = "Drive Settings"
        '
        'mnuTransfer
        '
        Me.mnuTransfer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpload, Me.mnuDownload, Me.ToolStripMenuItem6, Me.mnuCapture, Me.mnuPauseCapture, Me.mnuStopCapture})
        Me.mnuTransfer.Name = "mnuTransfer"
        Me.mnuTransfer.Size = New System.Drawing.Size(62, 20)
        Me.mnuTransfer.Text = "Transfer"
        '
        'mnuUpload
        '
        Me.mnuUpload.Name = "mnuUpload"
        Me.mnuUpload.Size = New System.Drawing.Size(150, 22)
        Me.mnuUpload.Text = "Upload"
        '
        'mnuDownload
        '
        Me.mnuDownload.Name = "mnuDownload"
        Me.mnuDownload.Size = New System.Drawing.Size(150, 22)
        Me.mnuDownload.Text = "Download"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(147, 6)
        '
        'mnuCapture
        '
        Me.mnuCapture.Name = "mnuCapture"
        Me.mnuCapture.Size = New System.Drawing.Size(150, 22)
        Me.mnuCapture.Text = "Capture"
        '
        'mnuPauseCapture
        '
        Me.mnuPauseCapture.Name = "mnuPauseCapture"
        Me.mnuPauseCapture.Size = New System.Drawing.Size(150, 22)
        Me.mnuPauseCapture.Text = "Pause Capture"
        Me.mnuPauseCapture.Visible = False
        '
        'mnuStopCapture
        '
        Me.mnuStopCapture.Name = "mnuStopCapture"
        Me.mnuStopCapture.Size = New System.Drawing.Size(150, 22)
        Me.mnuStopCapture.Text = "Stop Capture"
        Me.mnuStopCapture.Visible = False
        '
        'mnuUpgrade
        '
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Size = New System.Drawing.Size(109, 20)
        Me.mnuUpgrade.Text = "Update Firmware"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTileHoriz, Me.mnuTileVert, Me.mnuCascade, Me.mnuArrangeIcons, Me.mnuWindowSeperator})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(63, 20)
        Me.mnuWindow.Text = "Window"
        '
        'mnuTileHoriz
        '
        Me.mnuTileHoriz.Image = CType(resources.GetObject("mnuTileHoriz.Image"), System.Drawing.Image)
        Me.mnuTileHoriz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTileHoriz.Name = "mnuTileHoriz"
        Me.mnuTileHoriz.Size = New System.Drawing.Size(160, 22)
        Me.mnuTileHoriz.Text = "Tile Horizontally"
        '
        'mnuTileVert
        '
        Me.mnuTileVert.Image = CType(resources.GetObject("mnuTileVert.Image"), System.Drawing.Image)
        Me.mnuTileVert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTileVert.Name = "mnuTileVert"
        Me.mnuTileVert.Size = New System.Drawing.Size(160, 22)
        Me.mnuTileVert.Text = "Tile Vertically"
        '
        'mnuCascade
        '
        Me.mnuCascade.Image = CType(resources.GetObject("mnuCascade.Image"), System.Drawing.Image)
        Me.mnuCascade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuCascade.Name = "mnuCascade"
        Me.mnuCascade.Size = New System.Drawing.Size(160, 22)
        Me.mnuCascade.Text = "Cascade"
        '
        'mnuArrangeIcons
        '
        Me.mnuArrangeIcons.Name = "mnuArrangeIcons"
        Me.mnuArrangeIcons.Size = New System.Drawing.Size(160, 22)
        Me.mnuArrangeIcons.Text = "Arrange Icons"
        '
        'mnuWindowSeperator
        '
        Me.mnuWindowSeperator.Name = "mnuWindowSeperator"
        Me.mnuWindowSeperator.Size = New System.Drawing.Size(157, 6)
        Me.mnuWindowSeperator.Visible = False
        '
        'mnuUtilities
        '
        Me.mnuUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPulseAndDir, Me.mnuEthernet, Me.mnuCANopen})
        Me.mnuUtilities.Name = "mnuUtilities"
        Me.mnuUtilities.Size = New System.Drawing.Size(58, 20)
        Me.mnuUtilities.Text = "Utilities"
        Me.mnuUtilities.Visible = False
        '
        'mnuPulseAndDir
        '
        Me.mnuPulseAndDir.Enabled = False
        Me.mnuPulseAndDir.Name = "mnuPulseAndDir"
        Me.mnuPulseAndDir.Size = New System.Drawing.Size(225, 22)
        Me.mnuPulseAndDir.Text = "Pulse and Direction Interface"
        '
        'mnuEthernet
        '
        Me.mnuEthernet.Enabled = False
        Me.mnuEthernet.Name = "mnuEthernet"
        Me.mnuEthernet.Size = New System.Drawing.Size(225, 22)
        Me.mnuEthernet.Text = "Ethernet Interface"
        '
        'mnuCANopen
        '
        Me.mnuCANopen.Enabled = False
        Me.mnuCANopen.Name = "mnuCANopen"
        Me.mnuCANopen.Size = New System.Drawing.Size(225, 22)
        Me.mnuCANopen.Text = "CANopen Interface"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(166, 22)
        Me.mnuAbout.Text = "Motion Terminal "
        '
        'ofdEditor
        '
        Me.ofdEditor.CheckFileExists = False
        Me.ofdEditor.CheckPathExists = False
        Me.ofdEditor.FileName = "strDocFileName"
        '
        'tsCyriRioPgmmr
        '
        Me.tsCyriRioPgmmr.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCyriRioPgmmr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNew, Me.tsbtnOpen, Me.tsbtnSave, Me.ToolStripSeparator1, Me.tsbtnCut, Me.tsbtnCopy, Me.tsbtnPaste, Me.ToolStripSeparator2, Me.tsbtnPrint, Me.ToolStripSeparator13, Me.tsbtnProperties, Me.ToolStripSeparator14, Me.tsbtnErrorList, Me.ToolStripSeparator12, Me.tsbtnClearTerminal, Me.ToolStripButton11, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15})
        Me.tsCyriRioPgmmr.Location = New System.Drawing.Point(0, 24)
        Me.tsCyriRioPgmmr.Name = "tsCyriRioPgmmr"
        Me.tsCyriRioPgmmr.Size = New System.Drawing.Size(1016, 25)
        Me.tsCyriRioPgmmr.TabIndex = 6
        Me.tsCyriRioPgmmr.Text = "ToolStrip1"
        '
        'tsbtnNew
        '
        Me.tsbtnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNew.Image = CType(resources.GetObject("tsbtnNew.Image"), System.Drawing.Image)
        Me.tsbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNew.Name = "tsbtnNew"
        Me.tsbtnNew.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNew.Text = "ToolStripButton1"
        Me.tsbtnNew.ToolTipText = "New Program"
        '
        'tsbtnOpen
        '
        Me.tsbtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpen.Image = CType(resources.GetObject("tsbtnOpen.Image"), System.Drawing.Image)
        Me.tsbtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpen.Name = "tsbtnOpen"
        Me.tsbtnOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnOpen.Text = "ToolStripButton2"
        Me.tsbtnOpen.ToolTipText = "Open Program"
        '
        'tsbtnSave
        '
        Me.tsbtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSave.Image = CType(resources.GetObject("tsbtnSave.Image"), System.Drawing.Image)
        Me.tsbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSave.Name = "tsbtnSave"
        Me.tsbtnSave.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnSave.Text = "ToolStripButton3"
        Me.tsbtnSave.ToolTipText = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnCut
        '
        Me.tsbtnCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCut.Image = CType(resources.GetObject("tsbtnCut.Image"), System.Drawing.Image)
        Me.tsbtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCut.Name = "tsbtnCut"
        Me.tsbtnCut.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCut.Text = "ToolStripButton4"
        Me.tsbtnCut.ToolTipText = "Cut"
        '
        'tsbtnCopy
        '
        Me.tsbtnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCopy.Image = CType(resources.GetObject("tsbtnCopy.Image"), System.Drawing.Image)
        Me.tsbtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCopy.Name = "tsbtnCopy"
        Me.tsbtnCopy.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCopy.Text = "ToolStripButton5"
        Me.tsbtnCopy.ToolTipText = "Copy"
        '
        'tsbtnPaste
        '
        Me.tsbtnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPaste.Image = CType(resources.GetObject("tsbtnPaste.Image"), System.Drawing.Image)
        Me.tsbtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPaste.Name = "tsbtnPaste"
        Me.tsbtnPaste.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPaste.Text = "ToolStripButton6"
        Me.tsbtnPaste.ToolTipText = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnPrint
        '
        Me.tsbtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPrint.Image = CType(resources.GetObject("tsbtnPrint.Image"), System.Drawing.Image)
        Me.tsbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPrint.Name = "tsbtnPrint"
        Me.tsbtnPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPrint.Text = "ToolStripButton7"
        Me.tsbtnPrint.ToolTipText = "Print"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnProperties
        '
        Me.tsbtnProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnProperties.Image = CType(resources.GetObject("tsbtnProperties.Image"), System.Drawing.Image)
        Me.tsbtnProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnProperties.Name = "tsbtnProperties"
        Me.tsbtnProperties.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnProperties.Text = "ToolStripButton8"
        Me.tsbtnProperties.ToolTipText = "Properties"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnErrorList
        '
        Me.tsbtnErrorList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnErrorList.Image = CType(resources.GetObject("tsbtnErrorList.Image"), System.Drawing.Image)
        Me.tsbtnErrorList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnErrorList.Name = "tsbtnErrorList"
        Me.tsbtnErrorList.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnErrorList.Text = "ToolStripButton10"
        Me.tsbtnErrorList.ToolTipText = "Show Error List"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnClearTerminal
        '
        Me.tsbtnClearTerminal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnClearTerminal.Image = CType(resources.GetObject("tsbtnClearTerminal.Image"), System.Drawing.Image)
        Me.tsbtnClearTerminal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClearTerminal.Name = "tsbtnClearTerminal"
        Me.tsbtnClearTerminal.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnClearTerminal.Text = "Clear Terminal Contents"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton11.Text = "ToolStripButton11"
        Me.ToolStripButton11.Visible = False
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "ToolStripButton13"
        Me.ToolStripButton13.Visible = False
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Text = "ToolStripButton14"
        Me.ToolStripButton14.Visible = False
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton15.Text = "ToolStripButton15"
        Me.ToolStripButton15.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.AllowSelection = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'mnuBlank
        '
        Me.mnuBlank.Name = "mnuVelocity"
        Me.mnuBlank.Size = New System.Drawing.Size(61, 4)
        '
        'mnuGeneral
        '
        Me.mnuGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGen_Cut, Me.mnuGen_Copy, Me.mnuGen_Paste, Me.mnuGen_Delete})
        Me.mnuGeneral.Name = "mnuGeneral"
        Me.mnuGeneral.Size = New System.Drawing.Size(108, 92)
        '
        'mnuGen_Cut
        '
        Me.mnuGen_Cut.Name = "mnuGen_Cut"
        Me.mnuGen_Cut.Size = New System.Drawing.Size(107, 22)
        Me.mnuGen_Cut.Text = "Cut"
        '
        'mnuGen_Copy
        '
        Me.mnuGen_Copy.Name = "mnuGen_Copy"
        Me.mnuGen_Copy.Size = New System.Drawing.Size(107, 22)
        Me.mnuGen_Copy.Text = "Copy"
        '
        'mnuGen_Paste
        '
        Me.mnuGen_Paste.Name = "mnuGen_Paste"
        Me.mnuGen_Paste.Size = New System.Drawing.Size(107, 22)
        Me.mnuGen_Paste.Text = "Paste"
        '
        'mnuGen_Delete
        '
        Me.mnuGen_Delete.Name = "mnuGen_Delete"
        Me.mnuGen_Delete.Size = New System.Drawing.Size(107, 22)
        Me.mnuGen_Delete.Text = "Delete"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'tsGreenBar
        '
        Me.tsGreenBar.AllowMerge = False
        Me.tsGreenBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(137, Byte), Integer))
        Me.tsGreenBar.Enabled = False
        Me.tsGreenBar.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsGreenBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGreenBar.Location = New System.Drawing.Point(0, 49)
        Me.tsGreenBar.Name = "tsGreenBar"
        Me.tsGreenBar.Size = New System.Drawing.Size(1016, 25)
        Me.tsGreenBar.TabIndex = 10
        '
        'IL
        '
        Me.IL.Images.AddRange({New Bitmap(16, 16), New Bitmap(16, 16), New Bitmap(16, 16)}) ' blank placeholders: Mono cannot read or write an ImageListStreamer resource
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "comm")
        Me.IL.Images.SetKeyName(1, "doc")
        Me.IL.Images.SetKeyName(2, "blank")
        '
        'pnlPgmmgAssistant
        '
        Me.pnlPgmmgAssistant.AutoScroll = True
        Me.pnlPgmmgAssistant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPgmmgAssistant.Controls.Add(Me.gbVariables)
        Me.pnlPgmmgAssistant.Controls.Add(Me.btnStartPgmming)
        Me.pnlPgmmgAssistant.Controls.Add(Me.gbProgram)
        Me.pnlPgmmgAssistant.Controls.Add(Me.gbIO)
        Me.pnlPgmmgAssistant.Controls.Add(Me.gbMotion)
        Me.pnlPgmmgAssistant.Controls.Add(Me.gbGlobal)
        Me.pnlPgmmgAssistant.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPgmmgAssistant.Location = New System.Drawing.Point(0, 74)
        Me.pnlPgmmgAssistant.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlPgmmgAssistant.Name = "pnlPgmmgAssistant"
        Me.pnlPgmmgAssistant.Size = New System.Drawing.Size(1016, 179)
        Me.pnlPgmmgAssistant.TabIndex = 12
        Me.pnlPgmmgAssistant.Visible = False
        '
        'gbVariables
        '
        Me.gbVariables.Controls.Add(Me.btnVarHMT)
        Me.gbVariables.Controls.Add(Me.btnVarPrint)
        Me.gbVariables.Controls.Add(Me.btnVarDeclareVar)
        Me.gbVariables.Controls.Add(Me.btnVarSetVar)
        Me.gbVariables.Location = New System.Drawing.Point(449, 3)
        Me.gbVariables.Name = "gbVariables"
        Me.gbVariables.Size = New System.Drawing.Size(129, 167)
        Me.gbVariables.TabIndex = 40
        Me.gbVariables.TabStop = False
        Me.gbVariables.Text = "Variables"
        '
        'btnVarHMT
        '
        Me.btnVarHMT.Location = New System.Drawing.Point(16, 108)
        Me.btnVarHMT.Name = "btnVarHMT"
        Me.btnVarHMT.Size = New System.Drawing.Size(95, 23)
        Me.btnVarHMT.TabIndex = 24
        Me.btnVarHMT.Text = "HMT"
        Me.btnVarHMT.UseVisualStyleBackColor = True
        '
        'btnVarPrint
        '
        Me.btnVarPrint.Location = New System.Drawing.Point(15, 79)
        Me.btnVarPrint.Name = "btnVarPrint"
        Me.btnVarPrint.Size = New System.Drawing.Size(95, 23)
        Me.btnVarPrint.TabIndex = 23
        Me.btnVarPrint.Text = "Print"
        Me.btnVarPrint.UseVisualStyleBackColor = True
        '
        'btnVarDeclareVar
        '
        Me.btnVarDeclareVar.Location = New System.Drawing.Point(15, 19)
        Me.btnVarDeclareVar.Name = "btnVarDeclareVar"
        Me.btnVarDeclareVar.Size = New System.Drawing.Size(95, 23)
        Me.btnVarDeclareVar.TabIndex = 22
        Me.btnVarDeclareVar.Text = "Declare Variable"
        Me.btnVarDeclareVar.UseVisualStyleBackColor = True
        '
        'btnVarSetVar
        '
        Me.btnVarSetVar.Location = New System.Drawing.Point(15, 49)
        Me.btnVarSetVar.Name = "btnVarSetVar"
        Me.btnVarSetVar.Size = New System.Drawing.Size(95, 23)
        Me.btnVarSetVar.TabIndex = 21
        Me.btnVarSetVar.Text = "Set Variable"
        Me.btnVarSetVar.UseVisualStyleBackColor = True
        '
        'btnStartPgmming
        '
        Me.btnStartPgmming.Location = New System.Drawing.Point(18, 126)
        Me.btnStartPgmming.Name = "btnStartPgmming"
        Me.btnStartPgmming.Size = New System.Drawing.Size(120, 23)
        Me.btnStartPgmming.TabIndex = 39
        Me.btnStartPgmming.Text = "Start Programming"
        Me.btnStartPgmming.UseVisualStyleBackColor = True
        '
        'gbProgram
        '
        Me.gbProgram.Controls.Add(Me.btnTripOnMainPwrLoss)
        Me.gbProgram.Controls.Add(Me.btnInpVar)
        Me.gbProgram.Controls.Add(Me.btnTripEnables)
        Me.gbProgram.Controls.Add(Me.btnHMT)
        Me.gbProgram.Controls.Add(Me.btnPrint)
        Me.gbProgram.Controls.Add(Me.btnEnd)
        Me.gbProgram.Controls.Add(Me.btnCallIf)
        Me.gbProgram.Controls.Add(Me.btnDeclareVar)
        Me.gbProgram.Controls.Add(Me.btnSetVar)
        Me.gbProgram.Controls.Add(Me.btnHybridTrip)
        Me.gbProgram.Controls.Add(Me.btnHold)
        Me.gbProgram.Controls.Add(Me.btnTripOnCapture)
        Me.gbProgram.Controls.Add(Me.btnReturn)
        Me.gbProgram.Controls.Add(Me.btnTripOnTime)
        Me.gbProgram.Controls.Add(Me.btnCallSub)
        Me.gbProgram.Controls.Add(Me.btnPosTrip)
        Me.gbProgram.Controls.Add(Me.btnBranchIf)
        Me.gbProgram.Controls.Add(Me.btnInputTrip)
        Me.gbProgram.Controls.Add(Me.btnBranchTo)
        Me.gbProgram.Location = New System.Drawing.Point(449, 3)
        Me.gbProgram.Name = "gbProgram"
        Me.gbProgram.Size = New System.Drawing.Size(440, 167)
        Me.gbProgram.TabIndex = 38
        Me.gbProgram.TabStop = False
        Me.gbProgram.Text = "Program"
        '
        'btnTripOnMainPwrLoss
        '
        Me.btnTripOnMainPwrLoss.Location = New System.Drawing.Point(329, 108)
        Me.btnTripOnMainPwrLoss.Name = "btnTripOnMainPwrLoss"
        Me.btnTripOnMainPwrLoss.Size = New System.Drawing.Size(95, 23)
        Me.btnTripOnMainPwrLoss.TabIndex = 27
        Me.btnTripOnMainPwrLoss.Text = "Trip No MnPwr"
        Me.btnTripOnMainPwrLoss.UseVisualStyleBackColor = True
        '
        'btnInpVar
        '
        Me.btnInpVar.Location = New System.Drawing.Point(329, 78)
        Me.btnInpVar.Name = "btnInpVar"
        Me.btnInpVar.Size = New System.Drawing.Size(95, 23)
        Me.btnInpVar.TabIndex = 23
        Me.btnInpVar.Text = "Input to Variable"
        Me.btnInpVar.UseVisualStyleBackColor = True
        '
        'btnTripEnables
        '
        Me.btnTripEnables.Location = New System.Drawing.Point(329, 137)
        Me.btnTripEnables.Name = "btnTripEnables"
        Me.btnTripEnables.Size = New System.Drawing.Size(95, 23)
        Me.btnTripEnables.TabIndex = 22
        Me.btnTripEnables.Text = "Trip Enables"
        Me.btnTripEnables.UseVisualStyleBackColor = True
        '
        'btnHMT
        '
        Me.btnHMT.Location = New System.Drawing.Point(117, 137)
        Me.btnHMT.Name = "btnHMT"
        Me.btnHMT.Size = New System.Drawing.Size(95, 23)
        Me.btnHMT.TabIndex = 21
        Me.btnHMT.Text = "HMT"
        Me.btnHMT.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(117, 108)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(95, 23)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(11, 78)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(95, 23)
        Me.btnEnd.TabIndex = 19
        Me.btnEnd.Text = "End"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnCallIf
        '
        Me.btnCallIf.Location = New System.Drawing.Point(117, 48)
        Me.btnCallIf.Name = "btnCallIf"
        Me.btnCallIf.Size = New System.Drawing.Size(95, 23)
        Me.btnCallIf.TabIndex = 18
        Me.btnCallIf.Text = "Call Sub If"
        Me.btnCallIf.UseVisualStyleBackColor = True
        '
        'btnDeclareVar
        '
        Me.btnDeclareVar.Location = New System.Drawing.Point(329, 18)
        Me.btnDeclareVar.Name = "btnDeclareVar"
        Me.btnDeclareVar.Size = New System.Drawing.Size(95, 23)
        Me.btnDeclareVar.TabIndex = 17
        Me.btnDeclareVar.Text = "Declare Variable"
        Me.btnDeclareVar.UseVisualStyleBackColor = True
        '
        'btnSetVar
        '
        Me.btnSetVar.Location = New System.Drawing.Point(329, 48)
        Me.btnSetVar.Name = "btnSetVar"
        Me.btnSetVar.Size = New System.Drawing.Size(95, 23)
        Me.btnSetVar.TabIndex = 16
        Me.btnSetVar.Text = "Set Variable"
        Me.btnSetVar.UseVisualStyleBackColor = True
        '
        'btnHybridTrip
        '
        Me.btnHybridTrip.Location = New System.Drawing.Point(223, 137)
        Me.btnHybridTrip.Name = "btnHybridTrip"
        Me.btnHybridTrip.Size = New System.Drawing.Size(95, 23)
        Me.btnHybridTrip.TabIndex = 15
        Me.btnHybridTrip.Text = "HMT Trip"
        Me.btnHybridTrip.UseVisualStyleBackColor = True
        '
        'btnHold
        '
        Me.btnHold.Location = New System.Drawing.Point(11, 108)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(95, 23)
        Me.btnHold.TabIndex = 14
        Me.btnHold.Text = "Hold"
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnTripOnCapture
        '
        Me.btnTripOnCapture.Location = New System.Drawing.Point(223, 108)
        Me.btnTripOnCapture.Name = "btnTripOnCapture"
        Me.btnTripOnCapture.Size = New System.Drawing.Size(95, 23)
        Me.btnTripOnCapture.TabIndex = 13
        Me.btnTripOnCapture.Text = "Trip On Capture"
        Me.btnTripOnCapture.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.Location = New System.Drawing.Point(117, 78)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(95, 23)
        Me.btnReturn.TabIndex = 12
        Me.btnReturn.Text = "Return"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'btnTripOnTime
        '
        Me.btnTripOnTime.Location = New System.Drawing.Point(223, 78)
        Me.btnTripOnTime.Name = "btnTripOnTime"
        Me.btnTripOnTime.Size = New System.Drawing.Size(95, 23)
        Me.btnTripOnTime.TabIndex = 11
        Me.btnTripOnTime.Text = "Trip On Time"
        Me.btnTripOnTime.UseVisualStyleBackColor = True
        '
        'btnCallSub
        '
        Me.btnCallSub.Location = New System.Drawing.Point(117, 18)
        Me.btnCallSub.Name = "btnCallSub"
        Me.btnCallSub.Size = New System.Drawing.Size(95, 23)
        Me.btnCallSub.TabIndex = 10
        Me.btnCallSub.Text = "Call Sub"
        Me.btnCallSub.UseVisualStyleBackColor = True
        '
        'btnPosTrip
        '
        Me.btnPosTrip.Location = New System.Drawing.Point(223, 48)
        Me.btnPosTrip.Name = "btnPosTrip"
        Me.btnPosTrip.Size = New System.Drawing.Size(95, 23)
        Me.btnPosTrip.TabIndex = 9
        Me.btnPosTrip.Text = "Position Trip"
        Me.btnPosTrip.UseVisualStyleBackColor = True
        '
        'btnBranchIf
        '
        Me.btnBranchIf.Location = New System.Drawing.Point(11, 48)
        Me.btnBranchIf.Name = "btnBranchIf"
        Me.btnBranchIf.Size = New System.Drawing.Size(95, 23)
        Me.btnBranchIf.TabIndex = 8
        Me.btnBranchIf.Text = "Branch If"
        Me.btnBranchIf.UseVisualStyleBackColor = True
        '
        'btnInputTrip
        '
        Me.btnInputTrip.Location = New System.Drawing.Point(223, 18)
        Me.btnInputTrip.Name = "btnInputTrip"
        Me.btnInputTrip.Size = New System.Drawing.Size(95, 23)
        Me.btnInputTrip.TabIndex = 7
        Me.btnInputTrip.Text = "Input Trip"
        Me.btnInputTrip.UseVisualStyleBackColor = True
        '
        'btnBranchTo
        '
        Me.btnBranchTo.Location = New System.Drawing.Point(11, 18)
        Me.btnBranchTo.Name = "btnBranchTo"
        Me.btnBranchTo.Size = New System.Drawing.Size(95, 23)
        Me.btnBranchTo.TabIndex = 6
        Me.btnBranchTo.Text = "Branch To"
        Me.btnBranchTo.UseVisualStyleBackColor = True
        '
        'gbIO
        '
        Me.gbIO.Controls.Add(Me.btnAttenOut)
        Me.gbIO.Controls.Add(Me.btnConfigAnalog)
        Me.gbIO.Controls.Add(Me.btnConfigOutputs)
        Me.gbIO.Controls.Add(Me.btnSetOutputs)
        Me.gbIO.Controls.Add(Me.btnConfigInputs)
        Me.gbIO.Location = New System.Drawing.Point(317, 3)
        Me.gbIO.Name = "gbIO"
        Me.gbIO.Size = New System.Drawing.Size(121, 166)
        Me.gbIO.TabIndex = 37
        Me.gbIO.TabStop = False
        Me.gbIO.Text = "I/O"
        '
        'btnAttenOut
        '
        Me.btnAttenOut.Location = New System.Drawing.Point(13, 137)
        Me.btnAttenOut.Name = "btnAttenOut"
        Me.btnAttenOut.Size = New System.Drawing.Size(95, 23)
        Me.btnAttenOut.TabIndex = 19
        Me.btnAttenOut.Text = "Attention Out"
        Me.btnAttenOut.UseVisualStyleBackColor = True
        '
        'btnConfigAnalog
        '
        Me.btnConfigAnalog.Location = New System.Drawing.Point(13, 78)
        Me.btnConfigAnalog.Name = "btnConfigAnalog"
        Me.btnConfigAnalog.Size = New System.Drawing.Size(95, 23)
        Me.btnConfigAnalog.TabIndex = 18
        Me.btnConfigAnalog.Text = "Config. Analog"
        Me.btnConfigAnalog.UseVisualStyleBackColor = True
        '
        'btnConfigOutputs
        '
        Me.btnConfigOutputs.Location = New System.Drawing.Point(13, 48)
        Me.btnConfigOutputs.Name = "btnConfigOutputs"
        Me.btnConfigOutputs.Size = New System.Drawing.Size(95, 23)
        Me.btnConfigOutputs.TabIndex = 4
        Me.btnConfigOutputs.Text = "Config. Output"
        Me.btnConfigOutputs.UseVisualStyleBackColor = True
        '
        'btnSetOutputs
        '
        Me.btnSetOutputs.Location = New System.Drawing.Point(13, 108)
        Me.btnSetOutputs.Name = "btnSetOutputs"
        Me.btnSetOutputs.Size = New System.Drawing.Size(95, 23)
        Me.btnSetOutputs.TabIndex = 3
        Me.btnSetOutputs.Text = "Set Outputs"
        Me.btnSetOutputs.UseVisualStyleBackColor = True
        '
        'btnConfigInputs
        '
        Me.btnConfigInputs.Location = New System.Drawing.Point(13, 18)
        Me.btnConfigInputs.Name = "btnConfigInputs"
        Me.btnConfigInputs.Size = New System.Drawing.Size(95, 23)
        Me.btnConfigInputs.TabIndex = 2
        Me.btnConfigInputs.Text = "Config. Input"
        Me.btnConfigInputs.UseVisualStyleBackColor = True
        '
        'gbMotion
        '
        Me.gbMotion.Controls.Add(Me.btnEncoder)
        Me.gbMotion.Controls.Add(Me.btnHoming)
        Me.gbMotion.Controls.Add(Me.btnSetPosition)
        Me.gbMotion.Controls.Add(Me.btnSlew)
        Me.gbMotion.Controls.Add(Me.btnMovToPos)
        Me.gbMotion.Location = New System.Drawing.Point(159, 3)
        Me.gbMotion.Name = "gbMotion"
        Me.gbMotion.Size = New System.Drawing.Size(147, 167)
        Me.gbMotion.TabIndex = 36
        Me.gbMotion.TabStop = False
        Me.gbMotion.Text = "Motion"
        '
        'btnEncoder
        '
        Me.btnEncoder.Location = New System.Drawing.Point(13, 137)
        Me.btnEncoder.Name = "btnEncoder"
        Me.btnEncoder.Size = New System.Drawing.Size(120, 23)
        Me.btnEncoder.TabIndex = 23
        Me.btnEncoder.Text = "Encoder"
        Me.btnEncoder.UseVisualStyleBackColor = True
        '
        'btnHoming
        '
        Me.btnHoming.Location = New System.Drawing.Point(13, 108)
        Me.btnHoming.Name = "btnHoming"
        Me.btnHoming.Size = New System.Drawing.Size(120, 23)
        Me.btnHoming.TabIndex = 4
        Me.btnHoming.Text = "Homing"
        Me.btnHoming.UseVisualStyleBackColor = True
        '
        'btnSetPosition
        '
        Me.btnSetPosition.Location = New System.Drawing.Point(14, 78)
        Me.btnSetPosition.Name = "btnSetPosition"
        Me.btnSetPosition.Size = New System.Drawing.Size(120, 23)
        Me.btnSetPosition.TabIndex = 3
        Me.btnSetPosition.Text = "Set Position Counter"
        Me.btnSetPosition.UseVisualStyleBackColor = True
        '
        'btnSlew
        '
        Me.btnSlew.Location = New System.Drawing.Point(14, 48)
        Me.btnSlew.Name = "btnSlew"
        Me.btnSlew.Size = New System.Drawing.Size(120, 23)
        Me.btnSlew.TabIndex = 2
        Me.btnSlew.Text = "Slew at Velocity"
        Me.btnSlew.UseVisualStyleBackColor = True
        '
        'btnMovToPos
        '
        Me.btnMovToPos.Location = New System.Drawing.Point(14, 18)
        Me.btnMovToPos.Name = "btnMovToPos"
        Me.btnMovToPos.Size = New System.Drawing.Size(120, 23)
        Me.btnMovToPos.TabIndex = 1
        Me.btnMovToPos.Text = "Move to Position"
        Me.btnMovToPos.UseVisualStyleBackColor = True
        '
        'gbGlobal
        '
        Me.gbGlobal.Controls.Add(Me.btnUserVariables)
        Me.gbGlobal.Controls.Add(Me.btnGlobal_IO)
        Me.gbGlobal.Controls.Add(Me.btnMotionVariables)
        Me.gbGlobal.Location = New System.Drawing.Point(6, 3)
        Me.gbGlobal.Name = "gbGlobal"
        Me.gbGlobal.Size = New System.Drawing.Size(142, 108)
        Me.gbGlobal.TabIndex = 35
        Me.gbGlobal.TabStop = False
        Me.gbGlobal.Text = "Global"
        '
        'btnUserVariables
        '
        Me.btnUserVariables.Location = New System.Drawing.Point(11, 78)
        Me.btnUserVariables.Name = "btnUserVariables"
        Me.btnUserVariables.Size = New System.Drawing.Size(120, 23)
        Me.btnUserVariables.TabIndex = 2
        Me.btnUserVariables.Text = "User Variables"
        Me.btnUserVariables.UseVisualStyleBackColor = True
        '
        'btnGlobal_IO
        '
        Me.btnGlobal_IO.Location = New System.Drawing.Point(11, 48)
        Me.btnGlobal_IO.Name = "btnGlobal_IO"
        Me.btnGlobal_IO.Size = New System.Drawing.Size(120, 23)
        Me.btnGlobal_IO.TabIndex = 1
        Me.btnGlobal_IO.Text = "I/O"
        Me.btnGlobal_IO.UseVisualStyleBackColor = True
        '
        'btnMotionVariables
        '
        Me.btnMotionVariables.Location = New System.Drawing.Point(12, 18)
        Me.btnMotionVariables.Name = "btnMotionVariables"
        Me.btnMotionVariables.Size = New System.Drawing.Size(120, 23)
        Me.btnMotionVariables.TabIndex = 0
        Me.btnMotionVariables.Text = "Motion Variables"
        Me.btnMotionVariables.UseVisualStyleBackColor = True
        '
        'pnlConfigAssistant
        '
        Me.pnlConfigAssistant.AutoScroll = True
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_AttenOut)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_HMT)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_Print)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_Analog)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_Counters)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_Slew)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAM_IO)
        Me.pnlConfigAssistant.Controls.Add(Me.btnMAMMotionVariables)
        Me.pnlConfigAssistant.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlConfigAssistant.Location = New System.Drawing.Point(0, 253)
        Me.pnlConfigAssistant.Name = "pnlConfigAssistant"
        Me.pnlConfigAssistant.Size = New System.Drawing.Size(1016, 82)
        Me.pnlConfigAssistant.TabIndex = 14
        Me.pnlConfigAssistant.Visible = False
        '
        'btnMAM_AttenOut
        '
        Me.btnMAM_AttenOut.Location = New System.Drawing.Point(330, 43)
        Me.btnMAM_AttenOut.Name = "btnMAM_AttenOut"
        Me.btnMAM_AttenOut.Size = New System.Drawing.Size(95, 23)
        Me.btnMAM_AttenOut.TabIndex = 23
        Me.btnMAM_AttenOut.Text = "Attention Out"
        Me.btnMAM_AttenOut.UseVisualStyleBackColor = True
        '
        'btnMAM_HMT
        '
        Me.btnMAM_HMT.Location = New System.Drawing.Point(461, 43)
        Me.btnMAM_HMT.Name = "btnMAM_HMT"
        Me.btnMAM_HMT.Size = New System.Drawing.Size(95, 23)
        Me.btnMAM_HMT.TabIndex = 22
        Me.btnMAM_HMT.Text = "HMT"
        Me.btnMAM_HMT.UseVisualStyleBackColor = True
        '
        'btnMAM_Print
        '
        Me.btnMAM_Print.Location = New System.Drawing.Point(461, 14)
        Me.btnMAM_Print.Name = "btnMAM_Print"
        Me.btnMAM_Print.Size = New System.Drawing.Size(95, 23)
        Me.btnMAM_Print.TabIndex = 21
        Me.btnMAM_Print.Text = "Print"
        Me.btnMAM_Print.UseVisualStyleBackColor = True
        '
        'btnMAM_Analog
        '
        Me.btnMAM_Analog.Location = New System.Drawing.Point(330, 14)
        Me.btnMAM_Analog.Name = "btnMAM_Analog"
        Me.btnMAM_Analog.Size = New System.Drawing.Size(95, 23)
        Me.btnMAM_Analog.TabIndex = 19
        Me.btnMAM_Analog.Text = "Config. Analog"
        Me.btnMAM_Analog.UseVisualStyleBackColor = True
        '
        'btnMAM_Counters
        '
        Me.btnMAM_Counters.Location = New System.Drawing.Point(173, 43)
        Me.btnMAM_Counters.Name = "btnMAM_Counters"
        Me.btnMAM_Counters.Size = New System.Drawing.Size(120, 23)
        Me.btnMAM_Counters.TabIndex = 4
        Me.btnMAM_Counters.Text = "Set Counters"
        Me.btnMAM_Counters.UseVisualStyleBackColor = True
        '
        'btnMAM_Slew
        '
        Me.btnMAM_Slew.Location = New System.Drawing.Point(174, 14)
        Me.btnMAM_Slew.Name = "btnMAM_Slew"
        Me.btnMAM_Slew.Size = New System.Drawing.Size(120, 23)
        Me.btnMAM_Slew.TabIndex = 3
        Me.btnMAM_Slew.Text = "Slew at Velocity"
        Me.btnMAM_Slew.UseVisualStyleBackColor = True
        '
        'btnMAM_IO
        '
        Me.btnMAM_IO.Location = New System.Drawing.Point(18, 43)
        Me.btnMAM_IO.Name = "btnMAM_IO"
        Me.btnMAM_IO.Size = New System.Drawing.Size(120, 23)
        Me.btnMAM_IO.TabIndex = 2
        Me.btnMAM_IO.Text = "I/O"
        Me.btnMAM_IO.UseVisualStyleBackColor = True
        '
        'btnMAMMotionVariables
        '
        Me.btnMAMMotionVariables.Location = New System.Drawing.Point(18, 14)
        Me.btnMAMMotionVariables.Name = "btnMAMMotionVariables"
        Me.btnMAMMotionVariables.Size = New System.Drawing.Size(120, 23)
        Me.btnMAMMotionVariables.TabIndex = 1
        Me.btnMAMMotionVariables.Text = "Motion Variables"
        Me.btnMAMMotionVariables.UseVisualStyleBackColor = True
        '
        'frmVELLENOTerminal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1016, 743)
        Me.Controls.Add(Me.pnlConfigAssistant)
        Me.Controls.Add(Me.pnlPgmmgAssistant)
        Me.Controls.Add(Me.tsGreenBar)
        Me.Controls.Add(Me.tsCyriRioPgmmr)
        Me.Controls.Add(Me.ssCyriRioProgrammer)
        Me.Controls.Add(Me.mnuCyriRioPgmmr)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuCyriRioPgmmr
        Me.MinimumSize = New System.Drawing.Size(350, 300)
        Me.Name = "frmVELLENOTerminal"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Motion Terminal "
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ssCyriRioProgrammer.ResumeLayout(False)
        Me.ssCyriRioProgrammer.PerformLayout()
        Me.mnuCyriRioPgmmr.ResumeLayout(False)
        Me.mnuCyriRioPgmmr.PerformLayout()
        Me.tsCyriRioPgmmr.ResumeLayout(False)
        Me.tsCyriRioPgmmr.PerformLayout()
        Me.mnuGeneral.ResumeLayout(False)
        Me.pnlPgmmgAssistant.ResumeLayout(False)
        Me.gbVariables.ResumeLayout(False)
        Me.gbProgram.ResumeLayout(False)
        Me.gbIO.ResumeLayout(False)
        Me.gbMotion.ResumeLayout(False)
        Me.gbGlobal.ResumeLayout(False)
        Me.pnlConfigAssistant.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
