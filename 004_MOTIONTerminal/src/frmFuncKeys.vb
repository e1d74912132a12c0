' Declares the fields of a Windows Forms dialog for editing the F5 through F9 function keys, each
' with a caption text box and a contents text box. Context-menu items give undo, redo, cut, copy,
' paste and select-all in separate variants for the caption and contents boxes, alongside clear
' and copy-all commands. Private fields hold state such as a changed flag, group data, a
' two-dimensional string table, tree-node selection and button counts. Dispose releases the
' designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFuncKeys
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a control to one attaches any
    ''' Handles clauses written for that field.
    ''' </summary>
    Friend WithEvents selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrGrp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrCaption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cpyall As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Caption and contents boxes come in matched pairs, one pair for each key from F5 to F9.
    ''' </summary>
    Friend WithEvents txtF9Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF8Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF7Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF6Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF5Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF9Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF8Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF7Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF6Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF5Contents As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ckbKeepPrev As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These edit commands come in pairs, with Cap items and Cont items for the two kinds of text
    ''' box.
    ''' </summary>
    Friend WithEvents undoCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents undoCont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents redoCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents redoCont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cutCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cutCont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copyCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copyCont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pasteCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pasteCont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents selallCapt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents selallCont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents term As ToolStripMenuItem
    Friend WithEvents note As ToolStripMenuItem

    Private bFunc_Changed As Boolean
    Private iGrp As Integer
    Private strGrpName() As String
    ''' <summary>
    ''' Starting as an empty array with zero length in both dimensions means strFunc is never
    ''' Nothing, and its length checks return zero before any data is loaded.
    ''' </summary>
    Private strFunc(,) As String = New String(-1, -1) {}

    Private bLoaded As Boolean
    Private bMore_Less As Boolean
    Private bFuncTreeLoaded As Boolean
    Private nodFunc As TreeNode
    Private strSelectedKey As String
    Private iSelectedFKey As Integer

    Private iWinCT As Integer = 0
    Private iButtonCt As Integer
    Private iButtons() As Integer
    Private iBtnGrpCt As Integer
    Private iBtnGrp As Integer
    Private iFunc_Index As Integer

    ''' <summary>
    ''' InitializeComponent runs first so the control fields are set before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
