' Combines a serial port, SerPort, with a rich text box, rtfTerm, into a terminal control. Bytes
' from the port, or bytes the host passes through Disp, are written into the box by WriteDisp,
' which acts on control characters and ESC [ commands and keeps the write position in TP.
' Keystrokes in the box go out through the port. AutoProcess picks the routing: values 1 and 3
' send keys to the port, and values 2 and 3 display received data. Keys that are not sent are
' raised as KeyDown and KeyPress, and received data is reported through OnComm only in mode 0.
' Opening the port starts PollPort, a background thread that calls SerPort_DataReceived, which
' reaches the control's thread only through Disp.
Imports System.IO.Ports
Imports System.Text
Imports System.Runtime.InteropServices
Public Class SerComm
    '                Name        Value               Meaning
    '
    ' The colors constants can be used anywhere you need to specify a color value.
    ' ------------------------------------------------------------------------------
    Public Const vbBlack = &H0&             ' Black
    ''' <summary>
    ''' Colors are packed as &amp;HBBGGRR, with blue in the high byte and red in the low byte, so
    ''' vbRed, &amp;H80, is red 128 and vbBlue, &amp;H800000, is blue 128. ConvertColor builds the
    ''' same colors from the indexes 0 to 15.
    ''' </summary>
    Public Const vbBlue = &H800000&         ' Blue
    Public Const vbGreen = &H8000&          ' Green
    Public Const vbCyan = &H808000&         ' Cyan
    Public Const vbRed = &H80&              ' Red
    Public Const vbMagenta = &H800080&      ' Magenta
    Public Const vbBrown = &H8080&          ' Brown
    Public Const vbLGray = &HC0C0C0&        ' Light Gray
    Public Const vbGray = &H808080&         ' Gray
    Public Const vbLBlue = &HFF0000&        ' Light Blue
    Public Const vbLGreen = &HFF00&         ' Light Green 
    Public Const vbLCyan = &HFFFF00&        ' Light Cyan
    Public Const vbLRed = &HFF&             ' Light Red
    Public Const vbLMagenta = &HFF00FF&     ' Light Magenta
    Public Const vbYellow = &HFFFF&         ' Yellow
    Public Const vbWhite = &HFFFFFF&        ' White

    ' These are the ASCII control characters with equivalent VB constants 
    Public Const CTRL_A = &H1
    ''' <summary>
    ''' Several names share one code: SOH and CTRL_A are both 1, ETX and CTRL_C are both 3, and ENQ
    ''' and CTRL_E are both 5.
    ''' </summary>
    Public Const SOH = &H1             ' Start of heading character and Control-A
    Public Const STX = &H2             ' Start of text character
    Public Const CTRL_C = &H3
    Public Const ETX = &H3             ' End of text character
    Public Const EOT = &H4             ' End of transmission character
    Public Const ENQ = &H5             ' Enquiry character
    Public Const CTRL_E = &H5
    Public Const ACK = &H6             ' Acknowledge character
    Public Const BEL = &H7             ' Bell
    Public Const BCKSPC = &H8          ' Backspace
    Public Const TABCHR = &H9          ' Horizontal Tab
    Public Const LF = &HA              ' Line feed
    Public Const FORMFEED = &HC        ' Form feed
    Public Const CR = &HD              ' Carriage return
    Public Const DLE = &H10            ' Data link escape character
    ''' <summary>
    ''' XON and XOFF are the software flow-control characters DC1 and DC3.
    ''' </summary>
    Public Const XON = &H11
    Public Const XOFF = &H13
    Public Const NAK = &H15            ' Negative acknowledge
    Public Const ESCCHR = &H1B         ' Escape char code
    Public Const QUOTE = &H22

    ''' <summary>
    ''' Printable ASCII codes, named after their characters rather than a meaning. WriteDisp uses
    ''' L_M to recognise the m terminator of ESC [ m.
    ''' </summary>
    Public Const ZERO = &H30           '0
    Public Const NINE = &H39           '9
    Public Const Com_AT = &H40         '@
    Public Const CAROT = &H5E          '^
    Public Const U_LINE = &H5F         '_
    Public Const CAP_ON = &H63         'c
    Public Const L_D = &H64            'd
    Public Const F_KEY = &H66          'f
    Public Const L_M = &H6D            'm
    Public Const CAP_OFF = &H6F        'o
    Public Const L_P = &H70            'p
    Public Const L_R = &H72            'r
    Public Const L_T = &H74            't

    ' These are CommEvent constants
    Public Const DATA_RECEIVED = 0
    ''' <summary>
    ''' These are OnComm's first argument: DataReceived raises 0, PinChanged raises 1 and
    ''' ErrorReceived raises 2. A failed port operation raises 3, with Err.Number or COMM_EOT as the
    ''' second argument.
    ''' </summary>
    Public Const PIN_CHANGED = 1
    Public Const ERROR_RECEIVED = 2
    Public Const COMM_ERROR = 3

    ' These are CommEventType constants
    Public Const COMM_EOT = 512    ' End of transmission

    Public Const OPEN_ERROR = 1024

    ' CommPort value of a control that has no port yet
    Public Enum COMportConst
        ''' <summary>
        ''' Setting CommPort to 0 stores the 0 but leaves SerPort.PortName as it was, because only
        ''' positive values rename the port.
        ''' </summary>
        COM_None = 0
    End Enum

    ' OnComm's event codes under their message names; nothing raises MSRsent or MSRtimeout
    Public Enum CommMSRconst
        MSRreceive = DATA_RECEIVED
        MSRsent = 4
        MSRtimeout = 5
        MSRerror = COMM_ERROR
    End Enum
    
    Private utf8 As New UTF8Encoding
    Private ascii As New ASCIIEncoding
    Private strScrollText As String
    ''' <summary>
    ''' Line limit of the terminal text: once the box holds this many lines, each received LF
    ''' removes the top line. The ScrollRows setter keeps the value between 10 and 5000.
    ''' </summary>
    Private iScrollRows As Integer = 5000
    Private _bTerminalVisible As Boolean
    Private strPortName As String
    ''' <summary>
    ''' The number given to CommPort. It is returned as is, even when it is 0 or negative and so was
    ''' never applied to the port.
    ''' </summary>
    Private iSerPort As Integer
    Private _BackColor As Integer
    Private _ForeColor As Integer
    Private _colors() As Array
    ''' <summary>
    ''' AutoProcess mode, 0 to 3. Values 1 and 3 send typed keys to the port, and values 2 and 3
    ''' display received bytes in the box.
    ''' </summary>
    Private _iAutoProcess As Integer
    Private lCursorRow, lCursorCol As Long
    ''' <summary>
    ''' The last string given to Settings. Its getter returns it unchanged, whether or not each of
    ''' its fields was applied to SerPort.
    ''' </summary>
    Private strSettings As String = "9600,n,8,1"
    ''' <summary>
    ''' One-based positions of the first four commas in Settings. Each is 0 when InStr finds no
    ''' further comma.
    ''' </summary>
    Private iComma(3) As Integer
    Private strVal As String
    ''' <summary>
    ''' Tab stop width that WriteDisp uses as the Mod divisor for TAB. It is 0 until TabSize is set.
    ''' </summary>
    Private iTabSize As Integer

    <StructLayout(LayoutKind.Sequential)> _
    Structure CURPOS
        ''' <summary>
        ''' Zero-based line index in the rich text box, in the form GetFirstCharIndexFromLine takes.
        ''' </summary>
        Dim RowNo As Integer
        ''' <summary>
        ''' Zero-based offset from the first character of that line.
        ''' </summary>
        Dim ColNo As Integer
    End Structure

    ''' <summary>
    ''' TP is where WriteDisp writes, and it is what CursorRow and CursorColumn report. SP is the
    ''' position saved by ESC [ s and restored by ESC [ u. SSP and SEP record the start and end of a
    ''' selection made with the mouse or with shifted navigation keys.
    ''' </summary>
    Private SSP, SEP, SP, TP As CURPOS
    ''' <summary>
    ''' Printable text that WriteDisp gathers and InsertChars inserts in one step.
    ''' </summary>
    Private strChars As String
    ''' <summary>
    ''' bESC_Seq is True from an ESC until a command letter, or any character that cannot belong to
    ''' a command, ends it.
    ''' </summary>
    Private bESC_Seq, bESC_Rdy As Boolean
    ''' <summary>
    ''' The command text so far. It begins with the ESC character itself at position 1 and '[' at
    ''' position 2, so parameters start at position 3.
    ''' </summary>
    Private strESC_Cmd As String
    ''' <summary>
    ''' Filled by FindSemi: element 0 is 0, and elements 1 onward hold the one-based positions of
    ''' the command's semicolons.
    ''' </summary>
    Private iSemi() As Integer

    Private strFontName As String
    Private sFontSize As Single
    Private iFontStyle As Integer
    Private bFontBold As Boolean
    Private bFontItalic As Boolean
    Private bFontUnderLine As Boolean
    Private SF As System.Drawing.Font
    Private FS As Drawing.FontStyle
    Private SFS As Drawing.FontStyle
    ''' <summary>
    ''' Declared without a type, so this field is an Object. It holds the FontStyle bits set by ESC
    ''' [ m and keeps them from one command, and one WriteDisp call, to the next.
    ''' </summary>
    Private iSelectedFontStyle = FontStyle.Regular

    Private iCursorType As Integer
    ''' <summary>
    ''' Size of the letter X in the box's font. It is measured again when the font changes and gives
    ''' the caret its height and width.
    ''' </summary>
    Private Block As Size

    Private strDispMsg As String
    Private _bWordWrap As Boolean

    Public Enum VELLENO_AUTOPROCESS
        NONE = 0
        SERIAL = 1
        KEYBOARD = 2
        BOTH = 3
    End Enum

    Public Enum VELLENO_COLOR
        VELLENO_BLACK = 0
        VELLENO_BLUE = 1
        VELLENO_GREEN = 2
        VELLENO_CYAN = 3
        VELLENO_RED = 4
        VELLENO_MAGENTA = 5
        VELLENO_YELLOW = 6
        VELLENO_WHITE = 7
        VELLENO_GRAY = 8
        VELLENO_LTBLUE = 9
        VELLENO_LTGREEN = 10
        VELLENO_LTCYAN = 11
        VELLENO_LTRED = 12
        VELLENO_LTMAGENTA = 13
        VELLENO_LTYELLOW = 14
        VELLENO_BRTWHITE = 15
    End Enum

    ''' <summary>
    ''' Lets CursorRow and CursorColumn run ReadPos asynchronously. True asks for the row and False
    ''' for the column.
    ''' </summary>
    Delegate Function ReadPosDelegate(ByVal rowcol As Boolean) As Integer


    ''' <summary>
    ''' Starts with no escape command in progress, no pending text, and the saved position SP at row
    ''' 0, column 0. The font size of 8 holds only until Load copies the box's actual font into the
    ''' font fields.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        bESC_Seq = False
        bESC_Rdy = False
        strESC_Cmd = ""
        strChars = ""
        SP.ColNo = 0
        SP.RowNo = 0
        sFontSize = 8
        strDispMsg = ""
    End Sub


    <System.ComponentModel.Description("Gets or Sets the Terminal Window Appearance - Flat or 3D")> _
     <System.ComponentModel.DefaultValue(1)> _
    Public Property Appearance() As Boolean
        Get
            ' True for any border other than None, while setting True always chooses Fixed3D.
            Return rtfTerm.BorderStyle <> BorderStyle.None

        End Get
        Set(ByVal value As Boolean)
            If value Then
                rtfTerm.BorderStyle = BorderStyle.Fixed3D
            Else
                rtfTerm.BorderStyle = BorderStyle.None

            End If
        End Set

    End Property

    <System.ComponentModel.Description("Gets or Sets the Autoprocess Property: " & vbNewLine & " 1 = Key Board, 2 = Comm., 3 = Both")> _
      <System.ComponentModel.DefaultValue(VELLENO_AUTOPROCESS.BOTH)> _
    Public Property AutoProcess() As Integer
        Get
            Return _iAutoProcess
        End Get
        Set(ByVal _value As Integer)
            ' Values outside 0 to 3 are ignored, and the previous mode stays.
            If _value >= 0 And _value <= 3 Then _iAutoProcess = _value
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Port for Serial Communications")> _
    <System.ComponentModel.DefaultValue(1)> _
   Public Property CommPort() As Integer
        Get
            Return iSerPort
        End Get
        Set(ByVal _value As Integer)
            ' The number is stored even when it is not positive. For a positive value the port
            ' name is Com followed by the number, so 3 gives Com3. SerialPort refuses a new
            ' PortName while the port is open.
            iSerPort = _value
            If _value > 0 Then
                strPortName = "Com" & Format(iSerPort, "")
                SerPort.PortName = strPortName
            End If
        End Set
    End Property
    <System.ComponentModel.Description("Sets the Context Menu")> _
    Overrides Property ContextMenuStrip() As ContextMenuStrip
        Get
            Return rtfTerm.ContextMenuStrip
        End Get
        Set(ByVal value As ContextMenuStrip)
            ' Nothing is ignored, so a menu already given to the box stays in place.
            If Not IsNothing(value) Then
                rtfTerm.ContextMenuStrip = value
            End If
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Terminal Window BackGround Color")> _
  <System.ComponentModel.DefaultValue(vbWhite)> _
    Public Property ctlBackColor() As Integer
        Get
            Return rtfTerm.BackColor.ToArgb
        End Get
        Set(ByVal value As Integer)
            _BackColor = value
            ' FromArgb(Integer) reads the value as &HAARRGGBB, and the outer FromArgb replaces its
            ' alpha byte with &HFF. The getter returns ToArgb with the alpha included, so setting
            ' &HFFFFFF reads back as &HFFFFFFFF, which is -1.
            rtfTerm.BackColor = Drawing.Color.FromArgb(&HFF, Drawing.Color.FromArgb(_BackColor))
        End Set
    End Property

    <System.ComponentModel.Description("Gets or Sets the Terminal Window ForeGround Color")> _
    <System.ComponentModel.DefaultValue(vbBlack)> _
    Public Property ctlForeColor() As Integer
        Get
            Return rtfTerm.ForeColor.ToArgb
        End Get
        Set(ByVal value As Integer)
            _ForeColor = value
            ' Same conversion as ctlBackColor: the alpha is forced to &HFF, so setting 0 reads
            ' back as &HFF000000.
            rtfTerm.ForeColor = Drawing.Color.FromArgb(&HFF, Drawing.Color.FromArgb(_ForeColor))
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Text in the Terminal Window")> _
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Browsable(False)> _
    Public Property ctlText() As String
        Get
            Return rtfTerm.Text
        End Get
        Set(ByVal value As String)
            ' Replacing the text leaves TP unchanged, so the next WriteDisp looks for the old row
            ' and column in the new text.
            rtfTerm.Text = value
        End Set

    End Property
    ' This is just remembering the column location of the cursor.
    <System.ComponentModel.Browsable(False)> _
    Public Property CursorColumn() As Long
        Get
            ' Both branches return TP's column, the position WriteDisp last wrote at, not the
            ' box's own caret. Off the control's thread, ReadPos runs through the delegate's
            ' BeginInvoke, and EndInvoke returns its value once the call has completed.
            If Me.InvokeRequired Then

                Dim CursorColumnDelegate As New ReadPosDelegate(AddressOf ReadPos)

                Dim asyncRes As IAsyncResult = CursorColumnDelegate.BeginInvoke(False, Nothing, Nothing)

                ' Poll until complete!
                While Not asyncRes.IsCompleted
                    Application.DoEvents()
                End While
                Return CursorColumnDelegate.EndInvoke(asyncRes)
            Else
                Return ReadPos(False) ' Column

            End If

        End Get
        Set(ByVal value As Long)
            ' The row is kept from TP and the column is replaced. SetCursor then moves the caret
            ' there, and the next WriteDisp writes from this position.
            TP.RowNo = ReadPos(True)
            TP.ColNo = CInt(value)
            SetCursor(TP)
        End Set
    End Property
    ' This is just remembering the row location of the cursor.

    <System.ComponentModel.Browsable(False)> _
    Public Property CursorRow() As Long
        Get
            ' Works like CursorColumn, with True selecting TP's row.
            If Me.InvokeRequired Then

                Dim CursorRowDelegate As New ReadPosDelegate(AddressOf ReadPos)

                Dim asyncRes As IAsyncResult = CursorRowDelegate.BeginInvoke(True, Nothing, Nothing)

                ' Poll until complete!
                While Not asyncRes.IsCompleted
                    Application.DoEvents()
                End While
                Return CursorRowDelegate.EndInvoke(asyncRes)

            Else
                Return ReadPos(True) ' Row
            End If

        End Get
        Set(ByVal value As Long)
            ' The column is kept from TP and the row is replaced. If the row is past the last
            ' line, SetCursor leaves the caret where it is, but TP still holds the new row.
            TP.ColNo = ReadPos(False)
            TP.RowNo = CInt(value)
            SetCursor(TP)
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Cursor Type")> _
    <System.ComponentModel.DefaultValue(0)> _
    Public Property CursorType() As Integer
        Get
            Return iCursorType

        End Get
        Set(ByVal value As Integer)
            ' Any nonzero type gives the wide caret. Block is measured again first, so the caret
            ' matches the current font.
            iCursorType = value
            Block = TextRenderer.MeasureText("X", rtfTerm.Font)
            ShowNewCaret()

        End Set
    End Property

    Delegate Sub DispDelegate(ByVal bytMsg() As Byte)
    <System.ComponentModel.Browsable(False)> _
    Public WriteOnly Property Disp() As Byte()


        Set(ByVal bytMsg() As Byte)
            ' Off the control's thread, BeginInvoke queues WriteDisp on the control's thread and
            ' the setter returns at once, so buffers are written in the order they were set. On
            ' the control's thread, WriteDisp finishes before the setter returns.
            Dim D As New DispDelegate(AddressOf WriteDisp)
            If Me.InvokeRequired Then
                Me.BeginInvoke(D, New Object() {bytMsg})
            Else
                WriteDisp(bytMsg)
            End If
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the state of the Data Terminal Ready Line")> _
  <System.ComponentModel.DefaultValue(False)> _
    Public Property DTREnable() As Boolean
        Get
            Return SerPort.DtrEnable

        End Get
        Set(ByVal value As Boolean)
            SerPort.DtrEnable = value

        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the state of the Terminal Font BOLD Setting")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property FontBold() As Boolean
        Get
            ' The getter reads the box's font, while the setter works from the font fields that
            ' Load fills.
            Return rtfTerm.Font.Bold

        End Get
        Set(ByVal value As Boolean)
            bFontBold = value
            ' The Bold bit is cleared before it is added, so setting True twice does not add it
            ' twice. With iFontStyle at 2 (Italic), True gives 2 And Not 1 = 2, then 3, which is
            ' Bold plus Italic.
            iFontStyle = iFontStyle And (Not FontStyle.Bold)
            If value = True Then iFontStyle += FontStyle.Bold
            FS = iFontStyle
            rtfTerm.Font = New Font(strFontName, sFontSize, FS)
            Block = TextRenderer.MeasureText("X", rtfTerm.Font)
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the state of the Terminal Font ITALIC Setting")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property FontItalic() As Boolean
        Get
            Return rtfTerm.Font.Italic

        End Get
        Set(ByVal value As Boolean)
            bFontItalic = value
            ' Same bit handling as FontBold, for Italic (value 2): an iFontStyle of 1 (Bold) set
            ' to True becomes 3.
            iFontStyle = iFontStyle And (Not FontStyle.Italic)
            If value = True Then iFontStyle += FontStyle.Italic
            FS = iFontStyle
            rtfTerm.Font = New Font(strFontName, sFontSize, FS)
            Block = TextRenderer.MeasureText("X", rtfTerm.Font)
        End Set
    End Property

    <System.ComponentModel.Description("Gets or Sets the Terminal Window Font SIZE Setting")> _
     <System.ComponentModel.DefaultValue(8)> _
   Public Property FontSize() As Single
        Get
            Return rtfTerm.Font.Size
        End Get

        Set(ByVal value As Single)
            ' sFontSize is assigned before the Font is built, so it keeps even a size the Font
            ' constructor rejects, such as 0. In that case the exception is swallowed and the box
            ' keeps its old font.
            Try
                sFontSize = value
                ' This Font is built without a style argument, so the box shows the regular style
                ' while iFontStyle keeps its bits until the next FontBold or FontItalic set.
                rtfTerm.Font = New Font(strFontName, value)
                rtfTerm.Refresh()
                Block = TextRenderer.MeasureText("X", rtfTerm.Font)
            Catch ex As Exception
            End Try

        End Set
    End Property


    <System.ComponentModel.Description("Gets the Terminal Font Name Setting")> _
    <System.ComponentModel.DefaultValue("Lucida Console")> _
    Public Property FontName() As String
        Get
            Return rtfTerm.Font.Name

        End Get
        Set(ByVal value As String)
            ' As in FontSize, the field is set before the Font is built, the font has no style,
            ' and failures are swallowed. Block is not measured again here.
            Try
                strFontName = value
                rtfTerm.Font = New Font(strFontName, sFontSize)
                rtfTerm.Refresh()
            Catch ex As Exception
            End Try

        End Set
    End Property
    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Gets the Serial Communication's Number of Characters in the Input Buffer")> _
    Public ReadOnly Property InBufferCount() As Long
        Get
            Return SerPort.BytesToRead

        End Get

    End Property
    <System.ComponentModel.DefaultValue(2048)> _
   <System.ComponentModel.Description("Gets or Sets the Serial Communication's Input Buffer Size")> _
   Public Property InBufferSize() As Long
        Get

            Return SerPort.ReadBufferSize

        End Get
        Set(ByVal value As Long)

            ' SerialPort accepts a new buffer size only while the port is closed and only above
            ' zero, and CInt overflows above Integer's range. Any of these failures is reported as
            ' OnComm(COMM_ERROR, Err.Number) instead of being thrown.
            Try

                SerPort.ReadBufferSize = CInt(value)

            Catch ex As Exception
                RaiseEvent OnComm(COMM_ERROR, Err.Number)

            End Try

        End Set
    End Property
    <System.ComponentModel.Description("Gets the Characters in the Serial Communication's Input Buffer")> _
   <System.ComponentModel.DefaultValue(0)> _
  <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Input() As Byte()
        Get
            ' The array is sized from BytesToRead at this moment. With nothing waiting, the bound
            ' is -1 and the array is empty. Bytes that arrive after the count stay in the port for
            ' the next read, which is what Disp = Input in SerPort_DataReceived relies on.
            Dim b(SerPort.BytesToRead - 1) As Byte
            SerPort.Read(b, 0, b.Length)
            Return b
        End Get
       
    End Property
    <System.ComponentModel.Description("Gets a Line of Characters from the Serial Communication's Buffer")> _
     <System.ComponentModel.DefaultValue("")> _
     <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property LineInput() As String
        Get
            Dim s As String
            Try
                ' ReadLine waits for SerPort.NewLine for up to RTimeOut. With the default of -1 it
                ' waits indefinitely, so no timeout reaches the Catch.
                s = SerPort.ReadLine()
            Catch ex As TimeoutException
                ' On a timeout, any partial line is returned without its ending, or an empty
                ' string when nothing is waiting, and OnComm reports COMM_ERROR with COMM_EOT. The
                ' Integer count converts to True when it is nonzero.
                If SerPort.BytesToRead Then
                    s = SerPort.ReadExisting()
                Else
                    s = ""
                End If
                RaiseEvent OnComm(COMM_ERROR, COMM_EOT)

            End Try
            Return s

        End Get

    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Gets and Sets the Selection Length")> _
    <System.ComponentModel.DefaultValue(0)> _
    Public Property SelLength() As Integer
        Get
            Return rtfTerm.SelectionLength
        End Get
        Set(ByVal value As Integer)
            rtfTerm.SelectionLength = value
        End Set
    End Property
    <System.ComponentModel.Description("Gets and Sets the Selection Start")> _
   <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DefaultValue(0)> _
    Public Property SelStart() As Integer
        Get
            Return rtfTerm.SelectionStart
        End Get
        Set(ByVal value As Integer)
            rtfTerm.SelectionStart = value
        End Set
    End Property
    <System.ComponentModel.Description("Gets the Selected Text")> _
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DefaultValue("")> _
    Public ReadOnly Property SelText() As String
        Get
            Return rtfTerm.SelectedText
        End Get
    End Property
    <System.ComponentModel.Description("Gets or Sets the Serial Communication's Output Buffer Size")> _
    <System.ComponentModel.DefaultValue(2048)> _
    Public Property OutBufferSize() As Long
        Get
            Return SerPort.WriteBufferSize

        End Get
        Set(ByVal value As Long)

            ' Unlike InBufferSize, a value SerialPort rejects, such as one set while the port is
            ' open, is thrown to the caller.
            SerPort.WriteBufferSize = CInt(value)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Sends Characters to the Serial Communication's Output Buffer")> _
    <System.ComponentModel.DefaultValue("")> _
    Public WriteOnly Property Output() As String
        Set(ByVal s As String)
            ' Dim b(n) gives n + 1 elements, and only the first n are filled and written. Each
            ' character becomes its Asc code in the system code page, so "AT" & vbCr writes 65, 84
            ' and 13, and an empty string writes nothing.
            Dim b(s.Length) As Byte
            For i As Integer = 1 To s.Length
                b(i - 1) = Asc(Mid(s, i, 1))
            Next
            SerPort.Write(b, 0, b.GetLength(0) - 1)
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Gets or Sets the state of the Serial Communication's Port Open Setting")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property PortOpen() As Boolean
        Get
            Return SerPort.IsOpen

        End Get
        Set(ByVal value As Boolean)

            ' Each successful Open starts one new poller. If Open throws, for example for a
            ' missing or busy port or one already open, no thread starts and the error becomes
            ' OnComm(COMM_ERROR, Err.Number).
            Try
                If value Then
                    SerPort.Open()
                    ' Mono never raises DataReceived, so a thread runs its handler as bytes arrive.
                    Dim t As New Threading.Thread(AddressOf PollPort)
                    t.IsBackground = True
                    t.Start()
                Else
                    SyncLock SerPort ' not while the poller asks the port
                        SerPort.Close()
                    End SyncLock
                End If

            Catch ex As Exception

                RaiseEvent OnComm(COMM_ERROR, Err.Number)

            End Try
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Receive Timeout Setting - -1 or >0")> _
    <System.ComponentModel.DefaultValue(-1)> _
    Public Property RTimeOut() As Integer
        Get
            Return SerPort.ReadTimeout

        End Get
        Set(ByVal value As Integer)
            ' Only -1, SerialPort's infinite timeout, or a positive number of milliseconds is
            ' applied. 0 and other negative values leave the timeout unchanged, and LineInput's
            ' timeout handling depends on this value.
            If value > 0 Or value = -1 Then SerPort.ReadTimeout = value

        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the state of the Ready To Send Line")> _
   <System.ComponentModel.DefaultValue(False)> _
    Public Property RTSEnable() As Boolean
        Get
            Return SerPort.RtsEnable

        End Get
        Set(ByVal value As Boolean)
            SerPort.RtsEnable = value

        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets Scrollbar Settings")> _
   <System.ComponentModel.DefaultValue(3)> _
    Public Property ScrollBars() As Integer
        Get
            ' Only the low two bits come back, so Both gives 3, and the forced values such as
            ' ForcedBoth, which is 19, also read back as 3.
            Return rtfTerm.ScrollBars And 3
        End Get
        Set(ByVal value As Integer)
            rtfTerm.ScrollBars = value
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Size of the Scroll Back Buffer - 10 to 5000.")> _
  <System.ComponentModel.DefaultValue(5000)> _
    Public Property ScrollRows() As Integer
        Get
            Return iScrollRows
        End Get
        Set(ByVal value As Integer)
            ' Values outside 10 to 5000 are ignored, and the field keeps its default, 5000, until a
            ' valid value is set.
            If value <= 5000 And value >= 10 Then iScrollRows = value
        End Set
    End Property
    <System.ComponentModel.Description("Gets or Sets the Serial Communication's Settings")> _
    <System.ComponentModel.DefaultValue("9600,n,8,1")> _
    Public Property Settings() As String
        Get
            Return strSettings
        End Get
        Set(ByVal value As String)
            ' The string is stored as given and then read one field at a time between commas. Each
            ' step runs only when the comma after its field exists, so a setting with no comma
            ' changes nothing on the port.
            strSettings = value
            iComma(0) = InStr(1, strSettings, ",")
            If iComma(0) Then

                ' Only the listed rates are applied, and any other text, such as 57600, leaves
                ' BaudRate as it was. With the default 9600,n,8,1 the first comma is at 5, so the
                ' rate text is 9600.
                Select Case Mid(strSettings, 1, iComma(0) - 1)
                    Case "4800"
                        SerPort.BaudRate = 4800

                    Case "9600"
                        SerPort.BaudRate = 9600

                    Case "19200"
                        SerPort.BaudRate = 19200

                    Case "38400"
                        SerPort.BaudRate = 38400

                    Case "115200"
                        SerPort.BaudRate = 115200

                    Case "250000"
                        SerPort.BaudRate = 250000

                    Case "500000"
                        SerPort.BaudRate = 500000
                End Select

                iComma(1) = InStr(iComma(0) + 1, strSettings, ",")
                If iComma(1) Then
                    ' The single character after the first comma is compared exactly as written.
                    ' Under binary text comparison, the lowercase n of the default string matches
                    ' none of N, E and O, and Parity is left unchanged.
                    strVal = Mid(strSettings, iComma(0) + 1, 1)
                    Select Case strVal
                        Case "N"
                            SerPort.Parity = Parity.None

                        Case "E"
                            SerPort.Parity = Parity.Even

                        Case "O"
                            SerPort.Parity = Parity.Odd

                    End Select
                    iComma(2) = InStr(iComma(1) + 1, strSettings, ",")

                    If iComma(2) Then
                        ' The data-bits field itself is not read: any third field that is followed
                        ' by a comma sets 8.
                        SerPort.DataBits = 8
                        iComma(3) = InStr(iComma(2) + 1, strSettings, ",")
                        ' For 9600,n,8,1 there is no fourth comma, so StopBits is left as it was.
                        ' When there is a fourth comma, the character after the second comma is
                        ' taken: a value below 2 is assigned to StopBits, and any other value ends
                        ' the setter.
                        If iComma(3) Then
                            strVal = Mid(strSettings, iComma(1) + 1, 1)
                            If Val(strVal) < 2 Then
                                SerPort.StopBits = CInt(Val(strVal))
                            Else
                                Exit Property
                            End If

                        End If

                    End If

                End If

            End If
            

        End Set
    End Property
 
    <System.ComponentModel.Description("Gets or Sets the Tab Size")> _
   <System.ComponentModel.DefaultValue(2)> _
    Public Property TabSize() As Integer
        Get
            Return iTabSize

        End Get

        Set(ByVal value As Integer)
            ' The value is not range-checked. WriteDisp uses it as the Mod divisor when a TAB
            ' arrives.
            iTabSize = value

        End Set
    End Property
    <System.ComponentModel.Description("Makes the Terminal Window Visible")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property TerminalVisible() As Boolean
        Get
            Return _bTerminalVisible
        End Get
        Set(ByVal _value As Boolean)
            ' WriteDisp and the resize handler do nothing while this is False, so text received
            ' meanwhile is not kept for later display.
            _bTerminalVisible = _value
            rtfTerm.Visible = _bTerminalVisible

        End Set
    End Property

    <System.ComponentModel.Description("Allows Word Wrap of Lines to Fit Terminal Window")> _
     <System.ComponentModel.DefaultValue(False)> _
  Public Property WordWrap() As Boolean
        Get
            Return _bWordWrap
        End Get
        Set(ByVal _value As Boolean)
            _bWordWrap = _value
            rtfTerm.WordWrap = _bWordWrap

        End Set
    End Property
    ''' <summary>
    ''' Records where the semicolons of an ESC [ command are. iSemi must already be allocated, which
    ''' the '[' step of WriteDisp does with ReDim iSemi(0), and this method only grows it. For ESC [
    ''' 1 ; 3 1 m the semicolon is at 4, giving iSemi = {0, 4}. With no semicolon, UBound stays 0.
    ''' </summary>
    Private Sub FindSemi(ByVal strMsg As String)
        
        Dim i As Integer
        iSemi(0) = 0
        Dim j As Integer = 1
        For i = 1 To Len(strMsg)
            If Mid(strMsg, i, 1) = ";" Then
                ReDim Preserve iSemi(j)
                iSemi(j) = i
                j += 1
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Returns TP's row when bRowCol is True and its column otherwise.
    ''' </summary>
    Private Function ReadPos(ByVal bRowCol As Boolean) As Integer
        If bRowCol Then
            Return TP.RowNo

        End If
        Return TP.ColNo
    End Function

    Event GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' The custom caret from ShowNewCaret is built again each time the box gets focus, before the
    ''' host is told of the event.
    ''' </summary>
    Private Sub rtfTerm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfTerm.GotFocus
        ShowNewCaret()
        RaiseEvent GotFocus(sender, e)
    End Sub
    Event KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Private Sub rtfTerm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtfTerm.KeyDown
        Dim u As New UTF8Encoding
        Dim b() As Byte
        Select Case e.KeyCode
            ' Return, Back and LineFeed are sent from their key codes 13, 8 and 10, each of which
            ' is one byte in UTF-8.
            Case Keys.LineFeed, Keys.Back, Keys.Return

                If _iAutoProcess = VELLENO_AUTOPROCESS.SERIAL Or _iAutoProcess = VELLENO_AUTOPROCESS.BOTH Then
                    b = u.GetBytes(Chr(e.KeyCode))
                    ' With the port closed, the key is still swallowed and nothing is sent.
                    If SerPort.IsOpen Then SerPort.Write(b, 0, b.Length)
                    e.SuppressKeyPress = True ' sent here, not again by KeyPress
                Else
                    ' In modes 0 and 2 the host gets KeyDown here, and Return and Back still
                    ' produce a character that reaches rtfTerm_KeyPress, which raises KeyPress as
                    ' well.
                    RaiseEvent KeyDown(sender, e)
                End If
                e.Handled = True

            ' F1 to F10 are forwarded in every mode and are not marked handled.
            Case Keys.F1 To Keys.F10
                RaiseEvent KeyDown(sender, e)

            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp


                ' With Shift held, the caret position before the move becomes the selection anchor
                ' SSP. rtfTerm_KeyUp later sets SEP to where the caret ends up.
                If e.Shift Then
                    With rtfTerm
                        SSP.RowNo = .GetLineFromCharIndex(.SelectionStart)
                        SSP.ColNo = .SelectionStart - .GetFirstCharIndexFromLine(SSP.RowNo)
                        SEP = SSP
                    End With
                End If

        End Select

       
    End Sub
    Event KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Private Sub rtfTerm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtfTerm.KeyPress
        Dim u As New UTF8Encoding
        Dim b(0) As Byte
        b(0) = 0
        ' The character goes out as one byte, its Asc code.
        b(0) = Asc(e.KeyChar)
        ' In modes 1 and 3 the typed character is sent but is not put in the box. It appears only
        ' if the far end echoes it and mode 3 displays received data.
        If _iAutoProcess = VELLENO_AUTOPROCESS.SERIAL Or _iAutoProcess = VELLENO_AUTOPROCESS.BOTH Then
            If SerPort.IsOpen Then SerPort.Write(b, 0, 1)
        Else
            RaiseEvent KeyPress(sender, e)

        End If
        e.Handled = True

    End Sub
    Event KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Private Sub rtfTerm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtfTerm.KeyUp
        Select Case e.KeyCode
            ' After a navigation key or Return the caret has moved, so SEP records its row and
            ' column as the end of the selection begun in rtfTerm_KeyDown.
            Case Keys.Up, Keys.Down, Keys.LineFeed, Keys.Return, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                With rtfTerm
                    SEP.RowNo = .GetLineFromCharIndex(.SelectionStart)
                    SEP.ColNo = .SelectionStart - .GetFirstCharIndexFromLine(SEP.RowNo)
                End With
                e.Handled = True

            Case Keys.F1 To Keys.F10
                RaiseEvent KeyUp(sender, e)

        End Select

    End Sub
    Event MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Private Sub rtfTerm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTerm.MouseClick

        Dim p As Point
        p.X = e.X
        p.Y = e.Y
        With rtfTerm
            ' GetCharIndexFromPosition gives the character nearest the click. SSP and SEP both
            ' take its row and column, which is an empty selection.
            SSP.RowNo = .GetLineFromCharIndex(.GetCharIndexFromPosition(p))
            SSP.ColNo = .GetCharIndexFromPosition(p) - .GetFirstCharIndexFromLine(SSP.RowNo)
            SEP = SSP
        End With
        RaiseEvent MouseClick(sender, e)

    End Sub
    Event MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Private Sub rtfTerm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTerm.MouseDown


        Dim p As Point
        p.X = e.X
        p.Y = e.Y
        With rtfTerm
            ' Same as a click: the press point becomes both ends of an empty selection.
            SSP.RowNo = .GetLineFromCharIndex(.GetCharIndexFromPosition(p))
            SSP.ColNo = .GetCharIndexFromPosition(p) - .GetFirstCharIndexFromLine(SSP.RowNo)
            SEP = SSP
        End With
        RaiseEvent MouseDown(sender, e)

    End Sub
    Event MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Private Sub rtfTerm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTerm.MouseUp
        Dim p As Point
        p.X = e.X
        p.Y = e.Y
        With rtfTerm
            ' Only the end moves on release, so after a drag SSP holds where the button went down
            ' and SEP holds where it came up.
            SEP.RowNo = .GetLineFromCharIndex(.GetCharIndexFromPosition(p))
            SEP.ColNo = .GetCharIndexFromPosition(p) - .GetFirstCharIndexFromLine(SEP.RowNo)
        End With
        RaiseEvent MouseUp(sender, e)

    End Sub
    
    Private Sub rtfTerm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfTerm.Resize
        ' The caret is recreated after a size change so that it matches Block again.
        ShowNewCaret()
    End Sub
    Private Sub SerComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The local SF hides the field of the same name. The designer's font is copied into the
        ' fields so that later FontBold, FontItalic, FontSize and FontName calls build on it.
        Dim SF As Font
        SF = rtfTerm.Font
        strFontName = SF.Name
        sFontSize = SF.Size
        bFontBold = SF.Bold
        bFontItalic = SF.Italic
        bFontUnderLine = SF.Underline

        Block = TextRenderer.MeasureText("X", rtfTerm.Font)

        Application.DoEvents()
        SF = Nothing

        ' Code page 0 is the same encoding WriteDisp decodes with and StrToByte encodes with, so
        ' text read through LineInput also uses it.
        SerPort.Encoding = System.Text.Encoding.GetEncoding(0)


    End Sub
    Private Sub SerComm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Only while the terminal is visible does the box follow the control's size, one pixel
        ' shorter than the client area, with the caret rebuilt.
        If _bTerminalVisible Then
            rtfTerm.Width = Me.ClientRectangle.Width
            rtfTerm.Height = Me.ClientRectangle.Height - 1
            ShowNewCaret()

        End If

    End Sub
    Private Sub SetCursor(ByVal newpos As CURPOS)
        With rtfTerm

            ' A row past the last line gives -1, and the caret stays where it was. The column is
            ' added to the row's first index without a length check.
            Dim index As Integer = .GetFirstCharIndexFromLine(newpos.RowNo)
            If index >= 0 Then

                .Select(index + newpos.ColNo, 0) ' In Mono setting SelectionStart alone can leave a span selected.


            End If

        End With
    End Sub
    Private Sub ShowNewCaret()
        With rtfTerm
            ' Type 0 passes width 0 and the font's height. Any other type passes half the width of
            ' X plus one, rounded by CInt, so a width of 7 gives CInt(4.5) = 4 under banker's
            ' rounding and a width of 8 gives 5.
            If iCursorType = 0 Then
                CreateCaret(.Handle, 0, 0, Block.Height)
            Else
                CreateCaret(.Handle, 0, CInt(Block.Width / 2 + 1), Block.Height)
            End If
            ShowCaret(.Handle)

        End With

    End Sub


    Private Function StrToByte(ByRef strMsg As String) As Byte()
        ' Encodes with code page 0, the same encoding Load gives the port and WriteDisp decodes
        ' with.
        Return System.Text.Encoding.GetEncoding(0).GetBytes(strMsg)
    End Function
    ''' <summary>
    ''' Writes received bytes into the terminal window at the tracked position TP. Printable
    ''' characters are collected in strChars and inserted before a backspace, tab or ESC acts and at
    ''' the end. Control characters and ESC [ commands act on the box as they are met. The escape state lives in fields, so a
    ''' command split across two calls is continued by the next call. Nothing is done while
    ''' TerminalVisible is False.
    ''' </summary>
    Public Sub WriteDisp(ByVal bytNewMsg() As Byte)

        Dim strX As String
        Dim iChar As Integer
        Dim lLastChar As Integer
        Dim iStartRow As Integer
        Dim lLastRow As Integer
        Dim iTotalChars As Integer
        Dim i As Integer, j As Integer, k As Integer, l As Integer, m As Integer
        Dim iStartCol As Integer
        Dim iNumChars As Integer
        Dim iNumRows As Integer
        Dim iTempVal As Integer
        Dim iLastCol As Integer

        Dim bPrevSemi As Boolean
        Dim T As Point

        Dim strTerminalMsg(iScrollRows) As String
        ' Any run-time error in the loop shows a message box, clears the selection and resumes at
        ' the statement after the failing one, so the rest of the buffer is still processed.
        On Error GoTo WriteDisp_Error
        If _bTerminalVisible Then
            With rtfTerm

                ' The user may have moved the caret with the mouse or keys since the last call, so
                ' writing resumes at TP.
                SetCursor(TP)

                strChars = ""
                ' The whole buffer is decoded at once with code page 0, the port's encoding. In a
                ' single-byte page, each byte becomes one character.
                Dim strMsg As String = System.Text.Encoding.GetEncoding(0).GetString(bytNewMsg)
                For iChar = 1 To Len(strMsg)

                    strX = Mid(strMsg, iChar, 1)

                    ' Only the low byte of the character code is kept, so the Select compares
                    ' codes 0 to 255.
                    lLastChar = Asc(strX) And &HFF
                    Select Case lLastChar
                        Case 0 ' null characer
                            strX = ""
                        Case BEL ' bell character
                            Beep()
                            strX = ""
                        Case BCKSPC ' Backspace
                            ' Pending text is inserted first, so the backspace removes the last
                            ' character written, even one from this same buffer. TP is not changed
                            ' here, and the next InsertChars that writes text sets it again.
                            InsertChars()
                            .SelectionStart -= 1
                            .SelectionLength = 1
                            .SelectedRtf = ""

                            strX = ""

                        Case TABCHR ' tab
                            InsertChars()
                            ' iLastCol is 0 throughout this method, so the tab stop is counted
                            ' from the start of the whole text, not from the start of the row.
                            ' With the caret at index 13 and TabSize 4, 13 Mod 4 is 1 and 3 spaces
                            ' are inserted.
                            iTempVal = (.SelectionStart - iLastCol) Mod iTabSize
                            .SelectedText = Space(iTabSize - iTempVal)
                            strX = ""
                        Case FORMFEED ' form feed
                        ' The LF itself is never inserted. Line breaks come from CR, which falls
                        ' to Case Else and is printed. When the box holds ScrollRows lines or
                        ' more, the first line is removed and the caret moves back by its length.
                        ' With a 20-character first line and the caret at 500, k is 20 and the
                        ' caret moves to 480. ScrollRows is 5000 until it is set.
                        Case LF ' Line feed 

                            strX = ""
                            ' ScrollRows is at least 10, so when this test passes a second line
                            ' exists and GetFirstCharIndexFromLine(1) is a valid index.
                            If .Lines.Length >= iScrollRows Then
                                j = .SelectionStart 'save curr pos
                                .SelectionStart = 0 ' on top now
                                k = .GetFirstCharIndexFromLine(1) ' index of 2nd line
                                .SelectionLength = k ' set length to delete 1st line
                                .SelectedText = "" ' delete first line
                                .SelectionStart = j - k ' reset to start pos less deleted value
                            End If

                            ' Keeps the caret, and so the newest text, in view.
                            .ScrollToCaret()
                        Case ESCCHR ' Escape initiates a Terminal Screen Control Command
                            ' Text that came before the ESC goes into the box first, so the
                            ' command acts after it.
                            InsertChars()
                            bESC_Seq = True
                            bESC_Rdy = False
                            strESC_Cmd = strX

                            strX = ""

                        Case 91 ' [
                            ' treat this as terminal command
                            If bESC_Seq Then
                                strESC_Cmd = strESC_Cmd & strX

                                strX = ""
                            Else
                                bESC_Seq = False

                                strX = strESC_Cmd & strX

                                strESC_Cmd = ""
                            End If
                            ' Each '[' starts a fresh semicolon list for FindSemi to fill, and
                            ' FindSemi needs this array to exist.
                            ReDim iSemi(0)

                        Case 48 To 57, 59 ' This group are characters in the terminal command
                            ' Outside a command, digits and semicolons keep strX and are printed.
                            If bESC_Seq Then
                                strESC_Cmd = strESC_Cmd & strX

                                strX = ""
                            End If
                        Case 65, 66, 67, 68, 70, 72, 74, 75, 109, 115, 117 ' Terminal control command terminators (for now)
                            ' Outside a command these letters keep strX and are printed like any
                            ' other text.
                            If bESC_Seq Then
                                strESC_Cmd = strESC_Cmd & strX
                                Select Case lLastChar
                                    Case 65, 66 ' A, B
                                        ' For ESC [12A the command is ESC, '[', '1', '2', 'A', with
                                        ' 'A' at 5. Mid therefore reads the 2 characters from
                                        ' position 3 and the count is 12. With no digit Mid reads
                                        ' nothing and Val gives 0, so the cursor stays.
                                        iNumRows = Val(Mid(strESC_Cmd, 3, InStr(strESC_Cmd, strX) - 3))
                                        If lLastChar = 65 Then
                                            ' Moving up stops at row 0, so from row 2, ESC [ 5 A
                                            ' gives row 0.
                                            If TP.RowNo - iNumRows > 0 Then
                                                TP.RowNo = TP.RowNo - iNumRows
                                            Else
                                                TP.RowNo = 0
                                            End If
                                        Else
                                            
                                            ' lLastRow is the index of the last line. Moving down
                                            ' past it appends line feeds at the end of the text:
                                            ' from row 3 by 4 with the last row at 5, 7 - 5 + 1 =
                                            ' 3 are added and the last row becomes 8.
                                            lLastRow = .GetLineFromCharIndex(.TextLength)
                                            If TP.RowNo + iNumRows > lLastRow Then
                                                .SelectionStart = .TextLength
                                                .SelectionLength = 0
                                                
                                                For k = 1 To (TP.RowNo + iNumRows) - lLastRow + 1
                                                    .SelectedText = vbLf

                                                Next
                                            End If
                                            TP.RowNo = TP.RowNo + iNumRows

                                        End If

                                        ' need to get the row's current length, without its line
                                        ' break. The last row has no next row (-1): its end is the
                                        ' text's end.
                                        m = .GetFirstCharIndexFromLine(TP.RowNo + 1)
                                        If m < 0 Then m = .TextLength + 1
                                        iTotalChars = m - .GetFirstCharIndexFromLine(TP.RowNo) - 1
                                        ' A column past the row's end is filled with spaces
                                        ' inserted at the row's start, ahead of its text, so
                                        ' column 10 on a 4-character row inserts 6 spaces.
                                        If TP.ColNo > iTotalChars Then
                                            .SelectionStart = .GetFirstCharIndexFromLine(TP.RowNo)
                                            .SelectionLength = 0
                                            .SelectedText = Space(TP.ColNo - iTotalChars)
                                        End If


                                        ' The caret moves to the new row and column, so the text
                                        ' that follows lands there.
                                        SetCursor(TP)


                                    Case 67, 68 ' C, D
                                        iNumChars = Val(Mid(strESC_Cmd, 3, InStr(strESC_Cmd, strX) - 3))
                                        ' The -1 leaves out the row's line break, so this counts
                                        ' only its characters. Moving right past them appends
                                        ' spaces before the break. The last row has no next row
                                        ' (-1): its end is the text's end.
                                        m = .GetFirstCharIndexFromLine(TP.RowNo + 1)
                                        If m < 0 Then m = .TextLength + 1
                                        iTotalChars = m - .GetFirstCharIndexFromLine(TP.RowNo) - 1
                                        If lLastChar = 67 Then
                                            ' Moving right from column 3 by 4 on a 5-character row
                                            ' appends 2 spaces before the line break, and the
                                            ' column becomes 7.
                                            If TP.ColNo + iNumChars > iTotalChars Then
                                                .SelectionStart = m - 1
                                                .SelectionLength = 0
                                                .SelectedText = Space(TP.ColNo + iNumChars - iTotalChars)
                                            End If
                                            TP.ColNo += iNumChars
                                        Else
                                            ' Moving left happens only when the count is below the
                                            ' column, so ESC [ 3 D at column 3, or a D with no
                                            ' number, leaves the column unchanged.
                                            If iNumChars < TP.ColNo Then
                                                TP.ColNo -= iNumChars
                                            End If

                                        End If

                                        SetCursor(TP)

                                    Case 72, 70 ' H, F
                                        ' ESC [ H is row 1, column 1; ESC [ 3 H is row 3, column 1.
                                        If InStr(strESC_Cmd, ";") = 0 Then strESC_Cmd = Replace(strESC_Cmd, strX, If(Len(strESC_Cmd) = 3, "1", "") & ";1" & strX)
                                        ' After the Replace, ESC [ 5 ; 1 0 H has its semicolon at
                                        ' 4. The row is Val of position 3 minus 1, which is 4. The
                                        ' column is Val of the text from 5 through the H, '10H',
                                        ' minus 1, which is 9. Both are zero-based.
                                        FindSemi(strESC_Cmd)
                                        ' A semicolon at 3 means no row was given, as in ESC [ ; 5
                                        ' H, and the command does nothing.
                                        If iSemi(1) > 3 Then

                                            iNumRows = Val(Mid(strESC_Cmd, 3, iSemi(1) - 3)) - 1
                                            iNumChars = Val(Mid(strESC_Cmd, iSemi(1) + 1, InStr(iSemi(1) + 1, strESC_Cmd, strX) - iSemi(1))) - 1
                                            lLastRow = .GetLineFromCharIndex(.TextLength)
                                            ' Rows past the last line are made by appending line
                                            ' feeds, one more than the difference, as for B.
                                            If iNumRows > lLastRow Then
                                                .SelectionStart = .TextLength
                                                .SelectionLength = 0
                                                For l = 1 To iNumRows - lLastRow + 1
                                                    .SelectedText = vbLf
                                                Next
                                            End If
                                            TP.RowNo = iNumRows

                                            ' The last row has no next row (-1): its end is the text's end.
                                            m = .GetFirstCharIndexFromLine(TP.RowNo + 1)
                                            If m < 0 Then m = .TextLength + 1
                                            iTotalChars = m - .GetFirstCharIndexFromLine(TP.RowNo) - 1

                                            ' The padding counts the previous column as well:
                                            ' going from column 2 to column 9 on a 5-character row
                                            ' appends 2 + 9 - 5 = 6 spaces.
                                            If TP.ColNo + iNumChars > iTotalChars Then
                                                .SelectionStart = m - 1
                                                .SelectionLength = 0
                                                .SelectedText = Space(TP.ColNo + iNumChars - iTotalChars)
                                            End If
                                            TP.ColNo = iNumChars
                                            ' The caret is placed directly here rather than
                                            ' through SetCursor.
                                            .SelectionStart = .GetFirstCharIndexFromLine(TP.RowNo) + TP.ColNo

                                            ' Clears the semicolon list for the next command.
                                            ReDim iSemi(0)

                                        End If
                                    Case 74 ' J: erase from screen home (CurPos(1,1) to current cursor position

                                        ' Position 3 holds the J itself when no number was given,
                                        ' so ESC [ J and ESC [ 0 J act alike.
                                        Select Case Mid(strESC_Cmd, 3, 1)
                                            Case "J", "0"
                                                T.X = 0
                                                T.Y = .Height
                                                ' The end is the character nearest the box's
                                                ' bottom-left corner, so the erasure runs from the
                                                ' caret to the start of the lowest visible row.
                                                ' Nothing is removed when that point lies before the
                                                ' caret.
                                                iTotalChars = .GetCharIndexFromPosition(T) - .SelectionStart
                                                If iTotalChars > 0 Then
                                                    .SelectionLength = iTotalChars
                                                    .SelectedRtf = ""
                                                End If
                                            Case "1"
                                                T.X = 0
                                                T.Y = 0
                                                lLastChar = .SelectionStart
                                                ' Erases from the character at the top-left of the
                                                ' visible area up to the caret.
                                                .SelectionStart = .GetCharIndexFromPosition(T)
                                                .SelectionLength = lLastChar - .SelectionStart
                                                .SelectedRtf = ""

                                            Case "2"
                                                T.X = 0
                                                T.Y = 0
                                                ' Erases from the top-left visible character to the
                                                ' one nearest the bottom-left corner.
                                                lLastChar = .GetCharIndexFromPosition(T)
                                                T.X = 0
                                                T.Y = .Height
                                                iTotalChars = .GetCharIndexFromPosition(T)
                                                .SelectionStart = lLastChar
                                                .SelectionLength = iTotalChars - lLastChar
                                                .SelectedRtf = ""

                                        End Select
                                        ' The box handles pending messages before the caret is
                                        ' read back, and TP then takes the caret's row and column.
                                        Application.DoEvents()
                                        iNumRows = .GetLineFromCharIndex(.SelectionStart)
                                        iNumChars = .SelectionStart - .GetFirstCharIndexFromLine(iNumRows)
                                        TP.ColNo = iNumChars
                                        TP.RowNo = iNumRows

                                    Case 75 ' K
                                        ' As in J, position 3 is the K itself when no number is
                                        ' given.
                                        Select Case Mid(strESC_Cmd, 3, 1)
                                            Case "K", "0"
                                                ' GetFirstCharIndexFromLine returns -1 for a row
                                                ' that does not exist, so on the last row the clear
                                                ' runs to the text's end. The -1 keeps the row's own
                                                ' line break out of the deletion.
                                                m = .GetFirstCharIndexFromLine(TP.RowNo + 1)
                                                If m < 0 Then m = .TextLength + 1
                                                iTotalChars = m - .SelectionStart - 1
                                                .SelectionLength = iTotalChars
                                                .SelectedText = ""

                                            Case "1"

                                                ' The length is set while SelectionStart is still
                                                ' the caret. Moving the start back afterwards keeps
                                                ' that length, so the span runs from the row's start
                                                ' up to the caret.
                                                lLastChar = .GetFirstCharIndexOfCurrentLine
                                                .SelectionLength = .SelectionStart - lLastChar
                                                .SelectionStart = lLastChar
                                                .SelectedText = ""


                                            Case "2"

                                                lLastChar = .GetFirstCharIndexOfCurrentLine
                                                ' The whole row is cleared but its line break is
                                                ' kept. On the last row, where the next row is -1,
                                                ' everything up to the end of the text goes.
                                                iTotalChars = .GetFirstCharIndexFromLine(TP.RowNo + 1)
                                                If iTotalChars < 0 Then
                                                    iTotalChars = .TextLength - lLastChar
                                                Else
                                                    iTotalChars = iTotalChars - lLastChar
                                                    iTotalChars -= 1
                                                End If

                                                .SelectionStart = lLastChar
                                                .SelectionLength = iTotalChars

                                                .SelectedText = ""

                                        End Select

                                        ' After any of the three cases, TP follows the caret.
                                        iNumRows = .GetLineFromCharIndex(.SelectionStart)
                                        iNumChars = .SelectionStart - .GetFirstCharIndexFromLine(iNumRows)
                                        TP.ColNo = iNumChars
                                        TP.RowNo = iNumRows
                                       
                                    Case L_M
                                        ' This command sets the terminal attributes for character output
                                        FindSemi(strESC_Cmd)
                                        ' ESC [ m alone has length 3 and changes nothing here.
                                        If Len(strESC_Cmd) > 3 Then
                                            ' Fields are read between semicolons. For ESC [ 1 ; 3
                                            ' 1 m, field 1 runs from position 3 up to the
                                            ' semicolon at 4, giving '1'. The last field is Val
                                            ' from position 5, '31m', which stops at the m and
                                            ' gives 31.
                                            lLastRow = UBound(iSemi)
                                            i = 3
                                            For j = 1 To lLastRow + 1
                                                If lLastRow >= j Then
                                                    iNumChars = Val(Mid(strESC_Cmd, i, iSemi(j) - i))
                                                    i = iSemi(j) + 1
                                                Else
                                                    iNumChars = Val(Mid(strESC_Cmd, i))

                                                End If
                                                ' With no text selected, these Selection properties
                                                ' set the format for text inserted next at the
                                                ' caret, so InsertChars's text takes them up. Each
                                                ' setting stays until another code changes it.
                                                Select Case iNumChars
                                                    Case 0
                                                        ' clear all camands and restore to normal values
                                                        .SelectionColor = .ForeColor
                                                        .SelectionBackColor = .BackColor
                                                        iSelectedFontStyle = FontStyle.Regular
                                                        SFS = iSelectedFontStyle
                                                        .SelectionFont = New Font(.Font, SFS)
                                                        Continue For
                                                    Case 1 'Sets font style to "Bold"
                                                        ' The bit is removed before it is added, so a
                                                        ' repeated ESC [ 1 m leaves the style unchanged.
                                                        ' FontStyle Bold is 1, Italic is 2 and Underline is
                                                        ' 4.
                                                        iSelectedFontStyle = iSelectedFontStyle And (Not FontStyle.Bold)
                                                        iSelectedFontStyle = iSelectedFontStyle + FontStyle.Bold
                                                        SFS = iSelectedFontStyle
                                                        .SelectionFont = New Font(.Font, SFS)

                                                        Continue For
                                                    Case 4 'Sets font style to "Underline"
                                                        iSelectedFontStyle = iSelectedFontStyle And (Not FontStyle.Underline)
                                                        iSelectedFontStyle = iSelectedFontStyle + FontStyle.Underline
                                                        SFS = iSelectedFontStyle
                                                        .SelectionFont = New Font(.Font, SFS)

                                                        Continue For
                                                    Case 5 ' sets font style to "Italic"
                                                        iSelectedFontStyle = iSelectedFontStyle And (Not FontStyle.Italic)
                                                        iSelectedFontStyle = iSelectedFontStyle + FontStyle.Italic
                                                        SFS = iSelectedFontStyle
                                                        .SelectionFont = New Font(.Font, SFS)

                                                        Continue For
                                                    Case 7 ' Sets to REVERSE VIDEO
                                                        ' Swaps the box's own colors for the text that
                                                        ' follows, not any colors set by earlier codes.
                                                        .SelectionColor = .BackColor
                                                        .SelectionBackColor = .ForeColor

                                                        Continue For
                                                    Case 8 ' Sets foreground color to background color 
                                                        .SelectionColor = .BackColor

                                                        Continue For
                                                    Case 30 To 37 'ForeGround Color commands
                                                        ' TermConvertColor maps the code to a color, and the
                                                        ' background codes 40 to 47 use their own table
                                                        ' there.
                                                        .SelectionColor = TermConvertColor(iNumChars)

                                                        Continue For
                                                    Case 40 To 47 ' BackGround color commands
                                                        .SelectionBackColor = TermConvertColor(iNumChars)


                                                        Continue For
                                                    Case 60 To 67 ' 3D Color offset
                                                        ' not implementing at this time
                                                        Continue For
                                                    ' Any other number is ignored.
                                                    Case Else

                                                        Continue For
                                                End Select

                                            Next j
                                        End If

                                    Case 115 ' s
                                        ' save the current cursor location
                                        SP = TP
                                    Case 117 ' u
                                        ' restore the saved cursor location
                                        TP = SP
                                        .SelectionStart = .GetFirstCharIndexFromLine(TP.RowNo) + TP.ColNo
                                        .SelectionLength = 0


                                End Select

                                ' Whatever the letter did, the command ends here, and the letter
                                ' itself is not printed.
                                bESC_Seq = False
                                bESC_Rdy = False
                                strX = ""

                            End If
                        Case CR ' A lone CR is no line break in Mono's box: a LF is, here and in Windows'.
                            strX = vbLf
                        Case Else
                            ' Any other character ends an open command without running it. The
                            ' gathered command text is not printed, but this character is.
                            If bESC_Seq Then
                                bESC_Seq = False
                            End If
                    End Select

                    ' Printable characters, and a CR turned into LF, collect here. Cases that set
                    ' strX to an empty string add nothing.
                    strChars = strChars & strX
                Next iChar

                ' Text still pending at the end of the buffer is inserted now. An ESC command
                ' begun in this buffer stays open for the next one.
                InsertChars()

            End With
        End If
        On Error GoTo 0
        Exit Sub

WriteDisp_Error:

        MsgBox("error: " & Err.Description)
        ' InsertChars writes only when nothing is selected, so a selection left by the failing
        ' step is collapsed before resuming.
        rtfTerm.SelectionLength = 0
        Resume Next
    End Sub

    ''' <summary>
    ''' Inserts the text collected in strChars at the caret and empties it.
    ''' </summary>
    Private Sub InsertChars()
        With rtfTerm
            ' Len And a Boolean is nonzero only when text is pending and the selection is empty,
            ' because True is -1 in the And. When a selection exists the text is dropped, since
            ' strChars is emptied either way.
            If Len(strChars) And (.SelectionLength = 0) Then

                .SelectedText = strChars

                ' TP follows the caret, which SelectedText leaves just after the inserted text.
                TP.RowNo = .GetLineFromCharIndex(.SelectionStart)
                TP.ColNo = .SelectionStart - .GetFirstCharIndexOfCurrentLine()

            End If
        End With
        strChars = ""
    End Sub

    ''' <summary>
    ''' Maps ESC [ m color codes to colors. iColors holds blue, green and red in that order, as the
    ''' FromArgb call shows, so 31 gives red 128, 34 blue 128 and 44 blue 255. Codes 40 to 47 have
    ''' values of their own, such as gray 128 for 40. Any other code leaves all three at 0, which is
    ''' black.
    ''' </summary>
    Private Function TermConvertColor(ByVal _color As Integer) As Drawing.Color
        Dim iColors(2) As Integer
        Select Case _color
            Case 30
                iColors(0) = 0
                iColors(1) = 0
                iColors(2) = 0
            Case 31
                iColors(0) = 0
                iColors(1) = 0
                iColors(2) = 128
            Case 32
                iColors(0) = 0
                iColors(1) = 128
                iColors(2) = 0
            Case 33
                iColors(0) = 0
                iColors(1) = 128
                iColors(2) = 128
            Case 34
                iColors(0) = 128
                iColors(1) = 0
                iColors(2) = 0
            Case 35
                iColors(0) = 128
                iColors(1) = 0
                iColors(2) = 128
            Case 36
                iColors(0) = 128
                iColors(1) = 128
                iColors(2) = 0
            Case 37
                iColors(0) = 255
                iColors(1) = 255
                iColors(2) = 255
            Case 40
                iColors(0) = 128
                iColors(1) = 128
                iColors(2) = 128
            Case 41
                iColors(0) = 255
                iColors(1) = 0
                iColors(2) = 255
            Case 42
                iColors(0) = 0
                iColors(1) = 255
                iColors(2) = 0
            Case 43
                iColors(0) = 0
                iColors(1) = 255
                iColors(2) = 255
            Case 44
                iColors(0) = 255
                iColors(1) = 0
                iColors(2) = 0
            Case 45
                iColors(0) = 255
                iColors(1) = 0
                iColors(2) = 255
            Case 46
                iColors(0) = 255
                iColors(1) = 255
                iColors(2) = 0
            Case 47
                iColors(0) = 192
                iColors(1) = 192
                iColors(2) = 192

        End Select
        Return Drawing.Color.FromArgb(iColors(2), iColors(1), iColors(0))

    End Function
    ''' <summary>
    ''' Maps the indexes 0 to 15 to the colors of the vb constants, with iColors in blue, green, red
    ''' order, so index 4 gives red 128, as vbRed does. An index outside 0 to 15 yields black.
    ''' </summary>
    Private Function ConvertColor(ByVal _color As Integer) As Drawing.Color

        Dim iColors(2) As Integer
        Select Case _color
            Case 0
                ' vbBlack = &H0&
                iColors(0) = 0
                iColors(1) = 0
                iColors(2) = 0
            Case 1
                ' vbBlue = &H800000         ' Blue
                iColors(0) = 128
                iColors(1) = 0
                iColors(2) = 0

            Case 2
                ' vbGreen = &H8000&
                iColors(0) = 0
                iColors(1) = 128
                iColors(2) = 0
            Case 3
                ' vbCyan = &H808000         ' Cyan
                iColors(0) = 128
                iColors(1) = 128
                iColors(2) = 0
            Case 4
                ' vbRed = &H80&             ' Red
                iColors(0) = 0
                iColors(1) = 0
                iColors(2) = 128
            Case 5
                ' vbMagenta = &H800080      ' Magenta
                iColors(0) = 128
                iColors(1) = 0
                iColors(2) = 128
            Case 6
                ' vbBrown = &H8080&         ' Brown
                iColors(0) = 0
                iColors(1) = 128
                iColors(2) = 128
            Case 7
                ' vbLGray = &HC0C0C0        ' Light Gray
                iColors(0) = 192

                iColors(1) = 192
                iColors(2) = 192
            Case 8
                ' vbGray = &H808080         ' Gray
                iColors(0) = 128
                iColors(1) = 128
                iColors(2) = 128
            Case 9
                ' vbLBlue = &HFF0000        ' Light Blue
                iColors(0) = 255
                iColors(1) = 0
                iColors(2) = 0
            Case 10
                ' vbLGreen = &HFF00&        ' Light Green 
                iColors(0) = 0
                iColors(1) = 255
                iColors(2) = 0
            Case 11
                ' vbLCyan = &HFFFF00        ' Light Cyan
                iColors(0) = 255
                iColors(1) = 255
                iColors(2) = 0
            Case 12
                ' vbLRed = &HFF&            ' Light Red
                iColors(0) = 0
                iColors(1) = 0
                iColors(2) = 255
            Case 13
                ' vbLMagenta = &HFF00FF     ' Light Magenta
                iColors(0) = 255
                iColors(1) = 0
                iColors(2) = 255
            Case 14
                ' vbYellow = &HFFFF&        ' Yellow
                iColors(0) = 0
                iColors(1) = 255
                iColors(2) = 255

            Case 15
                ' vbWhite = &HFFFFFF        ' White
                iColors(0) = 255
                iColors(1) = 255
                iColors(2) = 255
        End Select
        Return Drawing.Color.FromArgb(iColors(2), iColors(1), iColors(0))


    End Function

    ''' <summary>
    ''' iEvent is one of the CommEvent constants. iEventType is the port's own event type for data,
    ''' pin and error events, Err.Number for a failed property set, and COMM_EOT for a LineInput
    ''' timeout.
    ''' </summary>
    Event OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer)
    Private Sub SerPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerPort.DataReceived
        ' The Integer converts to True for any nonzero mode, so DATA_RECEIVED is raised only while
        ' AutoProcess is NONE; with 2 (Comm.) or 3 (Both) the control shows what it receives. The
        ' event arrives on a secondary thread, so handlers that show data must go through Disp.
        If _iAutoProcess >= 2 Then Disp = Input
        ' In mode 1 the bytes are neither shown nor reported and stay in the port's buffer. In
        ' mode 0 they stay until the host reads them, so PollPort raises this event again about
        ' every 10 ms while any are waiting.
        If _iAutoProcess Then Exit Sub

        RaiseEvent OnComm(DATA_RECEIVED, e.EventType)

    End Sub

    ''' <summary>
    ''' Runs SerPort_DataReceived, as the port would raise it, while bytes wait, until the port
    ''' closes.
    ''' </summary>
    Private Sub PollPort()
        ' SerialDataReceivedEventArgs has no public constructor, so its non-public one is called
        ' through reflection with SerialData.Chars, and that one instance serves every call.
        Dim e As SerialDataReceivedEventArgs = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing)
        Dim opened As IO.Stream
        Dim waiting As Integer
        ' If the port is already closed when the thread starts, reading BaseStream throws and the
        ' Catch ends the thread.
        Try
            opened = SerPort.BaseStream ' this opening's: a reopened port has its own poller
            Do
                SyncLock SerPort
                    ' Checked under the same lock PortOpen takes when closing, so BytesToRead is
                    ' not asked of a port that PortOpen is closing. A new opening replaces
                    ' BaseStream and ends this loop.
                    If Not SerPort.IsOpen OrElse SerPort.BaseStream IsNot opened Then Exit Do
                    waiting = SerPort.BytesToRead
                End SyncLock
                ' The handler runs outside the lock, so a slow display or a slow host handler does
                ' not hold up PortOpen's close.
                If waiting > 0 Then SerPort_DataReceived(SerPort, e)
                ' The pause sets the polling rate, at most about a hundred checks a second.
                Threading.Thread.Sleep(10)
            Loop
        Catch ex As Exception
            ' The port was closed between the checks, or its device is gone (IOException).
        End Try
    End Sub

    ''' <summary>
    ''' e.EventType holds the SerialError flags. The event comes from the port's own thread, not the
    ''' control's.
    ''' </summary>
    Private Sub SerPort_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerPort.ErrorReceived
        RaiseEvent OnComm(ERROR_RECEIVED, e.EventType)

    End Sub
    ''' <summary>
    ''' e.EventType names the pin that changed, such as CTS or DSR, and handlers run off the
    ''' control's thread.
    ''' </summary>
    Private Sub SerPort_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerPort.PinChanged
        RaiseEvent OnComm(PIN_CHANGED, e.EventType)

    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. It copies the terminal
    ''' text into the control's Text.
    ''' </summary>
    Private Sub rtfTerm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Text = rtfTerm.Text
    End Sub
End Class
