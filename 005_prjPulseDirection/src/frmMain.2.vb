' Holds the form's launch descriptors, settings and tooltip, builds the designer controls in the
' constructor, and releases the designer component container on disposal.
Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.io.ports
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With As New on a list of names, each of the four variables gets its own separate
    ''' ProcessStartInfo instance.
    ''' </summary>
    Private procLMDxP, procLMDxM, procLMDxA, procLMDxE As New ProcessStartInfo

    Private strAppName As String = ""
    Private strCkSumVal As String = ""
    Private blnAskPWRcycle As Boolean = False
    Private clrVerifyCOL As Drawing.Color = System.Drawing.Color.Blue
    Private strDefaultAStooltip As String = ""
    Dim tooltip1 As New ToolTip

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
