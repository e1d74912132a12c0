' Holds the program-wide state that the forms read and write directly: database location, node
' input and output states, timer and status flags and info message strings, plus Win32
' declarations for sleeping, tick counting and registry access.
Imports Microsoft.VisualBasic
Imports System
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Threading.Thread
Imports prgCyriRioCANopenUtility.Form1
Imports prgCyriRioCANopenUtility.frmCyriRioCANopenIntLIGHT
Imports Microsoft.Win32

Module Module1
    ''' <summary>
    ''' Read once, when the module is first used, so a later change of the working directory does
    ''' not move this path; the file name is kept separately in strDBaseName.
    ''' </summary>
    Public strDBasePath As String = System.IO.Directory.GetCurrentDirectory().ToString()
    Public strDBaseName As String = "nodedata2.accdb"
    Public strInstDir As String
    Public SubD1 As Integer
    Public T0 As Integer
    Public T1 As Integer
    Public T2 As Integer
    Public T3 As Integer
    Public T4 As Integer
    Public IN1_State As Integer
    Public IN2_State As Integer
    Public IN3_State As Integer
    Public IN4_State As Integer
    Public OUT1_State As Integer
    Public OUT2_State As Integer
    Public OUT3_State As Integer
    Public OUT4_State As Integer
    Public OUT1_State_Prev As Integer
    Public OUT2_State_Prev As Integer
    Public OUT3_State_Prev As Integer
    Public OUT4_State_Prev As Integer

    Public Timer_F1 As Integer
    Public SetBackground As Integer
    Public LblTmp As String
    Public IO_Toggle As Integer
    Public Set_Timer As Integer
    Public bIdleStatus As Boolean
    Public bTimerStatus As Boolean

    Public iTimeout As Integer = 200

    Public bitmapWindow As String
    Public ComMGMessage As Integer
    Public Setup As Integer
    Public WndFormChange As String
    Public Traffic_Ctrl As Integer
    Public Record_Com_Data As Integer
    Public User_Start_Baud As String
    Public CanError As Boolean
    ''' <summary>
    ''' Starts at 0; the main window's FormClosed handler sets it to 1 at the same time as it stops
    ''' the simple screen's tDelay timer.
    ''' </summary>
    Public iTimed_Out As Integer = 0

    ' State machine vars (bits are set to indicate start/stop conditions plus delays)
    Public infoBCnt As Integer          ' ' Bit-7=1 for show BOX when done.' All states want start delay
    Public infoSmStart As Integer       ' ' Bit-7=1 for show BOX when done.' All states want start delay

    Public infoS As String              ' Info message strings
    Public infoB1 As String
    Public infoB2 As String
    Public infoB3 As String
    Public infoB4 As String
    Public infoB5 As String

    ''' <summary>
    ''' Blocks the calling thread for the given milliseconds, so on the UI thread no window messages
    ''' are handled meanwhile.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMiliseconds As Int32)
    ''' <summary>
    ''' Milliseconds since system start; read as a signed Int32, the value turns negative after
    ''' about 24.8 days of uptime and wraps after about 49.7 days.
    ''' </summary>
    Public Declare Function GetTickCount Lib "kernel32" () As Int32
    ''' <summary>
    ''' ANSI form of the registry call. It returns 0 on success, and phkResult must point to memory
    ''' that receives the opened key handle, which RegCloseKey later releases.
    ''' </summary>
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Int32, ByVal lpSubKey As String, ByVal ulOptions As Int32, ByVal samDesired As Int32, ByVal phkResult As IntPtr) As Integer
    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As IntPtr) As Integer

End Module
