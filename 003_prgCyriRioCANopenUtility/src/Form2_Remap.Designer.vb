<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2_Remap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2_Remap))
        Me.txtBoxResults = New System.Windows.Forms.TextBox()
        Me.btnReMap = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.PictBoxWarning = New System.Windows.Forms.PictureBox()
        Me.PictBoxInfo = New System.Windows.Forms.PictureBox()
        Me.PictBoxError = New System.Windows.Forms.PictureBox()
        CType(Me.PictBoxWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBoxInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBoxError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtBoxResults
        '
        Me.txtBoxResults.Location = New System.Drawing.Point(6, 149)
        Me.txtBoxResults.Multiline = True
        Me.txtBoxResults.Name = "txtBoxResults"
        Me.txtBoxResults.Size = New System.Drawing.Size(317, 73)
        Me.txtBoxResults.TabIndex = 0
        '
        'btnReMap
        '
        Me.btnReMap.Location = New System.Drawing.Point(124, 114)
        Me.btnReMap.Name = "btnReMap"
        Me.btnReMap.Size = New System.Drawing.Size(82, 26)
        Me.btnReMap.TabIndex = 1
        Me.btnReMap.Text = "OK"
        Me.btnReMap.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(16, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(299, 95)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = "lblMessage"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(232, 114)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(82, 26)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PictBoxWarning
        '
        Me.PictBoxWarning.Image = CType(resources.GetObject("PictBoxWarning.Image"), System.Drawing.Image)
        Me.PictBoxWarning.Location = New System.Drawing.Point(8, 36)
        Me.PictBoxWarning.Name = "PictBoxWarning"
        Me.PictBoxWarning.Size = New System.Drawing.Size(24, 24)
        Me.PictBoxWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBoxWarning.TabIndex = 5
        Me.PictBoxWarning.TabStop = False
        '
        'PictBoxInfo
        '
        Me.PictBoxInfo.Image = CType(resources.GetObject("PictBoxInfo.Image"), System.Drawing.Image)
        Me.PictBoxInfo.Location = New System.Drawing.Point(4, 22)
        Me.PictBoxInfo.Name = "PictBoxInfo"
        Me.PictBoxInfo.Size = New System.Drawing.Size(24, 24)
        Me.PictBoxInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBoxInfo.TabIndex = 4
        Me.PictBoxInfo.TabStop = False
        '
        'PictBoxError
        '
        Me.PictBoxError.Image = CType(resources.GetObject("PictBoxError.Image"), System.Drawing.Image)
        Me.PictBoxError.Location = New System.Drawing.Point(13, 40)
        Me.PictBoxError.Name = "PictBoxError"
        Me.PictBoxError.Size = New System.Drawing.Size(24, 24)
        Me.PictBoxError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBoxError.TabIndex = 6
        Me.PictBoxError.TabStop = False
        '
        'Form2_Remap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 146)
        Me.Controls.Add(Me.PictBoxError)
        Me.Controls.Add(Me.PictBoxWarning)
        Me.Controls.Add(Me.PictBoxInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnReMap)
        Me.Controls.Add(Me.txtBoxResults)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximumSize = New System.Drawing.Size(338, 256)
        Me.Name = "Form2_Remap"
        Me.Text = "Encoder Remap Utility"
        CType(Me.PictBoxWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBoxInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBoxError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBoxResults As System.Windows.Forms.TextBox
    Friend WithEvents btnReMap As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PictBoxInfo As System.Windows.Forms.PictureBox
    Friend WithEvents PictBoxWarning As System.Windows.Forms.PictureBox
    Friend WithEvents PictBoxError As System.Windows.Forms.PictureBox
End Class
