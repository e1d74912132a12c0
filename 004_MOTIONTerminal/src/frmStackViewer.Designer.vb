<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStackViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStackViewer))
        Me.lvStackViewer = New System.Windows.Forms.ListView()
        Me.cActive = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cAddr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cLevel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilStackViewer = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'lvStackViewer
        '
        Me.lvStackViewer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cActive, Me.cAddr, Me.cLevel})
        Me.lvStackViewer.FullRowSelect = True
        Me.lvStackViewer.GridLines = True
        Me.lvStackViewer.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvStackViewer.LabelWrap = False
        Me.lvStackViewer.Location = New System.Drawing.Point(1, 2)
        Me.lvStackViewer.Name = "lvStackViewer"
        Me.lvStackViewer.ShowItemToolTips = True
        Me.lvStackViewer.Size = New System.Drawing.Size(150, 261)
        Me.lvStackViewer.SmallImageList = Me.ilStackViewer
        Me.lvStackViewer.TabIndex = 7
        Me.lvStackViewer.UseCompatibleStateImageBehavior = False
        Me.lvStackViewer.View = System.Windows.Forms.View.Details
        '
        'cActive
        '
        Me.cActive.Text = "Active"
        Me.cActive.Width = 44
        '
        'cAddr
        '
        Me.cAddr.Text = "Line"
        Me.cAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cAddr.Width = 56
        '
        'cLevel
        '
        Me.cLevel.Text = "Level"
        Me.cLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cLevel.Width = 44
        '
        'ilStackViewer
        '
        Me.ilStackViewer.Images.Add(New Bitmap(16, 16)) ' blank placeholder: Mono cannot read or write an ImageListStreamer resource
        Me.ilStackViewer.TransparentColor = System.Drawing.Color.Transparent
        Me.ilStackViewer.Images.SetKeyName(0, "112_RightArrowLong_Blue_16x16_72.png")
        '
        'frmStackViewer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(153, 268)
        Me.Controls.Add(Me.lvStackViewer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStackViewer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "User Stack Viewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvStackViewer As System.Windows.Forms.ListView
    Friend WithEvents cLevel As System.Windows.Forms.ColumnHeader
    Friend WithEvents cAddr As System.Windows.Forms.ColumnHeader
    Friend WithEvents cActive As System.Windows.Forms.ColumnHeader
	Friend WithEvents ilStackViewer As System.Windows.Forms.ImageList
End Class
