<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVELLENO_Motors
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
    Me.lvMotors = New System.Windows.Forms.ListView()
    Me.c1 = New System.Windows.Forms.ColumnHeader()
    Me.c2 = New System.Windows.Forms.ColumnHeader()
    Me.c3 = New System.Windows.Forms.ColumnHeader()
    Me.c4 = New System.Windows.Forms.ColumnHeader()
    Me.c5 = New System.Windows.Forms.ColumnHeader()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.btnSet = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'lvMotors
    '
    Me.lvMotors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.c1, Me.c2, Me.c3, Me.c4, Me.c5})
    Me.lvMotors.FullRowSelect = True
    Me.lvMotors.GridLines = True
    Me.lvMotors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.lvMotors.Location = New System.Drawing.Point(0, 0)
    Me.lvMotors.Name = "lvMotors"
    Me.lvMotors.Size = New System.Drawing.Size(281, 118)
    Me.lvMotors.TabIndex = 0
    Me.lvMotors.UseCompatibleStateImageBehavior = False
    Me.lvMotors.View = System.Windows.Forms.View.Details
    '
    'c1
    '
    Me.c1.Text = "Size"
    Me.c1.Width = 75
    '
    'c2
    '
    Me.c2.Text = "Mask"
    Me.c2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.c2.Width = 43
    '
    'c3
    '
    Me.c3.Text = "Period"
    Me.c3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.c3.Width = 43
    '
    'c4
    '
    Me.c4.Text = "Freq"
    Me.c4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.c4.Width = 43
    '
    'c5
    '
    Me.c5.Text = "Ctl"
    Me.c5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.c5.Width = 43
    '
    'btnCancel
    '
    Me.btnCancel.Location = New System.Drawing.Point(196, 127)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(71, 23)
    Me.btnCancel.TabIndex = 8
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'btnSet
    '
    Me.btnSet.Enabled = False
    Me.btnSet.Location = New System.Drawing.Point(92, 127)
    Me.btnSet.Name = "btnSet"
    Me.btnSet.Size = New System.Drawing.Size(71, 23)
    Me.btnSet.TabIndex = 7
    Me.btnSet.Text = "Select"
    Me.btnSet.UseVisualStyleBackColor = True
    '
    'frmVELLENO_Motors
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(281, 159)
    Me.ControlBox = False
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnSet)
    Me.Controls.Add(Me.lvMotors)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Name = "frmVELLENO_Motors"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "VELLENO Motors"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lvMotors As System.Windows.Forms.ListView
  Friend WithEvents c1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents c2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents c3 As System.Windows.Forms.ColumnHeader
  Friend WithEvents c4 As System.Windows.Forms.ColumnHeader
  Friend WithEvents c5 As System.Windows.Forms.ColumnHeader
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnSet As System.Windows.Forms.Button
End Class
