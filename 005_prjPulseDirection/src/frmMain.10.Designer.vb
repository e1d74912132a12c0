Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents nupdnAF As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnAA As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtAC As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtAA As System.Windows.Forms.TextBox
    Friend WithEvents nupdnAC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnAD As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtAD As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents fraAM As System.Windows.Forms.GroupBox
    Friend WithEvents radAM3 As System.Windows.Forms.RadioButton
    Friend WithEvents radAM2 As System.Windows.Forms.RadioButton
    Friend WithEvents radAM1 As System.Windows.Forms.RadioButton
    Friend WithEvents radAM0 As System.Windows.Forms.RadioButton
    Friend WithEvents fraDevID As System.Windows.Forms.GroupBox
    Friend WithEvents lblPN As System.Windows.Forms.Label
    Friend WithEvents txtHWVer As System.Windows.Forms.TextBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents txtFWVer As System.Windows.Forms.TextBox
    Friend WithEvents txtPartno As System.Windows.Forms.TextBox
    Friend WithEvents lblHWVer As System.Windows.Forms.Label
    Friend WithEvents txtSerNo As System.Windows.Forms.TextBox
    Friend WithEvents lblFWVer As System.Windows.Forms.Label
    Friend WithEvents fraPWMft As System.Windows.Forms.GroupBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents txtCTLft As System.Windows.Forms.TextBox
    Friend WithEvents txtFRQft As System.Windows.Forms.TextBox
    Friend WithEvents txtPERft As System.Windows.Forms.TextBox
    Friend WithEvents txtMSKft As System.Windows.Forms.TextBox
    Friend WithEvents fraENCft As System.Windows.Forms.GroupBox
    Friend WithEvents ssbProgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDLstatus As System.Windows.Forms.Label
    Friend WithEvents fraRestore As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFindCom As System.Windows.Forms.Button
    Friend WithEvents radRestoPrev As System.Windows.Forms.RadioButton
    Friend WithEvents radRestoDef As System.Windows.Forms.RadioButton
    Friend WithEvents cmdRestore As System.Windows.Forms.Button
    Friend WithEvents txtDefaults As System.Windows.Forms.RichTextBox
End Class
