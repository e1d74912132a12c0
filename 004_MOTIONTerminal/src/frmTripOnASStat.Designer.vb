<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTripOnASStat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cboDestinationLbl = New System.Windows.Forms.ComboBox()
        Me.mnuASFlags = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.caldone = New System.Windows.Forms.ToolStripMenuItem()
        Me.caldone_T = New System.Windows.Forms.ToolStripMenuItem()
        Me.caldone_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.as_active = New System.Windows.Forms.ToolStripMenuItem()
        Me.asactive_T = New System.Windows.Forms.ToolStripMenuItem()
        Me.asactive_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.lr = New System.Windows.Forms.ToolStripMenuItem()
        Me.lr_T = New System.Windows.Forms.ToolStripMenuItem()
        Me.lr_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.lglimit = New System.Windows.Forms.ToolStripMenuItem()
        Me.lglimit_T = New System.Windows.Forms.ToolStripMenuItem()
        Me.lglimit_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ldlimit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ldlimit_T = New System.Windows.Forms.ToolStripMenuItem()
        Me.ldlimit_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtASFlag = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.mnuASFlags.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "Trip Subroutine Label"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Hybrid Flag(s)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(11, 178)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Label"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(69, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(68, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(122, 20)
        Me.txtPgmComment.TabIndex = 2
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(45, 20)
        Me.txtLabel.TabIndex = 1
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboDestinationLbl
        '
        Me.cboDestinationLbl.FormattingEnabled = True
        Me.cboDestinationLbl.Location = New System.Drawing.Point(11, 127)
        Me.cboDestinationLbl.Name = "cboDestinationLbl"
        Me.cboDestinationLbl.Size = New System.Drawing.Size(52, 21)
        Me.cboDestinationLbl.TabIndex = 4
        '
        'mnuASFlags
        '
        Me.mnuASFlags.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.caldone, Me.as_active, Me.lr, Me.lglimit, Me.ldlimit})
        Me.mnuASFlags.Name = "mnuASFlags"
        Me.mnuASFlags.Size = New System.Drawing.Size(169, 114)
        '
        'caldone
        '
        Me.caldone.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.caldone_T, Me.caldone_F})
        Me.caldone.Name = "caldone"
        Me.caldone.Size = New System.Drawing.Size(168, 22)
        Me.caldone.Text = "Calibration Done"
        '
        'caldone_T
        '
        Me.caldone_T.Name = "caldone_T"
        Me.caldone_T.Size = New System.Drawing.Size(99, 22)
        Me.caldone_T.Text = "True"
        '
        'caldone_F
        '
        Me.caldone_F.Name = "caldone_F"
        Me.caldone_F.Size = New System.Drawing.Size(99, 22)
        Me.caldone_F.Text = "False"
        '
        'as_active
        '
        Me.as_active.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.asactive_T, Me.asactive_F})
        Me.as_active.Name = "as_active"
        Me.as_active.Size = New System.Drawing.Size(168, 22)
        Me.as_active.Text = "Hybrid Active"
        '
        'asactive_T
        '
        Me.asactive_T.Name = "asactive_T"
        Me.asactive_T.Size = New System.Drawing.Size(99, 22)
        Me.asactive_T.Text = "True"
        '
        'asactive_F
        '
        Me.asactive_F.Name = "asactive_F"
        Me.asactive_F.Size = New System.Drawing.Size(99, 22)
        Me.asactive_F.Text = "False"
        '
        'lr
        '
        Me.lr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lr_T, Me.lr_F})
        Me.lr.Name = "lr"
        Me.lr.Size = New System.Drawing.Size(168, 22)
        Me.lr.Text = "Locked Rotor"
        '
        'lr_T
        '
        Me.lr_T.Name = "lr_T"
        Me.lr_T.Size = New System.Drawing.Size(99, 22)
        Me.lr_T.Text = "True"
        '
        'lr_F
        '
        Me.lr_F.Name = "lr_F"
        Me.lr_F.Size = New System.Drawing.Size(99, 22)
        Me.lr_F.Text = "False"
        '
        'lglimit
        '
        Me.lglimit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lglimit_T, Me.lglimit_F})
        Me.lglimit.Name = "lglimit"
        Me.lglimit.Size = New System.Drawing.Size(168, 22)
        Me.lglimit.Text = "Lag Limit Reached"
        '
        'lglimit_T
        '
        Me.lglimit_T.Name = "lglimit_T"
        Me.lglimit_T.Size = New System.Drawing.Size(99, 22)
        Me.lglimit_T.Text = "True"
        '
        'lglimit_F
        '
        Me.lglimit_F.Name = "lglimit_F"
        Me.lglimit_F.Size = New System.Drawing.Size(99, 22)
        Me.lglimit_F.Text = "False"
        '
        'ldlimit
        '
        Me.ldlimit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ldlimit_T, Me.ldlimit_F})
        Me.ldlimit.Name = "ldlimit"
        Me.ldlimit.Size = New System.Drawing.Size(168, 22)
        Me.ldlimit.Text = "Lead Limit Reached"
        '
        'ldlimit_T
        '
        Me.ldlimit_T.Name = "ldlimit_T"
        Me.ldlimit_T.Size = New System.Drawing.Size(99, 22)
        Me.ldlimit_T.Text = "True"
        '
        'ldlimit_F
        '
        Me.ldlimit_F.Name = "ldlimit_F"
        Me.ldlimit_F.Size = New System.Drawing.Size(99, 22)
        Me.ldlimit_F.Text = "False"
        '
        'txtASFlag
        '
        Me.txtASFlag.ContextMenuStrip = Me.mnuASFlags
        Me.txtASFlag.Location = New System.Drawing.Point(11, 77)
        Me.txtASFlag.Name = "txtASFlag"
        Me.txtASFlag.Size = New System.Drawing.Size(40, 20)
        Me.txtASFlag.TabIndex = 3
        Me.txtASFlag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(119, 215)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 124
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(15, 215)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 123
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmTripOnASStat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(202, 250)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.txtASFlag)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboDestinationLbl)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTripOnASStat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Hybrid Trip"
        Me.mnuASFlags.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents cboDestinationLbl As System.Windows.Forms.ComboBox
    Friend WithEvents mnuASFlags As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents caldone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents as_active As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lglimit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ldlimit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents caldone_T As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents caldone_F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents asactive_T As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents asactive_F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lr_T As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lr_F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lglimit_T As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lglimit_F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ldlimit_T As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ldlimit_F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtASFlag As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
End Class
