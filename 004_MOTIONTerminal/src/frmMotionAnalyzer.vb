' Declares a Windows Forms form class holding its menu, label, text-box and up-down controls, plus
' private state fields such as flags, six Double values and two settings records. Every control is
' declared WithEvents, so Handles clauses anywhere in the class can bind to its events. The
' constructor must call InitializeComponent before any control field is used, because each one
' stays Nothing until that call. Dispose releases the components container first and then always
' hands off to the base form.
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMotionAnalyzer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. With WithEvents,
    ''' assigning a new object to the field moves any Handles-bound handlers onto that object.
    ''' </summary>
    Friend WithEvents lblStore As System.Windows.Forms.Label
    Friend WithEvents txtDFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblDF As System.Windows.Forms.Label
    Friend WithEvents txtAFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblAF As System.Windows.Forms.Label
    Friend WithEvents mnuMA As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVelVsPos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVelVsTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPosVsTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblVFUnits As System.Windows.Forms.Label
    Friend WithEvents mnuCts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRevs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDegs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDUnits As System.Windows.Forms.Label
    Friend WithEvents lblAUnits As System.Windows.Forms.Label
    Friend WithEvents lblDistUnits As System.Windows.Forms.Label
    Friend WithEvents lblVIUnits As System.Windows.Forms.Label
    Friend WithEvents lblVSUnits As System.Windows.Forms.Label
    Friend WithEvents lblVMUnits As System.Windows.Forms.Label
    Friend WithEvents nudDTweak As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudATweak As System.Windows.Forms.NumericUpDown
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThousands As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuColorize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuData As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMotor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStpAngle As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are a text box and a combo box hosted directly inside menu items, not ordinary form
    ''' controls.
    ''' </summary>
    Friend WithEvents txtStpAngle As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboStpsRev As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuRPM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEncLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEncEn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDrvType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLMD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLMM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCyriRio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtEncLines As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuChart As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCopyChart As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Starts as False, since no initializer is given.
    ''' </summary>
    Private bLoaded As Boolean
    ''' <summary>
    ''' All six Doubles share this one declaration and start at 0.
    ''' </summary>
    Private mctsA, mctsD, mctsVM, mctsVI, mctsVS, mctsP As Double
    ''' <summary>
    ''' Each As New creates its own instance, so MA_D_S and Dflt_MA_D_S never start out as the same
    ''' object.
    ''' </summary>
    Private MA_D_S As New StartUpModule.MA_DATA_SETTINGS
    Private Dflt_MA_D_S As New StartUpModule.MA_DATA_SETTINGS
    ''' <summary>
    ''' bSetting starts True, while bFilling and bDblTweak start False.
    ''' </summary>
    Private bSetting As Boolean = True
    Private bFilling As Boolean = False
    Private bDblTweak As Boolean = False
    ''' <summary>
    ''' Both references stay Nothing until something assigns a control to them, so code reading them
    ''' must allow for that.
    ''' </summary>
    Private SelectedText As System.Windows.Forms.TextBox
    Private SelectedNud As System.Windows.Forms.NumericUpDown
    Private bNotaNumber As Boolean
    ''' <summary>
    ''' Declaring with upper bound 20 gives 21 Integers, indexed 0 through 20, all starting at 0.
    ''' </summary>
    Private Msel(20) As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the container throws.
        Try
            ' AndAlso skips the Nothing check when disposing is False, and also avoids calling
            ' Dispose on a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
