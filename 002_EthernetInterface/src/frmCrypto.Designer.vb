<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrypto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrypto))
        Me.cmdHash = New System.Windows.Forms.Button()
        Me.cmdTestDH = New System.Windows.Forms.Button()
        Me.cmdSaltTest = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdRndTest = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.fraCrypto = New System.Windows.Forms.GroupBox()
        Me.pwLabel2 = New System.Windows.Forms.Label()
        Me.pwLabel1 = New System.Windows.Forms.Label()
        Me.cmdSETpw = New System.Windows.Forms.Button()
        Me.cmdSendAES = New System.Windows.Forms.Button()
        Me.txtConfPW = New System.Windows.Forms.TextBox()
        Me.txtAuthPW = New System.Windows.Forms.TextBox()
        Me.cmdTest_ivec = New System.Windows.Forms.Button()
        Me.cmdPWchangeUser = New System.Windows.Forms.Button()
        Me.cmdFactory = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFactoryReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisableCrypto = New System.Windows.Forms.ToolStripMenuItem()
        Me.fraCrypto.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdHash
        '
        Me.cmdHash.Location = New System.Drawing.Point(268, 323)
        Me.cmdHash.Name = "cmdHash"
        Me.cmdHash.Size = New System.Drawing.Size(68, 21)
        Me.cmdHash.TabIndex = 4
        Me.cmdHash.Text = "Test Hash"
        Me.cmdHash.UseVisualStyleBackColor = True
        Me.cmdHash.Visible = False
        '
        'cmdTestDH
        '
        Me.cmdTestDH.Location = New System.Drawing.Point(115, 330)
        Me.cmdTestDH.Name = "cmdTestDH"
        Me.cmdTestDH.Size = New System.Drawing.Size(67, 31)
        Me.cmdTestDH.TabIndex = 5
        Me.cmdTestDH.Text = "test DH math"
        Me.cmdTestDH.UseVisualStyleBackColor = True
        Me.cmdTestDH.Visible = False
        '
        'cmdSaltTest
        '
        Me.cmdSaltTest.Location = New System.Drawing.Point(197, 321)
        Me.cmdSaltTest.Name = "cmdSaltTest"
        Me.cmdSaltTest.Size = New System.Drawing.Size(65, 24)
        Me.cmdSaltTest.TabIndex = 6
        Me.cmdSaltTest.Text = "test salt"
        Me.cmdSaltTest.UseVisualStyleBackColor = True
        Me.cmdSaltTest.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(474, 288)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(66, 36)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Exit"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdRndTest
        '
        Me.cmdRndTest.Location = New System.Drawing.Point(423, 325)
        Me.cmdRndTest.Name = "cmdRndTest"
        Me.cmdRndTest.Size = New System.Drawing.Size(71, 19)
        Me.cmdRndTest.TabIndex = 8
        Me.cmdRndTest.Text = "Rnd test"
        Me.cmdRndTest.UseVisualStyleBackColor = True
        Me.cmdRndTest.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(327, 294)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(288, 294)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(33, 20)
        Me.TextBox2.TabIndex = 10
        Me.TextBox2.Visible = False
        '
        'fraCrypto
        '
        Me.fraCrypto.Controls.Add(Me.pwLabel2)
        Me.fraCrypto.Controls.Add(Me.pwLabel1)
        Me.fraCrypto.Controls.Add(Me.cmdSETpw)
        Me.fraCrypto.Controls.Add(Me.cmdSendAES)
        Me.fraCrypto.Controls.Add(Me.txtConfPW)
        Me.fraCrypto.Controls.Add(Me.txtAuthPW)
        Me.fraCrypto.Location = New System.Drawing.Point(45, 73)
        Me.fraCrypto.Name = "fraCrypto"
        Me.fraCrypto.Size = New System.Drawing.Size(469, 138)
        Me.fraCrypto.TabIndex = 11
        Me.fraCrypto.TabStop = False
        '
        'pwLabel2
        '
        Me.pwLabel2.AutoSize = True
        Me.pwLabel2.Enabled = False
        Me.pwLabel2.Location = New System.Drawing.Point(32, 69)
        Me.pwLabel2.Name = "pwLabel2"
        Me.pwLabel2.Size = New System.Drawing.Size(90, 13)
        Me.pwLabel2.TabIndex = 9
        Me.pwLabel2.Text = "Confirm password"
        '
        'pwLabel1
        '
        Me.pwLabel1.AutoSize = True
        Me.pwLabel1.Location = New System.Drawing.Point(32, 22)
        Me.pwLabel1.Name = "pwLabel1"
        Me.pwLabel1.Size = New System.Drawing.Size(80, 13)
        Me.pwLabel1.TabIndex = 8
        Me.pwLabel1.Text = "Enter password"
        '
        'cmdSETpw
        '
        Me.cmdSETpw.Location = New System.Drawing.Point(364, 98)
        Me.cmdSETpw.Name = "cmdSETpw"
        Me.cmdSETpw.Size = New System.Drawing.Size(75, 23)
        Me.cmdSETpw.TabIndex = 7
        Me.cmdSETpw.Text = "Set"
        Me.cmdSETpw.UseVisualStyleBackColor = True
        Me.cmdSETpw.Visible = False
        '
        'cmdSendAES
        '
        Me.cmdSendAES.Location = New System.Drawing.Point(364, 54)
        Me.cmdSendAES.Name = "cmdSendAES"
        Me.cmdSendAES.Size = New System.Drawing.Size(75, 23)
        Me.cmdSendAES.TabIndex = 1
        Me.cmdSendAES.Text = "Unlock"
        Me.cmdSendAES.UseVisualStyleBackColor = True
        '
        'txtConfPW
        '
        Me.txtConfPW.Enabled = False
        Me.txtConfPW.Location = New System.Drawing.Point(27, 85)
        Me.txtConfPW.Name = "txtConfPW"
        Me.txtConfPW.Size = New System.Drawing.Size(264, 20)
        Me.txtConfPW.TabIndex = 5
        Me.txtConfPW.UseSystemPasswordChar = True
        '
        'txtAuthPW
        '
        Me.txtAuthPW.Location = New System.Drawing.Point(27, 41)
        Me.txtAuthPW.Name = "txtAuthPW"
        Me.txtAuthPW.Size = New System.Drawing.Size(264, 20)
        Me.txtAuthPW.TabIndex = 0
        Me.txtAuthPW.UseSystemPasswordChar = True
        '
        'cmdTest_ivec
        '
        Me.cmdTest_ivec.Location = New System.Drawing.Point(342, 320)
        Me.cmdTest_ivec.Name = "cmdTest_ivec"
        Me.cmdTest_ivec.Size = New System.Drawing.Size(75, 23)
        Me.cmdTest_ivec.TabIndex = 12
        Me.cmdTest_ivec.Text = "test _ivec"
        Me.cmdTest_ivec.UseVisualStyleBackColor = True
        Me.cmdTest_ivec.Visible = False
        '
        'cmdPWchangeUser
        '
        Me.cmdPWchangeUser.Location = New System.Drawing.Point(12, 294)
        Me.cmdPWchangeUser.Name = "cmdPWchangeUser"
        Me.cmdPWchangeUser.Size = New System.Drawing.Size(140, 30)
        Me.cmdPWchangeUser.TabIndex = 13
        Me.cmdPWchangeUser.Text = "Change password"
        Me.cmdPWchangeUser.UseVisualStyleBackColor = True
        Me.cmdPWchangeUser.Visible = False
        '
        'cmdFactory
        '
        Me.cmdFactory.Location = New System.Drawing.Point(12, 248)
        Me.cmdFactory.Name = "cmdFactory"
        Me.cmdFactory.Size = New System.Drawing.Size(140, 30)
        Me.cmdFactory.TabIndex = 14
        Me.cmdFactory.Text = "Factory reset"
        Me.cmdFactory.UseVisualStyleBackColor = True
        Me.cmdFactory.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFactoryReset, Me.mnuDisableCrypto})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(552, 24)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFactoryReset
        '
        Me.mnuFactoryReset.Name = "mnuFactoryReset"
        Me.mnuFactoryReset.Size = New System.Drawing.Size(86, 20)
        Me.mnuFactoryReset.Text = "Factory reset"
        '
        'mnuDisableCrypto
        '
        Me.mnuDisableCrypto.Name = "mnuDisableCrypto"
        Me.mnuDisableCrypto.Size = New System.Drawing.Size(101, 20)
        Me.mnuDisableCrypto.Text = "Show password"
        '
        'frmCrypto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 336)
        Me.Controls.Add(Me.cmdFactory)
        Me.Controls.Add(Me.cmdPWchangeUser)
        Me.Controls.Add(Me.cmdTest_ivec)
        Me.Controls.Add(Me.fraCrypto)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cmdRndTest)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaltTest)
        Me.Controls.Add(Me.cmdTestDH)
        Me.Controls.Add(Me.cmdHash)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmCrypto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Authentication"
        Me.fraCrypto.ResumeLayout(False)
        Me.fraCrypto.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdHash As System.Windows.Forms.Button
    Friend WithEvents cmdTestDH As System.Windows.Forms.Button
    Friend WithEvents cmdSaltTest As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdRndTest As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents fraCrypto As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSETpw As System.Windows.Forms.Button
    Friend WithEvents cmdSendAES As System.Windows.Forms.Button
    Friend WithEvents txtConfPW As System.Windows.Forms.TextBox
    Friend WithEvents txtAuthPW As System.Windows.Forms.TextBox
    Friend WithEvents cmdTest_ivec As System.Windows.Forms.Button
    Friend WithEvents cmdPWchangeUser As System.Windows.Forms.Button
    Friend WithEvents cmdFactory As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFactoryReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisableCrypto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pwLabel2 As System.Windows.Forms.Label
    Friend WithEvents pwLabel1 As System.Windows.Forms.Label
End Class
