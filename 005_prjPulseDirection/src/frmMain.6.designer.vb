Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tDelay As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents fraBasic As System.Windows.Forms.GroupBox
    Friend WithEvents lblHTb As System.Windows.Forms.Label
    Friend WithEvents lblHCb As System.Windows.Forms.Label
    Friend WithEvents lblRCb As System.Windows.Forms.Label
    Friend WithEvents lblMSELb As System.Windows.Forms.Label
    Friend WithEvents lblEAb As System.Windows.Forms.Label
    Friend WithEvents lblFMb As System.Windows.Forms.Label
    Friend WithEvents lblCMb As System.Windows.Forms.Label
    Friend WithEvents chkCI2b As System.Windows.Forms.CheckBox
    Friend WithEvents chkCI1b As System.Windows.Forms.CheckBox
    Friend WithEvents nupdnFEb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFEb As System.Windows.Forms.TextBox
    Friend WithEvents lblFEb As System.Windows.Forms.Label
    Friend WithEvents nupdnEAb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtEAb As System.Windows.Forms.TextBox
    Friend WithEvents nupdnFMb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFMb As System.Windows.Forms.TextBox
    Friend WithEvents nupdnCMb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCMb As System.Windows.Forms.TextBox
    Friend WithEvents nupdnHTb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtHTb As System.Windows.Forms.TextBox
    Friend WithEvents nupdnMSELb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMSELb As System.Windows.Forms.TextBox
    Friend WithEvents nupdnHCb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtHCb As System.Windows.Forms.TextBox
    Friend WithEvents nupdnRCb As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRCb As System.Windows.Forms.TextBox
End Class
