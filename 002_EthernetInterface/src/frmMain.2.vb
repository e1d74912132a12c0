' Holds the main form's shared state: process start settings, status flags, byte buffers, a fixed
' remote endpoint and two event-raising client sockets, along with the constructor and the
' disposal routine.
Imports System.Data.Odbc
Imports System.Text.ASCIIEncoding
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Convert


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private procLMDxP As New ProcessStartInfo
    Private procLMDxM As New ProcessStartInfo
    Private procLMDxA As New ProcessStartInfo
    Private procLMDxE As New ProcessStartInfo
    Private timer1_step As Integer = 0

    Private boo_val(8) As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 1025 bytes while ucRcvBuf holds 1024.
    ''' </summary>
    Dim ucRespData(1024) As Byte
    Dim strCaller As String = ""
    Dim blnFinishFormLoad As Boolean = False
    Dim iDbgWait As Int16 = 0

    Dim host As String = System.Net.Dns.GetHostName()

    ''' <summary>
    ''' Port 503 with the address given as a Long.
    ''' </summary>
    Dim l_EndPoint As New System.Net.IPEndPoint(3232243969L, 503)
    Dim l_LocalEP As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
    Dim ucRcvBuf(1023) As Byte

    ''' <summary>
    ''' WithEvents lets Handles clauses on this form bind to the socket's events.
    ''' </summary>
    Dim WithEvents csSock As New modEthernet.ClientSocket
    Dim WithEvents csDiscSock As New modEthernet.ClientSocket

    Private ToolTip1 As New ToolTip
    Dim blnHWisFound As Boolean = False
    Dim blnHWerChk As Boolean = False
    Dim blnIsBlockENETfirm As Boolean = False
    Dim blnIsBlockMOTfirm As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
