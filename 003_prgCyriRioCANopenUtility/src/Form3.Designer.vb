<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdUpgrade = New System.Windows.Forms.Button()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(10, 12)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(290, 20)
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(306, 10)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(84, 24)
        Me.cmdOpen.Text = "Open File..."
        '
        'cmdUpgrade
        '
        Me.cmdUpgrade.Location = New System.Drawing.Point(306, 40)
        Me.cmdUpgrade.Name = "cmdUpgrade"
        Me.cmdUpgrade.Size = New System.Drawing.Size(84, 24)
        Me.cmdUpgrade.Text = "Upgrade"
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(10, 40)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(290, 110)
        '
        'Form3
        '
        Me.ClientSize = New System.Drawing.Size(400, 160)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.cmdUpgrade)
        Me.Controls.Add(Me.txtStatus)
        Me.Name = "Form3"
        Me.Location = New System.Drawing.Point(120, 120)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Firmware Upgrade"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdUpgrade As System.Windows.Forms.Button
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
End Class
