' Declares part of the main form class: the WithEvents fields for its controls, such as labels,
' text boxes, numeric up-downs, grouped radio buttons, tab pages, tool strip buttons and menu
' items, plus a few private image, timing and flag fields. Each field here is only a typed
' reference, so it is Nothing until something assigns it. The Imports bring serial port,
' threading, math and component model types into scope for this source file only, because Imports
' apply per file even when a class is split across files.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method of the class handle this control's events through a Handles clause.
    ''' Assigning another control to the field detaches those handlers from the old control and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents nupdnCB As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCB As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmdSC0 As System.Windows.Forms.Button
    ''' <summary>
    ''' A GroupBox is a container, so controls added to it move, hide and enable with it. Friend
    ''' makes this field and its neighbours reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents fraCAL As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCA2 As System.Windows.Forms.TextBox
    Friend WithEvents nupdnCA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCA As System.Windows.Forms.TextBox
    Friend WithEvents nupdnCT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnCA As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCT As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents nupdnCC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' The order in which the user sees the pages comes from the TabControl's TabPages collection,
    ''' not from the order in which these fields are declared.
    ''' </summary>
    Friend WithEvents TabConfigIO As System.Windows.Forms.TabControl
    Friend WithEvents tpgInputs As System.Windows.Forms.TabPage
    Friend WithEvents txtI6 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtI5 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtI4 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtI3 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtI2 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtI1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tpgOutputs As System.Windows.Forms.TabPage
    Friend WithEvents txtO2 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtO1 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nupdnEM As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' WinForms automatically unchecks sibling RadioButtons in the same parent container when
    ''' AutoCheck is on. So which exclusive group a radio button joins depends on its parent, not on
    ''' where it is declared.
    ''' </summary>
    Friend WithEvents fraES As System.Windows.Forms.GroupBox
    Friend WithEvents radES3 As System.Windows.Forms.RadioButton
    Friend WithEvents radES2 As System.Windows.Forms.RadioButton
    Friend WithEvents radES1 As System.Windows.Forms.RadioButton
    Friend WithEvents radES0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtEM As System.Windows.Forms.TextBox
    Friend WithEvents nupdnBD As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBD As System.Windows.Forms.TextBox
    Friend WithEvents fraQD As System.Windows.Forms.GroupBox
    Friend WithEvents radQDdis As System.Windows.Forms.RadioButton
    Friend WithEvents radQDenb As System.Windows.Forms.RadioButton
    Friend WithEvents fraPY As System.Windows.Forms.GroupBox
    Friend WithEvents radPYdis As System.Windows.Forms.RadioButton
    Friend WithEvents radPYenb As System.Windows.Forms.RadioButton
    Friend WithEvents fraDG As System.Windows.Forms.GroupBox
    Friend WithEvents radDGdis As System.Windows.Forms.RadioButton
    Friend WithEvents radDGenb As System.Windows.Forms.RadioButton
    Friend WithEvents fraCheckSum As System.Windows.Forms.GroupBox
    Friend WithEvents radCK2 As System.Windows.Forms.RadioButton
    Friend WithEvents radCK1 As System.Windows.Forms.RadioButton
    Friend WithEvents radCKoff As System.Windows.Forms.RadioButton
    Friend WithEvents fraContC As System.Windows.Forms.GroupBox
    Friend WithEvents radCntCaddy As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ToolStripButton and ToolStripMenuItem are components rather than controls. They belong to a
    ''' tool strip's or menu's Items collection instead of a form's Controls collection.
    ''' </summary>
    Friend WithEvents tbcmdInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbcmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUpgrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolBalloonType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSVdisabled As System.Windows.Forms.Label
    Friend WithEvents mnuReMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMotionControlInterface As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEthernInterface As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCANopenInterface As System.Windows.Forms.ToolStripMenuItem

#Region "Class Varibales"

    ''' <summary>
    ''' Image fields start as Nothing. An Image holds unmanaged GDI+ resources, so it can be
    ''' released with Dispose once it is no longer shown.
    ''' </summary>
    Private imgPortOpen As Image
    Private imgPortClosed As Image
    Private imgRedLED As Image
    Private imgGreenLED As Image
    Private imgBlankLED As Image

    ''' <summary>
    ''' Single fields default to 0 and hold about seven significant digits. For example, at 100000
    ''' the smallest representable step is 2^-7, about 0.0078, so growing elapsed values lose their
    ''' low digits.
    ''' </summary>
    Private sngEndElap As Single
    Private sngStartElap As Single
    Private sngTestElap As Single

    ''' <summary>
    ''' A String field starts as Nothing, not an empty string. Concatenation with &amp; treats
    ''' Nothing as empty, but calling an instance method on it throws NullReferenceException.
    ''' </summary>
    Private Garbage As String
    ''' <summary>
    ''' These Boolean flags start False and are instance state shared by every method of the form.
    ''' </summary>
    Private blnACK As Boolean
    Private blnParty As Boolean
    Private blnRecallOnSet As Boolean

#End Region

End Class
