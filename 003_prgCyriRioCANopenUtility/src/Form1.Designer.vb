<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.CAN_InitKey = New System.Windows.Forms.Button()
        Me.CAN_CloseKey = New System.Windows.Forms.Button()
        Me.CAN_StatusKey = New System.Windows.Forms.Button()
        Me.CAN_VersionInfoKey = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelCanStatus = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text1_NodeId = New System.Windows.Forms.TextBox()
        Me.Cmd1SetNodeId = New System.Windows.Forms.Button()
        Me.Label8glbNodeId = New System.Windows.Forms.Label()
        Me.ListBox1_BaudSelect = New System.Windows.Forms.ListBox()
        Me.CheckMonitorSdo = New System.Windows.Forms.CheckBox()
        Me.Text1Overtime = New System.Windows.Forms.TextBox()
        Me.Lbl1RxOverTime = New System.Windows.Forms.Label()
        Me.LblNoReply = New System.Windows.Forms.Label()
        Me.LblWrngIndx = New System.Windows.Forms.Label()
        Me.TextTimerDisplay = New System.Windows.Forms.TextBox()
        Me.Text6041 = New System.Windows.Forms.TextBox()
        Me._Text402State_0 = New System.Windows.Forms.TextBox()
        Me._Text402State_1 = New System.Windows.Forms.TextBox()
        Me.Text6061 = New System.Windows.Forms.TextBox()
        Me.cmdHalt = New System.Windows.Forms.Button()
        Me.cmdOperToggle = New System.Windows.Forms.Button()
        Me.cmdImed = New System.Windows.Forms.Button()
        Me.cmdRelAbsN = New System.Windows.Forms.Button()
        Me.Cmd1Exercise = New System.Windows.Forms.Button()
        Me.TextExerciseValue = New System.Windows.Forms.TextBox()
        Me.Text1CycleTimeS = New System.Windows.Forms.TextBox()
        Me.Cmd1DisplayForm2 = New System.Windows.Forms.Button()
        Me.Text2VelAct = New System.Windows.Forms.TextBox()
        Me.Cmd1SaveWindow = New System.Windows.Forms.Button()
        Me.Cmd1LoadWindow = New System.Windows.Forms.Button()
        Me.Text1Idx1010h1Status = New System.Windows.Forms.TextBox()
        Me.Text5246 = New System.Windows.Forms.TextBox()
        Me.List2MotorState = New System.Windows.Forms.ListBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me._Text6041Bit_0 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_1 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_2 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_3 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_4 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_5 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_6 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_7 = New System.Windows.Forms.TextBox()
        Me.Text402State = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray()
        Me.Text6041Bit = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray()
        Me.SuspendLayout()
        '
        'CAN_InitKey
        '
        Me.CAN_InitKey.Location = New System.Drawing.Point(10, 10)
        Me.CAN_InitKey.Name = "CAN_InitKey"
        Me.CAN_InitKey.Size = New System.Drawing.Size(100, 23)
        Me.CAN_InitKey.Text = "CAN &Init"
        Me.Controls.Add(Me.CAN_InitKey)
        '
        'CAN_CloseKey
        '
        Me.CAN_CloseKey.Location = New System.Drawing.Point(10, 38)
        Me.CAN_CloseKey.Name = "CAN_CloseKey"
        Me.CAN_CloseKey.Size = New System.Drawing.Size(100, 23)
        Me.CAN_CloseKey.Text = "CAN &Close"
        Me.Controls.Add(Me.CAN_CloseKey)
        '
        'CAN_StatusKey
        '
        Me.CAN_StatusKey.Location = New System.Drawing.Point(10, 66)
        Me.CAN_StatusKey.Name = "CAN_StatusKey"
        Me.CAN_StatusKey.Size = New System.Drawing.Size(100, 23)
        Me.CAN_StatusKey.Text = "CAN &Status"
        Me.Controls.Add(Me.CAN_StatusKey)
        '
        'CAN_VersionInfoKey
        '
        Me.CAN_VersionInfoKey.Location = New System.Drawing.Point(10, 94)
        Me.CAN_VersionInfoKey.Name = "CAN_VersionInfoKey"
        Me.CAN_VersionInfoKey.Size = New System.Drawing.Size(140, 23)
        Me.CAN_VersionInfoKey.Text = "USB-CAN Hardware Info"
        Me.Controls.Add(Me.CAN_VersionInfoKey)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(120, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 17)
        Me.Label2.Text = "Closed."
        Me.Controls.Add(Me.Label2)
        '
        'LabelCanStatus
        '
        Me.LabelCanStatus.Location = New System.Drawing.Point(120, 42)
        Me.LabelCanStatus.Name = "LabelCanStatus"
        Me.LabelCanStatus.Size = New System.Drawing.Size(260, 17)
        Me.LabelCanStatus.Text = "LabelCanStatus"
        Me.Controls.Add(Me.LabelCanStatus)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(160, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 30)
        Me.Label4.Text = "Label4"
        Me.Controls.Add(Me.Label4)
        '
        'Text1_NodeId
        '
        Me.Text1_NodeId.Location = New System.Drawing.Point(10, 132)
        Me.Text1_NodeId.Name = "Text1_NodeId"
        Me.Text1_NodeId.Size = New System.Drawing.Size(40, 20)
        Me.Text1_NodeId.Text = "41"
        Me.Controls.Add(Me.Text1_NodeId)
        '
        'Cmd1SetNodeId
        '
        Me.Cmd1SetNodeId.Location = New System.Drawing.Point(56, 130)
        Me.Cmd1SetNodeId.Name = "Cmd1SetNodeId"
        Me.Cmd1SetNodeId.Size = New System.Drawing.Size(90, 23)
        Me.Cmd1SetNodeId.Text = "Set Node Id"
        Me.Controls.Add(Me.Cmd1SetNodeId)
        '
        'Label8glbNodeId
        '
        Me.Label8glbNodeId.Location = New System.Drawing.Point(150, 134)
        Me.Label8glbNodeId.Name = "Label8glbNodeId"
        Me.Label8glbNodeId.Size = New System.Drawing.Size(200, 17)
        Me.Label8glbNodeId.Text = ""
        Me.Controls.Add(Me.Label8glbNodeId)
        '
        'ListBox1_BaudSelect
        '
        Me.ListBox1_BaudSelect.Location = New System.Drawing.Point(10, 160)
        Me.ListBox1_BaudSelect.Name = "ListBox1_BaudSelect"
        Me.ListBox1_BaudSelect.Size = New System.Drawing.Size(110, 121)
        Me.ListBox1_BaudSelect.Items.AddRange(New Object() {"0 = 1 Mbits", "1 = 800 kbits", "2 = 500 kbits", "3 = 250 kbits", "4 = 125 kbits", "5 = 100 kbits", "6 = 50 kbits", "7 = 20 kbits", "8 = 10 kbits"})
        Me.Controls.Add(Me.ListBox1_BaudSelect)
        '
        'CheckMonitorSdo
        '
        Me.CheckMonitorSdo.Location = New System.Drawing.Point(130, 160)
        Me.CheckMonitorSdo.Name = "CheckMonitorSdo"
        Me.CheckMonitorSdo.Size = New System.Drawing.Size(150, 20)
        Me.CheckMonitorSdo.Text = "Monitor SDO"
        Me.Controls.Add(Me.CheckMonitorSdo)
        '
        'Text1Overtime
        '
        Me.Text1Overtime.Location = New System.Drawing.Point(130, 186)
        Me.Text1Overtime.Name = "Text1Overtime"
        Me.Text1Overtime.Size = New System.Drawing.Size(60, 20)
        Me.Text1Overtime.Text = "0"
        Me.Controls.Add(Me.Text1Overtime)
        '
        'Lbl1RxOverTime
        '
        Me.Lbl1RxOverTime.Location = New System.Drawing.Point(196, 189)
        Me.Lbl1RxOverTime.Name = "Lbl1RxOverTime"
        Me.Lbl1RxOverTime.Size = New System.Drawing.Size(60, 17)
        Me.Lbl1RxOverTime.Text = "0"
        Me.Controls.Add(Me.Lbl1RxOverTime)
        '
        'LblNoReply
        '
        Me.LblNoReply.Location = New System.Drawing.Point(130, 212)
        Me.LblNoReply.Name = "LblNoReply"
        Me.LblNoReply.Size = New System.Drawing.Size(60, 17)
        Me.LblNoReply.Text = "0"
        Me.Controls.Add(Me.LblNoReply)
        '
        'LblWrngIndx
        '
        Me.LblWrngIndx.Location = New System.Drawing.Point(196, 212)
        Me.LblWrngIndx.Name = "LblWrngIndx"
        Me.LblWrngIndx.Size = New System.Drawing.Size(60, 17)
        Me.LblWrngIndx.Text = "0"
        Me.Controls.Add(Me.LblWrngIndx)
        '
        'TextTimerDisplay
        '
        Me.TextTimerDisplay.Location = New System.Drawing.Point(130, 236)
        Me.TextTimerDisplay.Name = "TextTimerDisplay"
        Me.TextTimerDisplay.Size = New System.Drawing.Size(100, 20)
        Me.TextTimerDisplay.Text = ""
        Me.Controls.Add(Me.TextTimerDisplay)
        '
        'Text6041
        '
        Me.Text6041.Location = New System.Drawing.Point(400, 10)
        Me.Text6041.Name = "Text6041"
        Me.Text6041.Size = New System.Drawing.Size(80, 20)
        Me.Text6041.Text = ""
        Me.Controls.Add(Me.Text6041)
        '
        '_Text402State_0
        '
        Me._Text402State_0.Location = New System.Drawing.Point(400, 35)
        Me._Text402State_0.Name = "_Text402State_0"
        Me._Text402State_0.Size = New System.Drawing.Size(340, 20)
        Me._Text402State_0.Text = ""
        Me.Controls.Add(Me._Text402State_0)
        '
        '_Text402State_1
        '
        Me._Text402State_1.Location = New System.Drawing.Point(400, 60)
        Me._Text402State_1.Name = "_Text402State_1"
        Me._Text402State_1.Size = New System.Drawing.Size(340, 20)
        Me._Text402State_1.Text = ""
        Me.Controls.Add(Me._Text402State_1)
        '
        'Text6061
        '
        Me.Text6061.Location = New System.Drawing.Point(400, 85)
        Me.Text6061.Name = "Text6061"
        Me.Text6061.Size = New System.Drawing.Size(200, 20)
        Me.Text6061.Text = ""
        Me.Controls.Add(Me.Text6061)
        '
        'cmdHalt
        '
        Me.cmdHalt.Location = New System.Drawing.Point(400, 115)
        Me.cmdHalt.Name = "cmdHalt"
        Me.cmdHalt.Size = New System.Drawing.Size(90, 23)
        Me.cmdHalt.Text = "Motion"
        Me.Controls.Add(Me.cmdHalt)
        '
        'cmdOperToggle
        '
        Me.cmdOperToggle.Location = New System.Drawing.Point(500, 115)
        Me.cmdOperToggle.Name = "cmdOperToggle"
        Me.cmdOperToggle.Size = New System.Drawing.Size(160, 23)
        Me.cmdOperToggle.Text = "Toggle Operation Mode"
        Me.Controls.Add(Me.cmdOperToggle)
        '
        'cmdImed
        '
        Me.cmdImed.Location = New System.Drawing.Point(400, 145)
        Me.cmdImed.Name = "cmdImed"
        Me.cmdImed.Size = New System.Drawing.Size(90, 23)
        Me.cmdImed.Text = "Immediate"
        Me.Controls.Add(Me.cmdImed)
        '
        'cmdRelAbsN
        '
        Me.cmdRelAbsN.Location = New System.Drawing.Point(500, 145)
        Me.cmdRelAbsN.Name = "cmdRelAbsN"
        Me.cmdRelAbsN.Size = New System.Drawing.Size(90, 23)
        Me.cmdRelAbsN.Text = "Relative"
        Me.Controls.Add(Me.cmdRelAbsN)
        '
        'Cmd1Exercise
        '
        Me.Cmd1Exercise.Location = New System.Drawing.Point(400, 175)
        Me.Cmd1Exercise.Name = "Cmd1Exercise"
        Me.Cmd1Exercise.Size = New System.Drawing.Size(90, 23)
        Me.Cmd1Exercise.Text = "Exercise Off"
        Me.Controls.Add(Me.Cmd1Exercise)
        '
        'TextExerciseValue
        '
        Me.TextExerciseValue.Location = New System.Drawing.Point(500, 177)
        Me.TextExerciseValue.Name = "TextExerciseValue"
        Me.TextExerciseValue.Size = New System.Drawing.Size(80, 20)
        Me.TextExerciseValue.Text = "51200"
        Me.Controls.Add(Me.TextExerciseValue)
        '
        'Text1CycleTimeS
        '
        Me.Text1CycleTimeS.Location = New System.Drawing.Point(590, 177)
        Me.Text1CycleTimeS.Name = "Text1CycleTimeS"
        Me.Text1CycleTimeS.Size = New System.Drawing.Size(40, 20)
        Me.Text1CycleTimeS.Text = "2"
        Me.Controls.Add(Me.Text1CycleTimeS)
        '
        'Cmd1DisplayForm2
        '
        Me.Cmd1DisplayForm2.Location = New System.Drawing.Point(400, 205)
        Me.Cmd1DisplayForm2.Name = "Cmd1DisplayForm2"
        Me.Cmd1DisplayForm2.Size = New System.Drawing.Size(110, 23)
        Me.Cmd1DisplayForm2.Text = "Display Graph"
        Me.Controls.Add(Me.Cmd1DisplayForm2)
        '
        'Text2VelAct
        '
        Me.Text2VelAct.Location = New System.Drawing.Point(520, 207)
        Me.Text2VelAct.Name = "Text2VelAct"
        Me.Text2VelAct.Size = New System.Drawing.Size(80, 20)
        Me.Text2VelAct.Text = ""
        Me.Controls.Add(Me.Text2VelAct)
        '
        'Cmd1SaveWindow
        '
        Me.Cmd1SaveWindow.Location = New System.Drawing.Point(400, 235)
        Me.Cmd1SaveWindow.Name = "Cmd1SaveWindow"
        Me.Cmd1SaveWindow.Size = New System.Drawing.Size(90, 23)
        Me.Cmd1SaveWindow.Text = "Save NVM"
        Me.Controls.Add(Me.Cmd1SaveWindow)
        '
        'Cmd1LoadWindow
        '
        Me.Cmd1LoadWindow.Location = New System.Drawing.Point(500, 235)
        Me.Cmd1LoadWindow.Name = "Cmd1LoadWindow"
        Me.Cmd1LoadWindow.Size = New System.Drawing.Size(90, 23)
        Me.Cmd1LoadWindow.Text = "Restore NVM"
        Me.Controls.Add(Me.Cmd1LoadWindow)
        '
        'Text1Idx1010h1Status
        '
        Me.Text1Idx1010h1Status.Location = New System.Drawing.Point(600, 237)
        Me.Text1Idx1010h1Status.Name = "Text1Idx1010h1Status"
        Me.Text1Idx1010h1Status.Size = New System.Drawing.Size(100, 20)
        Me.Text1Idx1010h1Status.Text = ""
        Me.Controls.Add(Me.Text1Idx1010h1Status)
        '
        'Text5246
        '
        Me.Text5246.Location = New System.Drawing.Point(400, 265)
        Me.Text5246.Name = "Text5246"
        Me.Text5246.Size = New System.Drawing.Size(80, 20)
        Me.Text5246.Text = ""
        Me.Controls.Add(Me.Text5246)
        '
        'List2MotorState
        '
        Me.List2MotorState.Location = New System.Drawing.Point(400, 290)
        Me.List2MotorState.Name = "List2MotorState"
        Me.List2MotorState.Size = New System.Drawing.Size(340, 108)
        Me.Controls.Add(Me.List2MotorState)
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(10, 300)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(380, 212)
        Me.Controls.Add(Me.List1)
        '
        'Text402State
        '
        Me.Text402State.Add(Me._Text402State_0)
        Me.Text402State.Add(Me._Text402State_1)
        '
        '_Text6041Bit_0
        '
        Me._Text6041Bit_0.Location = New System.Drawing.Point(400, 405)
        Me._Text6041Bit_0.Name = "_Text6041Bit_0"
        Me._Text6041Bit_0.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_0.Text = "Bit4"
        Me.Controls.Add(Me._Text6041Bit_0)
        Me.Text6041Bit.Add(Me._Text6041Bit_0)
        '
        '_Text6041Bit_1
        '
        Me._Text6041Bit_1.Location = New System.Drawing.Point(400, 430)
        Me._Text6041Bit_1.Name = "_Text6041Bit_1"
        Me._Text6041Bit_1.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_1.Text = "Bit5"
        Me.Controls.Add(Me._Text6041Bit_1)
        Me.Text6041Bit.Add(Me._Text6041Bit_1)
        '
        '_Text6041Bit_2
        '
        Me._Text6041Bit_2.Location = New System.Drawing.Point(400, 455)
        Me._Text6041Bit_2.Name = "_Text6041Bit_2"
        Me._Text6041Bit_2.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_2.Text = "Bit7"
        Me.Controls.Add(Me._Text6041Bit_2)
        Me.Text6041Bit.Add(Me._Text6041Bit_2)
        '
        '_Text6041Bit_3
        '
        Me._Text6041Bit_3.Location = New System.Drawing.Point(400, 480)
        Me._Text6041Bit_3.Name = "_Text6041Bit_3"
        Me._Text6041Bit_3.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_3.Text = "Bit9"
        Me.Controls.Add(Me._Text6041Bit_3)
        Me.Text6041Bit.Add(Me._Text6041Bit_3)
        '
        '_Text6041Bit_4
        '
        Me._Text6041Bit_4.Location = New System.Drawing.Point(575, 405)
        Me._Text6041Bit_4.Name = "_Text6041Bit_4"
        Me._Text6041Bit_4.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_4.Text = "Bit10"
        Me.Controls.Add(Me._Text6041Bit_4)
        Me.Text6041Bit.Add(Me._Text6041Bit_4)
        '
        '_Text6041Bit_5
        '
        Me._Text6041Bit_5.Location = New System.Drawing.Point(575, 430)
        Me._Text6041Bit_5.Name = "_Text6041Bit_5"
        Me._Text6041Bit_5.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_5.Text = "Bit11"
        Me.Controls.Add(Me._Text6041Bit_5)
        Me.Text6041Bit.Add(Me._Text6041Bit_5)
        '
        '_Text6041Bit_6
        '
        Me._Text6041Bit_6.Location = New System.Drawing.Point(575, 455)
        Me._Text6041Bit_6.Name = "_Text6041Bit_6"
        Me._Text6041Bit_6.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_6.Text = "Bit12"
        Me.Controls.Add(Me._Text6041Bit_6)
        Me.Text6041Bit.Add(Me._Text6041Bit_6)
        '
        '_Text6041Bit_7
        '
        Me._Text6041Bit_7.Location = New System.Drawing.Point(575, 480)
        Me._Text6041Bit_7.Name = "_Text6041Bit_7"
        Me._Text6041Bit_7.Size = New System.Drawing.Size(165, 20)
        Me._Text6041Bit_7.Text = "Bit13"
        Me.Controls.Add(Me._Text6041Bit_7)
        Me.Text6041Bit.Add(Me._Text6041Bit_7)
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(760, 530)
        Me.Name = "Form1"
        Me.Text = "CANopen Utility - Advanced"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents CAN_InitKey As System.Windows.Forms.Button
    Friend WithEvents CAN_CloseKey As System.Windows.Forms.Button
    Friend WithEvents CAN_StatusKey As System.Windows.Forms.Button
    Friend WithEvents CAN_VersionInfoKey As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelCanStatus As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text1_NodeId As System.Windows.Forms.TextBox
    Friend WithEvents Cmd1SetNodeId As System.Windows.Forms.Button
    Friend WithEvents Label8glbNodeId As System.Windows.Forms.Label
    Friend WithEvents ListBox1_BaudSelect As System.Windows.Forms.ListBox
    Friend WithEvents CheckMonitorSdo As System.Windows.Forms.CheckBox
    Friend WithEvents Text1Overtime As System.Windows.Forms.TextBox
    Friend WithEvents Lbl1RxOverTime As System.Windows.Forms.Label
    Friend WithEvents LblNoReply As System.Windows.Forms.Label
    Friend WithEvents LblWrngIndx As System.Windows.Forms.Label
    Friend WithEvents TextTimerDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Text6041 As System.Windows.Forms.TextBox
    Friend WithEvents _Text402State_0 As System.Windows.Forms.TextBox
    Friend WithEvents _Text402State_1 As System.Windows.Forms.TextBox
    Friend WithEvents Text6061 As System.Windows.Forms.TextBox
    Friend WithEvents cmdHalt As System.Windows.Forms.Button
    Friend WithEvents cmdOperToggle As System.Windows.Forms.Button
    Friend WithEvents cmdImed As System.Windows.Forms.Button
    Friend WithEvents cmdRelAbsN As System.Windows.Forms.Button
    Friend WithEvents Cmd1Exercise As System.Windows.Forms.Button
    Friend WithEvents TextExerciseValue As System.Windows.Forms.TextBox
    Friend WithEvents Text1CycleTimeS As System.Windows.Forms.TextBox
    Friend WithEvents Cmd1DisplayForm2 As System.Windows.Forms.Button
    Friend WithEvents Text2VelAct As System.Windows.Forms.TextBox
    Friend WithEvents Cmd1SaveWindow As System.Windows.Forms.Button
    Friend WithEvents Cmd1LoadWindow As System.Windows.Forms.Button
    Friend WithEvents Text1Idx1010h1Status As System.Windows.Forms.TextBox
    Friend WithEvents Text5246 As System.Windows.Forms.TextBox
    Friend WithEvents List2MotorState As System.Windows.Forms.ListBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents _Text6041Bit_0 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_1 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_2 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_3 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_4 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_5 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_6 As System.Windows.Forms.TextBox
    Friend WithEvents _Text6041Bit_7 As System.Windows.Forms.TextBox
    Friend Text402State As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Friend Text6041Bit As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
