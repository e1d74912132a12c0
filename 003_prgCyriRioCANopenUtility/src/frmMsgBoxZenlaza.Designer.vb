<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgBoxZenlaza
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsgBoxZenlaza))
        Me.cmdBtn1 = New System.Windows.Forms.Button()
        Me.cmdBtn2 = New System.Windows.Forms.Button()
        Me.cmdBtn3 = New System.Windows.Forms.Button()
        Me.lblMsgBox = New System.Windows.Forms.Label()
        Me.chkDNShow = New System.Windows.Forms.CheckBox()
        Me.picMsgPic = New System.Windows.Forms.PictureBox()
        CType(Me.picMsgPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdBtn1
        '
        Me.cmdBtn1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBtn1.Location = New System.Drawing.Point(145, 105)
        Me.cmdBtn1.Name = "cmdBtn1"
        Me.cmdBtn1.Size = New System.Drawing.Size(77, 30)
        Me.cmdBtn1.TabIndex = 0
        Me.cmdBtn1.Text = "Ok"
        Me.cmdBtn1.UseVisualStyleBackColor = True
        Me.cmdBtn1.Visible = False
        '
        'cmdBtn2
        '
        Me.cmdBtn2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBtn2.Location = New System.Drawing.Point(228, 105)
        Me.cmdBtn2.Name = "cmdBtn2"
        Me.cmdBtn2.Size = New System.Drawing.Size(77, 30)
        Me.cmdBtn2.TabIndex = 1
        Me.cmdBtn2.Text = "Ok"
        Me.cmdBtn2.UseVisualStyleBackColor = True
        '
        'cmdBtn3
        '
        Me.cmdBtn3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBtn3.Location = New System.Drawing.Point(311, 105)
        Me.cmdBtn3.Name = "cmdBtn3"
        Me.cmdBtn3.Size = New System.Drawing.Size(77, 30)
        Me.cmdBtn3.TabIndex = 2
        Me.cmdBtn3.Text = "Ok"
        Me.cmdBtn3.UseVisualStyleBackColor = True
        Me.cmdBtn3.Visible = False
        '
        'lblMsgBox
        '
        Me.lblMsgBox.AutoSize = True
        Me.lblMsgBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBox.Location = New System.Drawing.Point(101, 9)
        Me.lblMsgBox.Name = "lblMsgBox"
        Me.lblMsgBox.Size = New System.Drawing.Size(58, 15)
        Me.lblMsgBox.TabIndex = 3
        Me.lblMsgBox.Text = "Message"
        Me.lblMsgBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDNShow
        '
        Me.chkDNShow.Location = New System.Drawing.Point(12, 82)
        Me.chkDNShow.Name = "chkDNShow"
        Me.chkDNShow.Size = New System.Drawing.Size(117, 53)
        Me.chkDNShow.TabIndex = 4
        Me.chkDNShow.Text = "Do Not Show this     Message Again"
        Me.chkDNShow.UseVisualStyleBackColor = True
        Me.chkDNShow.Visible = False
        '
        'picMsgPic
        '
        Me.picMsgPic.ErrorImage = CType(resources.GetObject("picMsgPic.ErrorImage"), System.Drawing.Image)
        Me.picMsgPic.Image = CType(resources.GetObject("picMsgPic.Image"), System.Drawing.Image)
        Me.picMsgPic.Location = New System.Drawing.Point(34, 28)
        Me.picMsgPic.Name = "picMsgPic"
        Me.picMsgPic.Size = New System.Drawing.Size(48, 48)
        Me.picMsgPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMsgPic.TabIndex = 5
        Me.picMsgPic.TabStop = False
        '
        'frmMsgBoxZenlaza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(390, 146)
        Me.Controls.Add(Me.picMsgPic)
        Me.Controls.Add(Me.chkDNShow)
        Me.Controls.Add(Me.lblMsgBox)
        Me.Controls.Add(Me.cmdBtn3)
        Me.Controls.Add(Me.cmdBtn2)
        Me.Controls.Add(Me.cmdBtn1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMsgBoxZenlaza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message"
        CType(Me.picMsgPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdBtn1 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn2 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn3 As System.Windows.Forms.Button
    Friend WithEvents lblMsgBox As System.Windows.Forms.Label
    Friend WithEvents chkDNShow As System.Windows.Forms.CheckBox
    Friend WithEvents picMsgPic As System.Windows.Forms.PictureBox
End Class
