<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEdit))
        Me.tsmnu1mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu2mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu5mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu10mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu20mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu50mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu100mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu200mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu500mSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu1Sec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu2Sec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu5Sec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnu10Sec = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'tsmnu1mSec
        '
        Me.tsmnu1mSec.Name = "tsmnu1mSec"
        Me.tsmnu1mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu1mSec.Text = ".001 Sec"
        '
        'tsmnu2mSec
        '
        Me.tsmnu2mSec.Name = "tsmnu2mSec"
        Me.tsmnu2mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu2mSec.Text = ".002 Sec"
        '
        'tsmnu5mSec
        '
        Me.tsmnu5mSec.Name = "tsmnu5mSec"
        Me.tsmnu5mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu5mSec.Text = ".005 Sec"
        '
        'tsmnu10mSec
        '
        Me.tsmnu10mSec.Name = "tsmnu10mSec"
        Me.tsmnu10mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu10mSec.Text = ".01 Sec"
        '
        'tsmnu20mSec
        '
        Me.tsmnu20mSec.Name = "tsmnu20mSec"
        Me.tsmnu20mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu20mSec.Text = ".02 Sec"
        '
        'tsmnu50mSec
        '
        Me.tsmnu50mSec.Name = "tsmnu50mSec"
        Me.tsmnu50mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu50mSec.Text = ".05 Sec"
        '
        'tsmnu100mSec
        '
        Me.tsmnu100mSec.Name = "tsmnu100mSec"
        Me.tsmnu100mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu100mSec.Text = ".1 Sec"
        '
        'tsmnu200mSec
        '
        Me.tsmnu200mSec.Name = "tsmnu200mSec"
        Me.tsmnu200mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu200mSec.Text = ".2 Sec"
        '
        'tsmnu500mSec
        '
        Me.tsmnu500mSec.Name = "tsmnu500mSec"
        Me.tsmnu500mSec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu500mSec.Text = ".5 Sec"
        '
        'tsmnu1Sec
        '
        Me.tsmnu1Sec.Name = "tsmnu1Sec"
        Me.tsmnu1Sec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu1Sec.Text = "1 Sec"
        '
        'tsmnu2Sec
        '
        Me.tsmnu2Sec.Name = "tsmnu2Sec"
        Me.tsmnu2Sec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu2Sec.Text = "2 Sec"
        '
        'tsmnu5Sec
        '
        Me.tsmnu5Sec.Name = "tsmnu5Sec"
        Me.tsmnu5Sec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu5Sec.Text = "5 Sec"
        '
        'tsmnu10Sec
        '
        Me.tsmnu10Sec.Name = "tsmnu10Sec"
        Me.tsmnu10Sec.Size = New System.Drawing.Size(115, 22)
        Me.tsmnu10Sec.Text = "10 Sec"
        '
        'frmEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(292, 275)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsmnu1mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu2mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu5mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu10mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu20mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu50mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu100mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu200mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu500mSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu1Sec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu2Sec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu5Sec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnu10Sec As System.Windows.Forms.ToolStripMenuItem
End Class
