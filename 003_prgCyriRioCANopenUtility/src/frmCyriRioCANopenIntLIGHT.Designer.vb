<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCyriRioCANopenIntLIGHT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCyriRioCANopenIntLIGHT))
        Me.fraPort = New System.Windows.Forms.GroupBox()
        Me.lblLabel4 = New System.Windows.Forms.Label()
        Me.lblLabelCanStatus = New System.Windows.Forms.Label()
        Me.lblLabel2 = New System.Windows.Forms.Label()
        Me.cmdCAN_CloseKey = New System.Windows.Forms.Button()
        Me.cmdCAN_Status = New System.Windows.Forms.Button()
        Me.cmdCAN_InitKey = New System.Windows.Forms.Button()
        Me.fraInfo = New System.Windows.Forms.GroupBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.ofdOpenApp = New System.Windows.Forms.OpenFileDialog()
        Me.fraCOM_Settings = New System.Windows.Forms.GroupBox()
        Me.ComboBox1_BaudSelect = New System.Windows.Forms.ComboBox()
        Me.Label_NodeId_Cycling = New System.Windows.Forms.Label()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdFindID = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text1_NodeId = New System.Windows.Forms.TextBox()
        Me.Cmd1SetNodeId = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_HaltVsMotion = New System.Windows.Forms.Button()
        Me.TextBox_Set_Pos_Vel = New System.Windows.Forms.TextBox()
        Me.fraVER = New System.Windows.Forms.GroupBox()
        Me.lblBootVersion = New System.Windows.Forms.Label()
        Me.lblFirmAppVer = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label_PartNumber = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label_SerialNumber = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label_HardwareVersion = New System.Windows.Forms.Label()
        Me.Label_VendorId = New System.Windows.Forms.Label()
        Me.tDelay = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EdsFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPulseDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMotionControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEthernet = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Button_Go = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Profile = New System.Windows.Forms.ComboBox()
        Me.Label_ToPosOrVel = New System.Windows.Forms.Label()
        Me.TextBox_StatusWord = New System.Windows.Forms.TextBox()
        Me.TextBoxTimerDisplay = New System.Windows.Forms.TextBox()
        Me.Button_OperationEnable = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxBackgroundForm = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OpenFileDialogEds = New System.Windows.Forms.OpenFileDialog()
        Me.fraPort.SuspendLayout()
        Me.fraInfo.SuspendLayout()
        Me.fraCOM_Settings.SuspendLayout()
        Me.fraVER.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraPort
        '
        Me.fraPort.Controls.Add(Me.lblLabel4)
        Me.fraPort.Controls.Add(Me.lblLabelCanStatus)
        Me.fraPort.Controls.Add(Me.lblLabel2)
        Me.fraPort.Controls.Add(Me.cmdCAN_CloseKey)
        Me.fraPort.Controls.Add(Me.cmdCAN_Status)
        Me.fraPort.Controls.Add(Me.cmdCAN_InitKey)
        Me.fraPort.Location = New System.Drawing.Point(12, 14)
        Me.fraPort.Name = "fraPort"
        Me.fraPort.Size = New System.Drawing.Size(214, 102)
        Me.fraPort.TabIndex = 0
        Me.fraPort.TabStop = False
        Me.fraPort.Text = "USB to CANopen Bus "
        '
        'lblLabel4
        '
        Me.lblLabel4.AutoSize = True
        Me.lblLabel4.Location = New System.Drawing.Point(90, 82)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(39, 13)
        Me.lblLabel4.TabIndex = 5
        Me.lblLabel4.Text = "Label4"
        '
        'lblLabelCanStatus
        '
        Me.lblLabelCanStatus.AutoSize = True
        Me.lblLabelCanStatus.Location = New System.Drawing.Point(90, 56)
        Me.lblLabelCanStatus.Name = "lblLabelCanStatus"
        Me.lblLabelCanStatus.Size = New System.Drawing.Size(82, 13)
        Me.lblLabelCanStatus.TabIndex = 4
        Me.lblLabelCanStatus.Text = "LabelCanStatus"
        '
        'lblLabel2
        '
        Me.lblLabel2.AutoSize = True
        Me.lblLabel2.Location = New System.Drawing.Point(90, 30)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(42, 13)
        Me.lblLabel2.TabIndex = 3
        Me.lblLabel2.Text = "Closed."
        '
        'cmdCAN_CloseKey
        '
        Me.cmdCAN_CloseKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCAN_CloseKey.Location = New System.Drawing.Point(11, 75)
        Me.cmdCAN_CloseKey.Name = "cmdCAN_CloseKey"
        Me.cmdCAN_CloseKey.Size = New System.Drawing.Size(67, 20)
        Me.cmdCAN_CloseKey.TabIndex = 2
        Me.cmdCAN_CloseKey.Text = "CAN &Close"
        Me.cmdCAN_CloseKey.UseVisualStyleBackColor = True
        '
        'cmdCAN_Status
        '
        Me.cmdCAN_Status.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCAN_Status.Location = New System.Drawing.Point(11, 49)
        Me.cmdCAN_Status.Name = "cmdCAN_Status"
        Me.cmdCAN_Status.Size = New System.Drawing.Size(67, 20)
        Me.cmdCAN_Status.TabIndex = 1
        Me.cmdCAN_Status.Text = "CAN &Status"
        Me.cmdCAN_Status.UseVisualStyleBackColor = True
        '
        'cmdCAN_InitKey
        '
        Me.cmdCAN_InitKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCAN_InitKey.Location = New System.Drawing.Point(11, 23)
        Me.cmdCAN_InitKey.Name = "cmdCAN_InitKey"
        Me.cmdCAN_InitKey.Size = New System.Drawing.Size(67, 20)
        Me.cmdCAN_InitKey.TabIndex = 0
        Me.cmdCAN_InitKey.Text = "CAN &Init"
        Me.cmdCAN_InitKey.UseVisualStyleBackColor = True
        '
        'fraInfo
        '
        Me.fraInfo.Controls.Add(Me.cmdInfo)
        Me.fraInfo.Controls.Add(Me.txtInfo)
        Me.fraInfo.Location = New System.Drawing.Point(12, 177)
        Me.fraInfo.Name = "fraInfo"
        Me.fraInfo.Size = New System.Drawing.Size(418, 164)
        Me.fraInfo.TabIndex = 1
        Me.fraInfo.TabStop = False
        Me.fraInfo.Text = "Info"
        '
        'cmdInfo
        '
        Me.cmdInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdInfo.Location = New System.Drawing.Point(17, 19)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(132, 18)
        Me.cmdInfo.TabIndex = 1
        Me.cmdInfo.Text = "USB-CAN Hardware Info"
        Me.cmdInfo.UseVisualStyleBackColor = True
        '
        'txtInfo
        '
        Me.txtInfo.Location = New System.Drawing.Point(15, 46)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInfo.Size = New System.Drawing.Size(389, 108)
        Me.txtInfo.TabIndex = 0
        '
        'ofdOpenApp
        '
        Me.ofdOpenApp.ReadOnlyChecked = True
        Me.ofdOpenApp.RestoreDirectory = True
        Me.ofdOpenApp.ShowReadOnly = True
        Me.ofdOpenApp.Title = "Select Application Upgrade File"
        '
        'fraCOM_Settings
        '
        Me.fraCOM_Settings.Controls.Add(Me.ComboBox1_BaudSelect)
        Me.fraCOM_Settings.Controls.Add(Me.Label_NodeId_Cycling)
        Me.fraCOM_Settings.Controls.Add(Me.lblWait)
        Me.fraCOM_Settings.Controls.Add(Me.Label2)
        Me.fraCOM_Settings.Controls.Add(Me.Label1)
        Me.fraCOM_Settings.Controls.Add(Me.cmdFindID)
        Me.fraCOM_Settings.Controls.Add(Me.Label13)
        Me.fraCOM_Settings.Controls.Add(Me.Text1_NodeId)
        Me.fraCOM_Settings.Controls.Add(Me.Cmd1SetNodeId)
        Me.fraCOM_Settings.Location = New System.Drawing.Point(245, 14)
        Me.fraCOM_Settings.Name = "fraCOM_Settings"
        Me.fraCOM_Settings.Size = New System.Drawing.Size(185, 155)
        Me.fraCOM_Settings.TabIndex = 3
        Me.fraCOM_Settings.TabStop = False
        Me.fraCOM_Settings.Text = "Settings"
        '
        'ComboBox1_BaudSelect
        '
        Me.ComboBox1_BaudSelect.FormattingEnabled = True
        Me.ComboBox1_BaudSelect.Items.AddRange(New Object() {"0 = 1 Mbits", "1 = 800 kbits", "2 = 500 kbits", "3 = 250 kbits", "4 = 125 kbits", "5 = 100 kbits", "6 = 50 kbits", "7 = 20 kbits", "8 = 10 kbits"})
        Me.ComboBox1_BaudSelect.Location = New System.Drawing.Point(69, 43)
        Me.ComboBox1_BaudSelect.Name = "ComboBox1_BaudSelect"
        Me.ComboBox1_BaudSelect.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox1_BaudSelect.TabIndex = 33
        Me.ComboBox1_BaudSelect.Text = "0 = 1 Mbits"
        '
        'Label_NodeId_Cycling
        '
        Me.Label_NodeId_Cycling.AutoSize = True
        Me.Label_NodeId_Cycling.Location = New System.Drawing.Point(8, 126)
        Me.Label_NodeId_Cycling.Name = "Label_NodeId_Cycling"
        Me.Label_NodeId_Cycling.Size = New System.Drawing.Size(85, 13)
        Me.Label_NodeId_Cycling.TabIndex = 140
        Me.Label_NodeId_Cycling.Text = "Cycling NodeId: "
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Location = New System.Drawing.Point(14, 129)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(0, 13)
        Me.lblWait.TabIndex = 139
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Baud"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Node ID"
        '
        'cmdFindID
        '
        Me.cmdFindID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFindID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFindID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdFindID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFindID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFindID.Location = New System.Drawing.Point(6, 98)
        Me.cmdFindID.Name = "cmdFindID"
        Me.cmdFindID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFindID.Size = New System.Drawing.Size(89, 17)
        Me.cmdFindID.TabIndex = 136
        Me.cmdFindID.Text = "Find Node Id"
        Me.ToolTip1.SetToolTip(Me.cmdFindID, "Cycle Power First to Broadcast Boot Message")
        Me.cmdFindID.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(37, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(31, 25)
        Me.Label13.TabIndex = 135
        Me.Label13.Text = "Hex"
        '
        'Text1_NodeId
        '
        Me.Text1_NodeId.AcceptsReturn = True
        Me.Text1_NodeId.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_NodeId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_NodeId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1_NodeId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_NodeId.Location = New System.Drawing.Point(6, 44)
        Me.Text1_NodeId.MaxLength = 0
        Me.Text1_NodeId.Name = "Text1_NodeId"
        Me.Text1_NodeId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_NodeId.Size = New System.Drawing.Size(31, 20)
        Me.Text1_NodeId.TabIndex = 53
        Me.Text1_NodeId.Text = "41"
        Me.Text1_NodeId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cmd1SetNodeId
        '
        Me.Cmd1SetNodeId.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1SetNodeId.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1SetNodeId.Enabled = False
        Me.Cmd1SetNodeId.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1SetNodeId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1SetNodeId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1SetNodeId.Location = New System.Drawing.Point(6, 73)
        Me.Cmd1SetNodeId.Name = "Cmd1SetNodeId"
        Me.Cmd1SetNodeId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1SetNodeId.Size = New System.Drawing.Size(89, 17)
        Me.Cmd1SetNodeId.TabIndex = 55
        Me.Cmd1SetNodeId.Text = "Set Node Id"
        Me.ToolTip1.SetToolTip(Me.Cmd1SetNodeId, "Open 'Init' bus before setting Node ID")
        Me.Cmd1SetNodeId.UseVisualStyleBackColor = False
        '
        'Button_HaltVsMotion
        '
        Me.Button_HaltVsMotion.Location = New System.Drawing.Point(24, 159)
        Me.Button_HaltVsMotion.Name = "Button_HaltVsMotion"
        Me.Button_HaltVsMotion.Size = New System.Drawing.Size(98, 22)
        Me.Button_HaltVsMotion.TabIndex = 22
        Me.Button_HaltVsMotion.Text = "In Motion Mode"
        Me.ToolTip1.SetToolTip(Me.Button_HaltVsMotion, "Toggle between Halt Mode and Motion Mode")
        Me.Button_HaltVsMotion.UseVisualStyleBackColor = True
        '
        'TextBox_Set_Pos_Vel
        '
        Me.TextBox_Set_Pos_Vel.Location = New System.Drawing.Point(24, 137)
        Me.TextBox_Set_Pos_Vel.Name = "TextBox_Set_Pos_Vel"
        Me.TextBox_Set_Pos_Vel.Size = New System.Drawing.Size(131, 20)
        Me.TextBox_Set_Pos_Vel.TabIndex = 10
        Me.TextBox_Set_Pos_Vel.Text = "51200"
        Me.ToolTip1.SetToolTip(Me.TextBox_Set_Pos_Vel, "Type value  + Enter, OR click GO")
        '
        'fraVER
        '
        Me.fraVER.Controls.Add(Me.lblBootVersion)
        Me.fraVER.Controls.Add(Me.lblFirmAppVer)
        Me.fraVER.Controls.Add(Me.Label8)
        Me.fraVER.Controls.Add(Me.Label9)
        Me.fraVER.Controls.Add(Me.Label14)
        Me.fraVER.Controls.Add(Me.Label_PartNumber)
        Me.fraVER.Controls.Add(Me.Label12)
        Me.fraVER.Controls.Add(Me.Label_SerialNumber)
        Me.fraVER.Controls.Add(Me.Label11)
        Me.fraVER.Controls.Add(Me.Label10)
        Me.fraVER.Controls.Add(Me.Label_HardwareVersion)
        Me.fraVER.Controls.Add(Me.Label_VendorId)
        Me.fraVER.Location = New System.Drawing.Point(693, 14)
        Me.fraVER.Name = "fraVER"
        Me.fraVER.Size = New System.Drawing.Size(253, 155)
        Me.fraVER.TabIndex = 4
        Me.fraVER.TabStop = False
        Me.fraVER.Text = "Product Identification"
        '
        'lblBootVersion
        '
        Me.lblBootVersion.AutoSize = True
        Me.lblBootVersion.Location = New System.Drawing.Point(121, 103)
        Me.lblBootVersion.Name = "lblBootVersion"
        Me.lblBootVersion.Size = New System.Drawing.Size(22, 13)
        Me.lblBootVersion.TabIndex = 40
        Me.lblBootVersion.Text = "0.0"
        '
        'lblFirmAppVer
        '
        Me.lblFirmAppVer.AutoSize = True
        Me.lblFirmAppVer.Location = New System.Drawing.Point(121, 71)
        Me.lblFirmAppVer.Name = "lblFirmAppVer"
        Me.lblFirmAppVer.Size = New System.Drawing.Size(22, 13)
        Me.lblFirmAppVer.TabIndex = 0
        Me.lblFirmAppVer.Text = "0.0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Boot Version: "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Part Number: "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Vendor Id: "
        '
        'Label_PartNumber
        '
        Me.Label_PartNumber.AutoSize = True
        Me.Label_PartNumber.Location = New System.Drawing.Point(121, 26)
        Me.Label_PartNumber.Name = "Label_PartNumber"
        Me.Label_PartNumber.Size = New System.Drawing.Size(56, 13)
        Me.Label_PartNumber.TabIndex = 31
        Me.Label_PartNumber.Text = "#######"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 87)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Hardware Version: "
        '
        'Label_SerialNumber
        '
        Me.Label_SerialNumber.AutoSize = True
        Me.Label_SerialNumber.Location = New System.Drawing.Point(121, 41)
        Me.Label_SerialNumber.Name = "Label_SerialNumber"
        Me.Label_SerialNumber.Size = New System.Drawing.Size(56, 13)
        Me.Label_SerialNumber.TabIndex = 32
        Me.Label_SerialNumber.Text = "#######"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 13)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Application Version: "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Serial Number: "
        '
        'Label_HardwareVersion
        '
        Me.Label_HardwareVersion.AutoSize = True
        Me.Label_HardwareVersion.Location = New System.Drawing.Point(121, 87)
        Me.Label_HardwareVersion.Name = "Label_HardwareVersion"
        Me.Label_HardwareVersion.Size = New System.Drawing.Size(22, 13)
        Me.Label_HardwareVersion.TabIndex = 34
        Me.Label_HardwareVersion.Text = "0.0"
        '
        'Label_VendorId
        '
        Me.Label_VendorId.AutoSize = True
        Me.Label_VendorId.Location = New System.Drawing.Point(121, 129)
        Me.Label_VendorId.Name = "Label_VendorId"
        Me.Label_VendorId.Size = New System.Drawing.Size(56, 13)
        Me.Label_VendorId.TabIndex = 35
        Me.Label_VendorId.Text = "#######"
        '
        'tDelay
        '
        Me.tDelay.Interval = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EdsFilesToolStripMenuItem, Me.ViewToolStripMenuItem, Me.UtilitiesToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(956, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EdsFilesToolStripMenuItem
        '
        Me.EdsFilesToolStripMenuItem.Name = "EdsFilesToolStripMenuItem"
        Me.EdsFilesToolStripMenuItem.Size = New System.Drawing.Size(130, 20)
        Me.EdsFilesToolStripMenuItem.Text = "Firmware && EDS Files"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemapToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'RemapToolStripMenuItem
        '
        Me.RemapToolStripMenuItem.Name = "RemapToolStripMenuItem"
        Me.RemapToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.RemapToolStripMenuItem.Text = "Encoder Remap Utility"
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPulseDir, Me.mnuMotionControl, Me.mnuEthernet})
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        '
        'mnuPulseDir
        '
        Me.mnuPulseDir.Name = "mnuPulseDir"
        Me.mnuPulseDir.Size = New System.Drawing.Size(225, 22)
        Me.mnuPulseDir.Text = "Pulse and Direction Interface"
        '
        'mnuMotionControl
        '
        Me.mnuMotionControl.Name = "mnuMotionControl"
        Me.mnuMotionControl.Size = New System.Drawing.Size(225, 22)
        Me.mnuMotionControl.Text = "Motion Control Interface"
        '
        'mnuEthernet
        '
        Me.mnuEthernet.Name = "mnuEthernet"
        Me.mnuEthernet.Size = New System.Drawing.Size(225, 22)
        Me.mnuEthernet.Text = "Ethernet Interface"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(693, 179)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(253, 38)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Upgrade Unit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(143, 236)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(125, 236)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 12
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(107, 236)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 14
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BackColor = System.Drawing.SystemColors.Control
        Me.RectangleShape4.FillColor = System.Drawing.SystemColors.ControlLightLight
        Me.RectangleShape4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape4.Location = New System.Drawing.Point(86, 203)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(12, 12)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BackColor = System.Drawing.SystemColors.Control
        Me.RectangleShape3.FillColor = System.Drawing.SystemColors.ControlLightLight
        Me.RectangleShape3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape3.Location = New System.Drawing.Point(104, 203)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(12, 12)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BackColor = System.Drawing.SystemColors.Control
        Me.RectangleShape2.FillColor = System.Drawing.SystemColors.ControlLightLight
        Me.RectangleShape2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape2.Location = New System.Drawing.Point(122, 203)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(12, 12)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.SystemColors.Control
        Me.RectangleShape1.FillColor = System.Drawing.SystemColors.ControlLightLight
        Me.RectangleShape1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape1.Location = New System.Drawing.Point(140, 203)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(12, 12)
        '
        'Button_Go
        '
        Me.Button_Go.Location = New System.Drawing.Point(158, 136)
        Me.Button_Go.Name = "Button_Go"
        Me.Button_Go.Size = New System.Drawing.Size(32, 21)
        Me.Button_Go.TabIndex = 17
        Me.Button_Go.Text = "Go"
        Me.Button_Go.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(88, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "4"
        '
        'ComboBox_Profile
        '
        Me.ComboBox_Profile.FormattingEnabled = True
        Me.ComboBox_Profile.Items.AddRange(New Object() {"Profile Position", "Profile Velocity"})
        Me.ComboBox_Profile.Location = New System.Drawing.Point(12, 88)
        Me.ComboBox_Profile.Name = "ComboBox_Profile"
        Me.ComboBox_Profile.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Profile.TabIndex = 19
        Me.ComboBox_Profile.Text = "Profile Position"
        '
        'Label_ToPosOrVel
        '
        Me.Label_ToPosOrVel.AutoSize = True
        Me.Label_ToPosOrVel.Location = New System.Drawing.Point(13, 120)
        Me.Label_ToPosOrVel.Name = "Label_ToPosOrVel"
        Me.Label_ToPosOrVel.Size = New System.Drawing.Size(79, 13)
        Me.Label_ToPosOrVel.TabIndex = 20
        Me.Label_ToPosOrVel.Text = "Move Relative:"
        '
        'TextBox_StatusWord
        '
        Me.TextBox_StatusWord.Location = New System.Drawing.Point(77, 45)
        Me.TextBox_StatusWord.Name = "TextBox_StatusWord"
        Me.TextBox_StatusWord.Size = New System.Drawing.Size(152, 20)
        Me.TextBox_StatusWord.TabIndex = 21
        '
        'TextBoxTimerDisplay
        '
        Me.TextBoxTimerDisplay.Location = New System.Drawing.Point(811, 321)
        Me.TextBoxTimerDisplay.Name = "TextBoxTimerDisplay"
        Me.TextBoxTimerDisplay.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxTimerDisplay.TabIndex = 23
        '
        'Button_OperationEnable
        '
        Me.Button_OperationEnable.Location = New System.Drawing.Point(12, 22)
        Me.Button_OperationEnable.Name = "Button_OperationEnable"
        Me.Button_OperationEnable.Size = New System.Drawing.Size(134, 22)
        Me.Button_OperationEnable.TabIndex = 24
        Me.Button_OperationEnable.Text = "Toggle Operation Mode"
        Me.Button_OperationEnable.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Status Word"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Input I/O"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Output I/O"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(808, 305)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Software Cycling Timers"
        '
        'TextBoxBackgroundForm
        '
        Me.TextBoxBackgroundForm.Location = New System.Drawing.Point(886, 321)
        Me.TextBoxBackgroundForm.Name = "TextBoxBackgroundForm"
        Me.TextBoxBackgroundForm.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBackgroundForm.TabIndex = 30
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Button_OperationEnable)
        Me.GroupBox2.Controls.Add(Me.TextBox_Set_Pos_Vel)
        Me.GroupBox2.Controls.Add(Me.Button_Go)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Profile)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label_ToPosOrVel)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox_StatusWord)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Button_HaltVsMotion)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox2.Location = New System.Drawing.Point(443, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(239, 260)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Commands and Peripherals"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(142, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(124, 202)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(106, 202)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "3"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(233, 241)
        Me.ShapeContainer2.TabIndex = 29
        Me.ShapeContainer2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.fraPort)
        Me.GroupBox1.Controls.Add(Me.TextBoxBackgroundForm)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.fraCOM_Settings)
        Me.GroupBox1.Controls.Add(Me.TextBoxTimerDisplay)
        Me.GroupBox1.Controls.Add(Me.fraVER)
        Me.GroupBox1.Controls.Add(Me.fraInfo)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1792, 345)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        '
        'OpenFileDialogEds
        '
        Me.OpenFileDialogEds.FileName = "OpenFileDialog1"
        '
        'frmCyriRioCANopenIntLIGHT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(137, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(956, 419)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCyriRioCANopenIntLIGHT"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CANopen Interface"
        Me.fraPort.ResumeLayout(False)
        Me.fraPort.PerformLayout()
        Me.fraInfo.ResumeLayout(False)
        Me.fraInfo.PerformLayout()
        Me.fraCOM_Settings.ResumeLayout(False)
        Me.fraCOM_Settings.PerformLayout()
        Me.fraVER.ResumeLayout(False)
        Me.fraVER.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraPort As GroupBox
    Friend WithEvents cmdCAN_CloseKey As Button
    Friend WithEvents cmdCAN_Status As Button
    Friend WithEvents cmdCAN_InitKey As Button
    Friend WithEvents lblLabel4 As Label
    Friend WithEvents lblLabelCanStatus As Label
    Friend WithEvents lblLabel2 As Label
    Friend WithEvents fraInfo As GroupBox
    Friend WithEvents txtInfo As TextBox
    Friend WithEvents cmdInfo As Button
    Friend WithEvents ofdOpenApp As OpenFileDialog
    Friend WithEvents fraCOM_Settings As GroupBox
    Friend WithEvents ToolTip1 As ToolTip
    Public WithEvents Text1_NodeId As TextBox
    Public WithEvents Cmd1SetNodeId As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Public WithEvents cmdFindID As Button
    Public WithEvents Label13 As Label
    Friend WithEvents fraVER As GroupBox
    Friend WithEvents lblFirmAppVer As Label
    Friend WithEvents lblWait As Label
    Public WithEvents tDelay As Timer
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button2 As Button
    Friend WithEvents TextBox_Set_Pos_Vel As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Button_Go As Button
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox_Profile As ComboBox
    Friend WithEvents Label_ToPosOrVel As Label
    Friend WithEvents TextBox_StatusWord As TextBox
    Friend WithEvents Button_HaltVsMotion As Button
    Friend WithEvents TextBoxTimerDisplay As TextBox
    Friend WithEvents Button_OperationEnable As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBoxBackgroundForm As TextBox
    Friend WithEvents Label_NodeId_Cycling As Label
    Friend WithEvents Label_PartNumber As Label
    Friend WithEvents Label_SerialNumber As Label
    Friend WithEvents Label_HardwareVersion As Label
    Friend WithEvents Label_VendorId As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents EdsFilesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialogEds As OpenFileDialog
    Friend WithEvents ComboBox1_BaudSelect As ComboBox
    Friend WithEvents lblBootVersion As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemapToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UtilitiesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuPulseDir As ToolStripMenuItem
    Friend WithEvents mnuMotionControl As ToolStripMenuItem
    Friend WithEvents mnuEthernet As ToolStripMenuItem
End Class
