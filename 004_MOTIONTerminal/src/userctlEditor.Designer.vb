<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userctlEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(userctlEditor))
        Me.sbrEditor = New System.Windows.Forms.StatusStrip()
        Me.tsslMessages = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslDevice = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslNumLock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslCapsLock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslInsOvr = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslLineNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslColNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuEditor = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.find = New System.Windows.Forms.ToolStripMenuItem()
        Me.findnext = New System.Windows.Forms.ToolStripMenuItem()
        Me.replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.toggleDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.toggleBP = New System.Windows.Forms.ToolStripMenuItem()
        Me.clearBPs = New System.Windows.Forms.ToolStripMenuItem()
        Me.addwatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.savesettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.savesettingsas = New System.Windows.Forms.ToolStripMenuItem()
        Me.rtbEditor = New RichTextBoxEx()
        Me.tsDebugger = New System.Windows.Forms.ToolStrip()
        Me.tsbtnRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnPause = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnStepInto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscboDebugTerm = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbtnBP = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAddWatch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnErrorLog = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStackViewer = New System.Windows.Forms.ToolStripButton()
        Me.tsSep = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnRates = New System.Windows.Forms.ToolStripDropDownButton()
        Me.sbrEditor.SuspendLayout()
        Me.mnuEditor.SuspendLayout()
        Me.tsDebugger.SuspendLayout()
        Me.SuspendLayout()
        '
        'sbrEditor
        '
        Me.sbrEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMessages, Me.tsslDevice, Me.tsslNumLock, Me.tsslCapsLock, Me.tsslInsOvr, Me.tsslLineNum, Me.tsslColNum})
        Me.sbrEditor.Location = New System.Drawing.Point(0, 302)
        Me.sbrEditor.Name = "sbrEditor"
        Me.sbrEditor.ShowItemToolTips = True
        Me.sbrEditor.Size = New System.Drawing.Size(348, 24)
        Me.sbrEditor.TabIndex = 4
        '
        'tsslMessages
        '
        Me.tsslMessages.AutoSize = False
        Me.tsslMessages.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslMessages.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslMessages.Name = "tsslMessages"
        Me.tsslMessages.Size = New System.Drawing.Size(175, 19)
        Me.tsslMessages.Spring = True
        Me.tsslMessages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslMessages.ToolTipText = "Messages"
        '
        'tsslDevice
        '
        Me.tsslDevice.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslDevice.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslDevice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslDevice.DoubleClickEnabled = True
        Me.tsslDevice.Name = "tsslDevice"
        Me.tsslDevice.RightToLeftAutoMirrorImage = True
        Me.tsslDevice.Size = New System.Drawing.Size(23, 19)
        Me.tsslDevice.Text = "    "
        Me.tsslDevice.ToolTipText = "Drive Type"
        '
        'tsslNumLock
        '
        Me.tsslNumLock.AutoSize = False
        Me.tsslNumLock.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslNumLock.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslNumLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslNumLock.Name = "tsslNumLock"
        Me.tsslNumLock.Size = New System.Drawing.Size(25, 19)
        Me.tsslNumLock.ToolTipText = "Numberic Lock Indicator"
        '
        'tsslCapsLock
        '
        Me.tsslCapsLock.AutoSize = False
        Me.tsslCapsLock.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslCapsLock.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslCapsLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslCapsLock.Name = "tsslCapsLock"
        Me.tsslCapsLock.Size = New System.Drawing.Size(25, 19)
        Me.tsslCapsLock.ToolTipText = "Caps Lock Indicator"
        '
        'tsslInsOvr
        '
        Me.tsslInsOvr.AutoSize = False
        Me.tsslInsOvr.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslInsOvr.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslInsOvr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslInsOvr.Name = "tsslInsOvr"
        Me.tsslInsOvr.Size = New System.Drawing.Size(25, 19)
        Me.tsslInsOvr.Text = "INS"
        Me.tsslInsOvr.ToolTipText = "Insert/Overstrike Indicator"
        '
        'tsslLineNum
        '
        Me.tsslLineNum.AutoSize = False
        Me.tsslLineNum.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslLineNum.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslLineNum.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslLineNum.Name = "tsslLineNum"
        Me.tsslLineNum.Size = New System.Drawing.Size(30, 19)
        Me.tsslLineNum.ToolTipText = "Line Number"
        '
        'tsslColNum
        '
        Me.tsslColNum.AutoSize = False
        Me.tsslColNum.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslColNum.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslColNum.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslColNum.Name = "tsslColNum"
        Me.tsslColNum.Size = New System.Drawing.Size(30, 19)
        Me.tsslColNum.ToolTipText = "Column Number"
        '
        'mnuEditor
        '
        Me.mnuEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undo, Me.redo, Me.ToolStripSeparator3, Me.cut, Me.copy, Me.paste, Me.delete, Me.ToolStripSeparator1, Me.selectall, Me.ToolStripSeparator4, Me.find, Me.findnext, Me.replace, Me.ToolStripSeparator5, Me.toggleDebug, Me.toggleBP, Me.clearBPs, Me.addwatch, Me.ToolStripSeparator2, Me.settings, Me.savesettings, Me.savesettingsas})
        Me.mnuEditor.Name = "mnuEdit"
        Me.mnuEditor.ShowImageMargin = False
        Me.mnuEditor.Size = New System.Drawing.Size(243, 408)
        '
        'undo
        '
        Me.undo.Name = "undo"
        Me.undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.undo.Size = New System.Drawing.Size(242, 22)
        Me.undo.Text = "Undo"
        '
        'redo
        '
        Me.redo.Name = "redo"
        Me.redo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.redo.Size = New System.Drawing.Size(242, 22)
        Me.redo.Text = "Redo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(239, 6)
        '
        'cut
        '
        Me.cut.Name = "cut"
        Me.cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cut.Size = New System.Drawing.Size(242, 22)
        Me.cut.Text = "Cut"
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(242, 22)
        Me.copy.Text = "Copy"
        '
        'paste
        '
        Me.paste.Name = "paste"
        Me.paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.paste.Size = New System.Drawing.Size(242, 22)
        Me.paste.Text = "Paste"
        '
        'delete
        '
        Me.delete.Name = "delete"
        Me.delete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.delete.Size = New System.Drawing.Size(242, 22)
        Me.delete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(239, 6)
        '
        'selectall
        '
        Me.selectall.Name = "selectall"
        Me.selectall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.selectall.Size = New System.Drawing.Size(242, 22)
        Me.selectall.Text = "Select All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(239, 6)
        '
        'find
        '
        Me.find.Name = "find"
        Me.find.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.find.Size = New System.Drawing.Size(242, 22)
        Me.find.Text = "Find..."
        '
        'findnext
        '
        Me.findnext.Name = "findnext"
        Me.findnext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.findnext.Size = New System.Drawing.Size(242, 22)
        Me.findnext.Text = "Find Next"
        '
        'replace
        '
        Me.replace.Name = "replace"
        Me.replace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.replace.Size = New System.Drawing.Size(242, 22)
        Me.replace.Text = "Replace"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(239, 6)
        '
        'toggleDebug
        '
        Me.toggleDebug.Name = "toggleDebug"
        Me.toggleDebug.Size = New System.Drawing.Size(242, 22)
        Me.toggleDebug.Text = "Toggle Debug"
        Me.toggleDebug.Visible = False
        '
        'toggleBP
        '
        Me.toggleBP.Enabled = False
        Me.toggleBP.Name = "toggleBP"
        Me.toggleBP.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.toggleBP.Size = New System.Drawing.Size(242, 22)
        Me.toggleBP.Text = "Toggle Breakpoint"
        '
        'clearBPs
        '
        Me.clearBPs.Enabled = False
        Me.clearBPs.Name = "clearBPs"
        Me.clearBPs.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.clearBPs.Size = New System.Drawing.Size(242, 22)
        Me.clearBPs.Text = "Clear ALL Breakpoints"
        '
        'addwatch
        '
        Me.addwatch.Enabled = False
        Me.addwatch.Name = "addwatch"
        Me.addwatch.Size = New System.Drawing.Size(242, 22)
        Me.addwatch.Text = "Add Watch"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(239, 6)
        '
        'settings
        '
        Me.settings.Name = "settings"
        Me.settings.Size = New System.Drawing.Size(242, 22)
        Me.settings.Text = "Settings"
        '
        'savesettings
        '
        Me.savesettings.Name = "savesettings"
        Me.savesettings.Size = New System.Drawing.Size(242, 22)
        Me.savesettings.Text = "Save Settings"
        '
        'savesettingsas
        '
        Me.savesettingsas.Name = "savesettingsas"
        Me.savesettingsas.Size = New System.Drawing.Size(242, 22)
        Me.savesettingsas.Text = "Save Settings As..."
        '
        'rtbEditor
        '
        Me.rtbEditor.AcceptsTab = True
        Me.rtbEditor.AutoWordSelection = True
        Me.rtbEditor.ContextMenuStrip = Me.mnuEditor
        Me.rtbEditor.EnableAutoDragDrop = True
        Me.rtbEditor.Location = New System.Drawing.Point(2, 27)
        Me.rtbEditor.Name = "rtbEditor"
        Me.rtbEditor.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtbEditor.ShowSelectionMargin = True
        Me.rtbEditor.Size = New System.Drawing.Size(342, 274)
        Me.rtbEditor.TabIndex = 5
        Me.rtbEditor.Text = ""
        Me.rtbEditor.WordWrap = False
        '
        'tsDebugger
        '
        Me.tsDebugger.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnRun, Me.tsbtnPause, Me.tsbtnStop, Me.ToolStripSeparator17, Me.tsbtnStepInto, Me.ToolStripSeparator15, Me.tscboDebugTerm, Me.tsbtnBP, Me.tsbtnAddWatch, Me.ToolStripSeparator12, Me.tsbtnErrorLog, Me.tsbtnStackViewer, Me.tsSep, Me.tsbtnRates})
        Me.tsDebugger.Location = New System.Drawing.Point(0, 0)
        Me.tsDebugger.Name = "tsDebugger"
        Me.tsDebugger.Size = New System.Drawing.Size(348, 25)
        Me.tsDebugger.TabIndex = 33
        Me.tsDebugger.Text = "ToolStrip1"
        Me.tsDebugger.Visible = False
        '
        'tsbtnRun
        '
        Me.tsbtnRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnRun.Image = CType(resources.GetObject("tsbtnRun.Image"), System.Drawing.Image)
        Me.tsbtnRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRun.Name = "tsbtnRun"
        Me.tsbtnRun.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnRun.ToolTipText = "Run Program"
        '
        'tsbtnPause
        '
        Me.tsbtnPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPause.Image = CType(resources.GetObject("tsbtnPause.Image"), System.Drawing.Image)
        Me.tsbtnPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPause.Name = "tsbtnPause"
        Me.tsbtnPause.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPause.ToolTipText = "Pause Program"
        '
        'tsbtnStop
        '
        Me.tsbtnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnStop.Image = CType(resources.GetObject("tsbtnStop.Image"), System.Drawing.Image)
        Me.tsbtnStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStop.Name = "tsbtnStop"
        Me.tsbtnStop.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnStop.ToolTipText = "Stop Program"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnStepInto
        '
        Me.tsbtnStepInto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnStepInto.Image = CType(resources.GetObject("tsbtnStepInto.Image"), System.Drawing.Image)
        Me.tsbtnStepInto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStepInto.Name = "tsbtnStepInto"
        Me.tsbtnStepInto.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnStepInto.ToolTipText = "Single Step Program"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'tscboDebugTerm
        '
        Me.tscboDebugTerm.Name = "tscboDebugTerm"
        Me.tscboDebugTerm.Size = New System.Drawing.Size(121, 25)
        Me.tscboDebugTerm.ToolTipText = "Debug Terminal Window"
        '
        'tsbtnBP
        '
        Me.tsbtnBP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnBP.Image = CType(resources.GetObject("tsbtnBP.Image"), System.Drawing.Image)
        Me.tsbtnBP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBP.Name = "tsbtnBP"
        Me.tsbtnBP.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnBP.ToolTipText = "Toggle Break Point at Current Program Line"
        '
        'tsbtnAddWatch
        '
        Me.tsbtnAddWatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAddWatch.Enabled = False
        Me.tsbtnAddWatch.Image = CType(resources.GetObject("tsbtnAddWatch.Image"), System.Drawing.Image)
        Me.tsbtnAddWatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAddWatch.Name = "tsbtnAddWatch"
        Me.tsbtnAddWatch.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAddWatch.ToolTipText = "Add to Watch List"
        Me.tsbtnAddWatch.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator12.Visible = False
        '
        'tsbtnErrorLog
        '
        Me.tsbtnErrorLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnErrorLog.Enabled = False
        Me.tsbtnErrorLog.Image = CType(resources.GetObject("tsbtnErrorLog.Image"), System.Drawing.Image)
        Me.tsbtnErrorLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnErrorLog.Name = "tsbtnErrorLog"
        Me.tsbtnErrorLog.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnErrorLog.ToolTipText = "Send Error Log to Print Console"
        Me.tsbtnErrorLog.Visible = False
        '
        'tsbtnStackViewer
        '
        Me.tsbtnStackViewer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnStackViewer.Enabled = False
        Me.tsbtnStackViewer.Image = CType(resources.GetObject("tsbtnStackViewer.Image"), System.Drawing.Image)
        Me.tsbtnStackViewer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStackViewer.Name = "tsbtnStackViewer"
        Me.tsbtnStackViewer.Size = New System.Drawing.Size(23, 20)
        Me.tsbtnStackViewer.ToolTipText = "Show Simulator User Program Call Stack"
        Me.tsbtnStackViewer.Visible = False
        '
        'tsSep
        '
        Me.tsSep.Name = "tsSep"
        Me.tsSep.Size = New System.Drawing.Size(6, 25)
        Me.tsSep.Visible = False
        '
        'tsbtnRates
        '
        Me.tsbtnRates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnRates.Image = CType(resources.GetObject("tsbtnRates.Image"), System.Drawing.Image)
        Me.tsbtnRates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRates.Name = "tsbtnRates"
        Me.tsbtnRates.Size = New System.Drawing.Size(29, 20)
        Me.tsbtnRates.Text = "Rates"
        Me.tsbtnRates.Visible = False
        '
        'userctlEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.tsDebugger)
        Me.Controls.Add(Me.rtbEditor)
        Me.Controls.Add(Me.sbrEditor)
        Me.Name = "userctlEditor"
        Me.Size = New System.Drawing.Size(348, 326)
        Me.sbrEditor.ResumeLayout(False)
        Me.sbrEditor.PerformLayout()
        Me.mnuEditor.ResumeLayout(False)
        Me.tsDebugger.ResumeLayout(False)
        Me.tsDebugger.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sbrEditor As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslMessages As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslNumLock As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslCapsLock As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslInsOvr As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslLineNum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslColNum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuEditor As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents findnext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents replace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toggleBP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clearBPs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbEditor As RichTextBoxEx
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents settings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents savesettingsas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents savesettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addwatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsslDevice As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents toggleDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDebugger As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnStepInto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscboDebugTerm As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbtnBP As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnAddWatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnErrorLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnStackViewer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnRates As System.Windows.Forms.ToolStripDropDownButton

End Class
