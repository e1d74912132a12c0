Partial Class frmFuncKeys
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxCaptions = New System.Windows.Forms.GroupBox()
        Me.txtF9Caption = New System.Windows.Forms.TextBox()
        Me.mnuCaption = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.undoCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.undoCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.redoCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.redoCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cutCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.cutCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.pasteCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.pasteCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.selallCapt = New System.Windows.Forms.ToolStripMenuItem()
        Me.selallCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrGrp = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrCaption = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrContent = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtF8Caption = New System.Windows.Forms.TextBox()
        Me.txtF7Caption = New System.Windows.Forms.TextBox()
        Me.txtF6Caption = New System.Windows.Forms.TextBox()
        Me.txtF5Caption = New System.Windows.Forms.TextBox()
        Me.txtF4Caption = New System.Windows.Forms.TextBox()
        Me.txtF3Caption = New System.Windows.Forms.TextBox()
        Me.txtF2Caption = New System.Windows.Forms.TextBox()
        Me.txtF1Caption = New System.Windows.Forms.TextBox()
        Me.txtF0Caption = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxContents = New System.Windows.Forms.GroupBox()
        Me.txtF9Contents = New System.Windows.Forms.TextBox()
        Me.mnuContents = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctlc = New System.Windows.Forms.ToolStripMenuItem()
        Me.bell = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab = New System.Windows.Forms.ToolStripMenuItem()
        Me.lf = New System.Windows.Forms.ToolStripMenuItem()
        Me.crlf = New System.Windows.Forms.ToolStripMenuItem()
        Me.cr = New System.Windows.Forms.ToolStripMenuItem()
        Me.esc = New System.Windows.Forms.ToolStripMenuItem()
        Me.pause1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pause50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pause = New System.Windows.Forms.ToolStripMenuItem()
        Me.repeat = New System.Windows.Forms.ToolStripMenuItem()
        Me.capton = New System.Windows.Forms.ToolStripMenuItem()
        Me.capoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.funckey = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmron = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmroff = New System.Windows.Forms.ToolStripMenuItem()
        Me.cksum = New System.Windows.Forms.ToolStripMenuItem()
        Me.var = New System.Windows.Forms.ToolStripMenuItem()
        Me.term = New System.Windows.Forms.ToolStripMenuItem()
        Me.note = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtF8Contents = New System.Windows.Forms.TextBox()
        Me.txtF7Contents = New System.Windows.Forms.TextBox()
        Me.txtF6Contents = New System.Windows.Forms.TextBox()
        Me.txtF5Contents = New System.Windows.Forms.TextBox()
        Me.txtF4Contents = New System.Windows.Forms.TextBox()
        Me.txtF3Contents = New System.Windows.Forms.TextBox()
        Me.txtF2Contents = New System.Windows.Forms.TextBox()
        Me.txtF1Contents = New System.Windows.Forms.TextBox()
        Me.txtF0Contents = New System.Windows.Forms.TextBox()
        Me.btnGroup = New System.Windows.Forms.Button()
        Me.txtGroupName = New System.Windows.Forms.TextBox()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblMore = New System.Windows.Forms.Label()
        Me.tvwFunctionGroups = New System.Windows.Forms.TreeView()
        Me.mnuTreeCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cpyall = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpygrp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpyfunckey = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpycptn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpycnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ckbKeepPrev = New System.Windows.Forms.CheckBox()
        Me.gbxCaptions.SuspendLayout()
        Me.mnuCaption.SuspendLayout()
        Me.gbxContents.SuspendLayout()
        Me.mnuContents.SuspendLayout()
        Me.mnuTreeCopy.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "F1"
        '
        'gbxCaptions
        '
        Me.gbxCaptions.Controls.Add(Me.txtF9Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF8Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF7Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF6Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF5Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF4Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF3Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF2Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF1Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF0Caption)
        Me.gbxCaptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCaptions.Location = New System.Drawing.Point(43, 12)
        Me.gbxCaptions.Name = "gbxCaptions"
        Me.gbxCaptions.Size = New System.Drawing.Size(125, 304)
        Me.gbxCaptions.TabIndex = 1
        Me.gbxCaptions.TabStop = False
        Me.gbxCaptions.Text = "Captions"
        '
        'txtF9Caption
        '
        Me.txtF9Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF9Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF9Caption.Location = New System.Drawing.Point(6, 273)
        Me.txtF9Caption.Name = "txtF9Caption"
        Me.txtF9Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF9Caption.TabIndex = 13
        Me.txtF9Caption.TabStop = False
        '
        'mnuCaption
        '
        Me.mnuCaption.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undo, Me.redo, Me.ToolStripSeparator3, Me.cut, Me.copy, Me.paste, Me.ToolStripSeparator2, Me.selectall, Me.ToolStripSeparator1, Me.clear})
        Me.mnuCaption.Name = "mnuCaption"
        Me.mnuCaption.Size = New System.Drawing.Size(121, 176)
        '
        'undo
        '
        Me.undo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undoCap, Me.undoCont})
        Me.undo.Name = "undo"
        Me.undo.Size = New System.Drawing.Size(120, 22)
        Me.undo.Text = "Undo"
        '
        'undoCap
        '
        Me.undoCap.Name = "undoCap"
        Me.undoCap.Size = New System.Drawing.Size(116, 22)
        Me.undoCap.Text = "Caption"
        '
        'undoCont
        '
        Me.undoCont.Name = "undoCont"
        Me.undoCont.Size = New System.Drawing.Size(116, 22)
        Me.undoCont.Text = "Content"
        '
        'redo
        '
        Me.redo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.redoCap, Me.redoCont})
        Me.redo.Name = "redo"
        Me.redo.Size = New System.Drawing.Size(120, 22)
        Me.redo.Text = "Redo"
        '
        'redoCap
        '
        Me.redoCap.Name = "redoCap"
        Me.redoCap.Size = New System.Drawing.Size(123, 22)
        Me.redoCap.Text = "Caption"
        '
        'redoCont
        '
        Me.redoCont.Name = "redoCont"
        Me.redoCont.Size = New System.Drawing.Size(123, 22)
        Me.redoCont.Text = "Content"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(117, 6)
        '
        'cut
        '
        Me.cut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cutCap, Me.cutCont})
        Me.cut.Name = "cut"
        Me.cut.Size = New System.Drawing.Size(120, 22)
        Me.cut.Text = "Cut"
        '
        'cutCap
        '
        Me.cutCap.Name = "cutCap"
        Me.cutCap.Size = New System.Drawing.Size(116, 22)
        Me.cutCap.Text = "Caption"
        '
        'cutCont
        '
        Me.cutCont.Name = "cutCont"
        Me.cutCont.Size = New System.Drawing.Size(116, 22)
        Me.cutCont.Text = "Content"
        '
        'copy
        '
        Me.copy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.copyCap, Me.copyCont})
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(120, 22)
        Me.copy.Text = "Copy"
        '
        'copyCap
        '
        Me.copyCap.Name = "copyCap"
        Me.copyCap.Size = New System.Drawing.Size(116, 22)
        Me.copyCap.Text = "Caption"
        '
        'copyCont
        '
        Me.copyCont.Name = "copyCont"
        Me.copyCont.Size = New System.Drawing.Size(116, 22)
        Me.copyCont.Text = "Content"
        '
        'paste
        '
        Me.paste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pasteCap, Me.pasteCont})
        Me.paste.Name = "paste"
        Me.paste.Size = New System.Drawing.Size(120, 22)
        Me.paste.Text = "Paste"
        '
        'pasteCap
        '
        Me.pasteCap.Name = "pasteCap"
        Me.pasteCap.Size = New System.Drawing.Size(116, 22)
        Me.pasteCap.Text = "Caption"
        '
        'pasteCont
        '
        Me.pasteCont.Name = "pasteCont"
        Me.pasteCont.Size = New System.Drawing.Size(116, 22)
        Me.pasteCont.Text = "Content"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(117, 6)
        '
        'selectall
        '
        Me.selectall.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.selallCapt, Me.selallCont})
        Me.selectall.Name = "selectall"
        Me.selectall.Size = New System.Drawing.Size(120, 22)
        Me.selectall.Text = "Select All"
        '
        'selallCapt
        '
        Me.selallCapt.Name = "selallCapt"
        Me.selallCapt.Size = New System.Drawing.Size(116, 22)
        Me.selallCapt.Text = "Caption"
        '
        'selallCont
        '
        Me.selallCont.Name = "selallCont"
        Me.selallCont.Size = New System.Drawing.Size(116, 22)
        Me.selallCont.Text = "Content"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(117, 6)
        '
        'clear
        '
        Me.clear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.clrGrp, Me.clrCaption, Me.clrContent})
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(120, 22)
        Me.clear.Text = "Clear"
        '
        'clrGrp
        '
        Me.clrGrp.Name = "clrGrp"
        Me.clrGrp.Size = New System.Drawing.Size(116, 22)
        Me.clrGrp.Text = "Group"
        '
        'clrCaption
        '
        Me.clrCaption.Name = "clrCaption"
        Me.clrCaption.Size = New System.Drawing.Size(116, 22)
        Me.clrCaption.Text = "Caption"
        '
        'clrContent
        '
        Me.clrContent.Name = "clrContent"
        Me.clrContent.Size = New System.Drawing.Size(116, 22)
        Me.clrContent.Text = "Content"
        '
        'txtF8Caption
        '
        Me.txtF8Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF8Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF8Caption.Location = New System.Drawing.Point(6, 245)
        Me.txtF8Caption.Name = "txtF8Caption"
        Me.txtF8Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF8Caption.TabIndex = 12
        Me.txtF8Caption.TabStop = False
        '
        'txtF7Caption
        '
        Me.txtF7Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF7Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF7Caption.Location = New System.Drawing.Point(6, 217)
        Me.txtF7Caption.Name = "txtF7Caption"
        Me.txtF7Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF7Caption.TabIndex = 11
        Me.txtF7Caption.TabStop = False
        '
        'txtF6Caption
        '
        Me.txtF6Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF6Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF6Caption.Location = New System.Drawing.Point(6, 189)
        Me.txtF6Caption.Name = "txtF6Caption"
        Me.txtF6Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF6Caption.TabIndex = 10
        Me.txtF6Caption.TabStop = False
        '
        'txtF5Caption
        '
        Me.txtF5Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF5Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF5Caption.Location = New System.Drawing.Point(6, 161)
        Me.txtF5Caption.Name = "txtF5Caption"
        Me.txtF5Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF5Caption.TabIndex = 9
        Me.txtF5Caption.TabStop = False
        '
        'txtF4Caption
        '
        Me.txtF4Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF4Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF4Caption.Location = New System.Drawing.Point(6, 133)
        Me.txtF4Caption.Name = "txtF4Caption"
        Me.txtF4Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF4Caption.TabIndex = 8
        Me.txtF4Caption.TabStop = False
        '
        'txtF3Caption
        '
        Me.txtF3Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF3Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF3Caption.Location = New System.Drawing.Point(6, 105)
        Me.txtF3Caption.Name = "txtF3Caption"
        Me.txtF3Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF3Caption.TabIndex = 6
        Me.txtF3Caption.TabStop = False
        '
        'txtF2Caption
        '
        Me.txtF2Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF2Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF2Caption.Location = New System.Drawing.Point(6, 77)
        Me.txtF2Caption.Name = "txtF2Caption"
        Me.txtF2Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF2Caption.TabIndex = 4
        Me.txtF2Caption.TabStop = False
        '
        'txtF1Caption
        '
        Me.txtF1Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF1Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF1Caption.Location = New System.Drawing.Point(6, 49)
        Me.txtF1Caption.Name = "txtF1Caption"
        Me.txtF1Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF1Caption.TabIndex = 2
        Me.txtF1Caption.TabStop = False
        '
        'txtF0Caption
        '
        Me.txtF0Caption.AcceptsReturn = True
        Me.txtF0Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF0Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF0Caption.Location = New System.Drawing.Point(6, 21)
        Me.txtF0Caption.Name = "txtF0Caption"
        Me.txtF0Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF0Caption.TabIndex = 0
        Me.txtF0Caption.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "F2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "F4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "F3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "F5"
        '
        'gbxContents
        '
        Me.gbxContents.Controls.Add(Me.txtF9Contents)
        Me.gbxContents.Controls.Add(Me.txtF8Contents)
        Me.gbxContents.Controls.Add(Me.txtF7Contents)
        Me.gbxContents.Controls.Add(Me.txtF6Contents)
        Me.gbxContents.Controls.Add(Me.txtF5Contents)
        Me.gbxContents.Controls.Add(Me.txtF4Contents)
        Me.gbxContents.Controls.Add(Me.txtF3Contents)
        Me.gbxContents.Controls.Add(Me.txtF2Contents)
        Me.gbxContents.Controls.Add(Me.txtF1Contents)
        Me.gbxContents.Controls.Add(Me.txtF0Contents)
        Me.gbxContents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxContents.Location = New System.Drawing.Point(174, 12)
        Me.gbxContents.Name = "gbxContents"
        Me.gbxContents.Size = New System.Drawing.Size(261, 304)
        Me.gbxContents.TabIndex = 7
        Me.gbxContents.TabStop = False
        Me.gbxContents.Text = "Contents"
        '
        'txtF9Contents
        '
        Me.txtF9Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF9Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF9Contents.Location = New System.Drawing.Point(6, 273)
        Me.txtF9Contents.Name = "txtF9Contents"
        Me.txtF9Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF9Contents.TabIndex = 14
        Me.txtF9Contents.TabStop = False
        '
        'mnuContents
        '
        Me.mnuContents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctlc, Me.bell, Me.tab, Me.lf, Me.crlf, Me.cr, Me.esc, Me.pause1000, Me.pause50, Me.pause, Me.repeat, Me.capton, Me.capoff, Me.funckey, Me.tmron, Me.tmroff, Me.cksum, Me.var, Me.term, Me.note})
        Me.mnuContents.Name = "mnuContents"
        Me.mnuContents.Size = New System.Drawing.Size(293, 466)
        '
        'ctlc
        '
        Me.ctlc.Name = "ctlc"
        Me.ctlc.Size = New System.Drawing.Size(292, 22)
        Me.ctlc.Text = "Control C"
        '
        'bell
        '
        Me.bell.Name = "bell"
        Me.bell.Size = New System.Drawing.Size(292, 22)
        Me.bell.Text = "Bell"
        '
        'tab
        '
        Me.tab.Name = "tab"
        Me.tab.Size = New System.Drawing.Size(292, 22)
        Me.tab.Text = "Tab"
        '
        'lf
        '
        Me.lf.Name = "lf"
        Me.lf.Size = New System.Drawing.Size(292, 22)
        Me.lf.Text = "Line Feed"
        '
        'crlf
        '
        Me.crlf.Name = "crlf"
        Me.crlf.Size = New System.Drawing.Size(292, 22)
        Me.crlf.Text = "Cr/Lf"
        '
        'cr
        '
        Me.cr.Name = "cr"
        Me.cr.Size = New System.Drawing.Size(292, 22)
        Me.cr.Text = "Carriage Return"
        '
        'esc
        '
        Me.esc.Name = "esc"
        Me.esc.Size = New System.Drawing.Size(292, 22)
        Me.esc.Text = "Escape"
        '
        'pause1000
        '
        Me.pause1000.Name = "pause1000"
        Me.pause1000.Size = New System.Drawing.Size(292, 22)
        Me.pause1000.Text = "Pause (1 Sec)"
        '
        'pause50
        '
        Me.pause50.Name = "pause50"
        Me.pause50.Size = New System.Drawing.Size(292, 22)
        Me.pause50.Text = "Pause (50 mSec)"
        '
        'pause
        '
        Me.pause.Name = "pause"
        Me.pause.Size = New System.Drawing.Size(292, 22)
        Me.pause.Text = "Pause (Time mSec)"
        '
        'repeat
        '
        Me.repeat.Name = "repeat"
        Me.repeat.Size = New System.Drawing.Size(292, 22)
        Me.repeat.Text = "Repeat (Count)"
        '
        'capton
        '
        Me.capton.Name = "capton"
        Me.capton.Size = New System.Drawing.Size(292, 22)
        Me.capton.Text = "Capture ON"
        '
        'capoff
        '
        Me.capoff.Name = "capoff"
        Me.capoff.Size = New System.Drawing.Size(292, 22)
        Me.capoff.Text = "Capture OFF"
        '
        'funckey
        '
        Me.funckey.Name = "funckey"
        Me.funckey.Size = New System.Drawing.Size(292, 22)
        Me.funckey.Text = "Function Key"
        '
        'tmron
        '
        Me.tmron.Name = "tmron"
        Me.tmron.Size = New System.Drawing.Size(292, 22)
        Me.tmron.Text = "Elapsed Time ON"
        '
        'tmroff
        '
        Me.tmroff.Name = "tmroff"
        Me.tmroff.Size = New System.Drawing.Size(292, 22)
        Me.tmroff.Text = "Elapsed Time OFF"
        '
        'cksum
        '
        Me.cksum.Name = "cksum"
        Me.cksum.Size = New System.Drawing.Size(292, 22)
        Me.cksum.Text = "Insert CheckSum"
        '
        'var
        '
        Me.var.Name = "var"
        Me.var.Size = New System.Drawing.Size(292, 22)
        Me.var.Text = "Variable [+-*/=rsi]value"
        '
        'term
        '
        Me.term.Name = "term"
        Me.term.Size = New System.Drawing.Size(292, 22)
        Me.term.Text = "Term #, Func # (^t#,#)"
        '
        'note
        '
        Me.note.Name = "note"
        Me.note.Size = New System.Drawing.Size(292, 22)
        Me.note.Text = "Note ""text, date(^d), time(^t), cnt(^c(z,+,-)"""
        '
        'txtF8Contents
        '
        Me.txtF8Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF8Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF8Contents.Location = New System.Drawing.Point(6, 245)
        Me.txtF8Contents.Name = "txtF8Contents"
        Me.txtF8Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF8Contents.TabIndex = 13
        Me.txtF8Contents.TabStop = False
        '
        'txtF7Contents
        '
        Me.txtF7Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF7Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF7Contents.Location = New System.Drawing.Point(6, 217)
        Me.txtF7Contents.Name = "txtF7Contents"
        Me.txtF7Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF7Contents.TabIndex = 12
        Me.txtF7Contents.TabStop = False
        '
        'txtF6Contents
        '
        Me.txtF6Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF6Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF6Contents.Location = New System.Drawing.Point(6, 189)
        Me.txtF6Contents.Name = "txtF6Contents"
        Me.txtF6Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF6Contents.TabIndex = 11
        Me.txtF6Contents.TabStop = False
        '
        'txtF5Contents
        '
        Me.txtF5Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF5Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF5Contents.Location = New System.Drawing.Point(6, 161)
        Me.txtF5Contents.Name = "txtF5Contents"
        Me.txtF5Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF5Contents.TabIndex = 10
        Me.txtF5Contents.TabStop = False
        '
        'txtF4Contents
        '
        Me.txtF4Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF4Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF4Contents.Location = New System.Drawing.Point(6, 133)
        Me.txtF4Contents.Name = "txtF4Contents"
        Me.txtF4Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF4Contents.TabIndex = 9
        Me.txtF4Contents.TabStop = False
        '
        'txtF3Contents
        '
        Me.txtF3Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF3Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF3Contents.Location = New System.Drawing.Point(6, 105)
        Me.txtF3Contents.Name = "txtF3Contents"
        Me.txtF3Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF3Contents.TabIndex = 7
        Me.txtF3Contents.TabStop = False
        '
        'txtF2Contents
        '
        Me.txtF2Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF2Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF2Contents.Location = New System.Drawing.Point(6, 77)
        Me.txtF2Contents.Name = "txtF2Contents"
        Me.txtF2Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF2Contents.TabIndex = 5
        Me.txtF2Contents.TabStop = False
        '
        'txtF1Contents
        '
        Me.txtF1Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF1Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF1Contents.Location = New System.Drawing.Point(6, 49)
        Me.txtF1Contents.Name = "txtF1Contents"
        Me.txtF1Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF1Contents.TabIndex = 3
        Me.txtF1Contents.TabStop = False
        '
        'txtF0Contents
        '
        Me.txtF0Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF0Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF0Contents.Location = New System.Drawing.Point(6, 21)
        Me.txtF0Contents.Name = "txtF0Contents"
        Me.txtF0Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF0Contents.TabIndex = 1
        Me.txtF0Contents.TabStop = False
        '
        'btnGroup
        '
        Me.btnGroup.AutoEllipsis = True
        Me.btnGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup.Location = New System.Drawing.Point(15, 327)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Size = New System.Drawing.Size(67, 28)
        Me.btnGroup.TabIndex = 13
        Me.btnGroup.TabStop = False
        Me.btnGroup.Text = "Group 1"
        Me.btnGroup.UseVisualStyleBackColor = True
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(88, 332)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(190, 20)
        Me.txtGroupName.TabIndex = 10
        Me.txtGroupName.TabStop = False
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(295, 330)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(67, 24)
        Me.btnDone.TabIndex = 11
        Me.btnDone.TabStop = False
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(368, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblMore
        '
        Me.lblMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMore.Location = New System.Drawing.Point(443, 151)
        Me.lblMore.Name = "lblMore"
        Me.lblMore.Size = New System.Drawing.Size(13, 38)
        Me.lblMore.TabIndex = 13
        Me.lblMore.Text = "MORE"
        '
        'tvwFunctionGroups
        '
        Me.tvwFunctionGroups.ContextMenuStrip = Me.mnuTreeCopy
        Me.tvwFunctionGroups.Location = New System.Drawing.Point(469, 12)
        Me.tvwFunctionGroups.Name = "tvwFunctionGroups"
        Me.tvwFunctionGroups.Size = New System.Drawing.Size(213, 304)
        Me.tvwFunctionGroups.TabIndex = 14
        Me.tvwFunctionGroups.TabStop = False
        '
        'mnuTreeCopy
        '
        Me.mnuTreeCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cpyall, Me.cpygrp, Me.cpyfunckey, Me.cpycptn, Me.cpycnt})
        Me.mnuTreeCopy.Name = "mnuTreeCopy"
        Me.mnuTreeCopy.Size = New System.Drawing.Size(170, 114)
        '
        'cpyall
        '
        Me.cpyall.Name = "cpyall"
        Me.cpyall.Size = New System.Drawing.Size(169, 22)
        Me.cpyall.Text = "Copy All"
        Me.cpyall.Visible = False
        '
        'cpygrp
        '
        Me.cpygrp.Name = "cpygrp"
        Me.cpygrp.Size = New System.Drawing.Size(169, 22)
        Me.cpygrp.Text = "Copy Group"
        '
        'cpyfunckey
        '
        Me.cpyfunckey.Name = "cpyfunckey"
        Me.cpyfunckey.Size = New System.Drawing.Size(169, 22)
        Me.cpyfunckey.Text = "Copy Function Key"
        '
        'cpycptn
        '
        Me.cpycptn.Name = "cpycptn"
        Me.cpycptn.Size = New System.Drawing.Size(169, 22)
        Me.cpycptn.Text = "Copy Caption"
        '
        'cpycnt
        '
        Me.cpycnt.Name = "cpycnt"
        Me.cpycnt.Size = New System.Drawing.Size(169, 22)
        Me.cpycnt.Text = "Copy Content"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(615, 332)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(67, 24)
        Me.btnBrowse.TabIndex = 15
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 286)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "F10"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 258)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "F9"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "F8"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "F7"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "F6"
        '
        'ckbKeepPrev
        '
        Me.ckbKeepPrev.AutoSize = True
        Me.ckbKeepPrev.Location = New System.Drawing.Point(486, 337)
        Me.ckbKeepPrev.Name = "ckbKeepPrev"
        Me.ckbKeepPrev.Size = New System.Drawing.Size(101, 17)
        Me.ckbKeepPrev.TabIndex = 21
        Me.ckbKeepPrev.TabStop = False
        Me.ckbKeepPrev.Text = "Keep Previous?"
        Me.ckbKeepPrev.UseVisualStyleBackColor = True
        '
        'frmFuncKeys
        '
        Me.AcceptButton = Me.btnDone
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(459, 367)
        Me.Controls.Add(Me.ckbKeepPrev)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.tvwFunctionGroups)
        Me.Controls.Add(Me.lblMore)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.txtGroupName)
        Me.Controls.Add(Me.btnGroup)
        Me.Controls.Add(Me.gbxContents)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gbxCaptions)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFuncKeys"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Function Key Setup"
        Me.gbxCaptions.ResumeLayout(False)
        Me.gbxCaptions.PerformLayout()
        Me.mnuCaption.ResumeLayout(False)
        Me.gbxContents.ResumeLayout(False)
        Me.gbxContents.PerformLayout()
        Me.mnuContents.ResumeLayout(False)
        Me.mnuTreeCopy.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
