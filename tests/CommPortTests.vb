Imports System.IO
Imports System.Text
Imports CommPort

''' <summary>The controller stand-in behind a pty linked as Com7 in the working folder.</summary>
Public Class ControllerOnCom7
    Implements IDisposable
    Public ReadOnly Socat As Process = StartSerial(Path.Combine(Environment.CurrentDirectory, "Com7"), ControllerExe)
    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
    End Sub
End Class

Public Class CommPortTests
    Implements IClassFixture(Of ControllerOnCom7)

    Private ReadOnly Form As New Form
    Private ReadOnly Term As New SerComm

    Public Sub New(standIn As ControllerOnCom7)
        Form.Controls.Add(Term)
        Form.Show()
    End Sub

    ' C1: the port opens from CommPort and Settings and closes; a missing port is reported.
    <Fact>
    Public Sub OpensAndClosesThePortAndReportsAMissingOne()
        Dim errors As New List(Of Integer)
        AddHandler Term.OnComm, Sub(ev, kind) If ev = SerComm.COMM_ERROR Then errors.Add(kind)
        Term.CommPort = 7
        Term.Settings = "9600,N,8,1"
        Term.PortOpen = True
        Assert.True(Term.PortOpen)
        Assert.Equal(9600, Term.SerPort.BaudRate)
        Term.PortOpen = False
        Assert.False(Term.PortOpen)
        Assert.Empty(errors)

        Term.CommPort = 8
        Term.PortOpen = True
        Assert.False(Term.PortOpen)
        Assert.Single(errors)
    End Sub

    ' C2: Output sends, OnComm reports data and Input and LineInput read it.
    <Fact>
    Public Sub SendsAndReceivesThroughOnComm()
        AddHandler Term.OnComm, Sub(ev, kind)
                                    If ev = SerComm.DATA_RECEIVED Then Term.Disp = Term.Input
                                End Sub
        Term.TerminalVisible = True
        Term.ScrollRows = 100
        Term.CommPort = 7
        Term.PortOpen = True
        Term.Output = "X=5" & vbCr
        Term.Output = "PR X" & vbCr
        Assert.True(WaitFor(Function() Lines(Term.ctlText).Contains("PR X" & vbLf & "5" & vbLf & ">")), Term.ctlText)

        Term.AutoProcess = 1        ' keys only: the bytes received wait for LineInput
        Term.RTimeOut = 2000
        Term.Output = "PR Y" & vbCr
        Assert.Equal("PR Y" & vbCr, Term.LineInput)
        Assert.Equal("?" & vbCr, Term.LineInput)
        Term.PortOpen = False
    End Sub

    Private Shared Function Lines(text As String) As String
        Return text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf) ' Mono's box keeps the CR
    End Function

    ' C3: with AutoProcess 3 (keys and Comm.) the control shows the replies itself, as the
    ' README's example does.
    <Fact>
    Public Sub WithCommInAutoProcessTheRepliesAreShown()
        Term.TerminalVisible = True
        Term.ScrollRows = 100
        Term.CommPort = 7
        Term.PortOpen = True
        Term.AutoProcess = 3
        Term.Output = "X=5" & vbCr
        Term.Output = "PR X" & vbCr
        Assert.True(WaitFor(Function() Lines(Term.ctlText).Contains("PR X" & vbLf & "5" & vbLf & ">")), Term.ctlText)
        Term.PortOpen = False
    End Sub

    ' C3: text and escape sequences shown in the terminal window; typed keys go to the port.
    <Fact>
    Public Sub ShowsTextWithEscapeSequencesAndSendsTypedKeys()
        Term.TerminalVisible = True
        Term.ScrollRows = 100
        Term.Disp = Encoding.ASCII.GetBytes("one" & vbCr & "two" & vbCr & "three")
        Assert.Equal("one" & vbLf & "two" & vbLf & "three", Lines(Term.ctlText))
        Term.Disp = Encoding.ASCII.GetBytes(Chr(27) & "[2;2H" & Chr(27) & "[K")
        Assert.Equal("one" & vbLf & "t" & vbLf & "three", Lines(Term.ctlText))
        For Each part As String In {Chr(27) & "[s", Chr(27) & "[1;2HX", Chr(27) & "[u", Chr(27) & "[1;31mR", Chr(27) & "[0mN"}
            Term.Disp = Encoding.ASCII.GetBytes(part)
        Next
        Assert.Equal("oXne" & vbLf & "tRN" & vbLf & "three", Lines(Term.ctlText))
        Term.rtfTerm.Select(6, 1)
        Assert.Equal(Color.FromArgb(128, 0, 0).ToArgb(), Term.rtfTerm.SelectionColor.ToArgb())
        Assert.True(Term.rtfTerm.SelectionFont.Bold)
        Term.rtfTerm.Select(7, 1)
        Assert.False(Term.rtfTerm.SelectionFont.Bold)

        Term.CommPort = 7
        Term.PortOpen = True
        Term.AutoProcess = SerComm.VELLENO_AUTOPROCESS.SERIAL
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each key As Char In "Q" & vbCr
            onKeyPress.Invoke(Term.rtfTerm, New Object() {New KeyPressEventArgs(key)})
        Next
        Assert.True(WaitFor(Function() Term.InBufferCount >= 6))
        Assert.Contains("Q" & vbCrLf & "?", Encoding.ASCII.GetString(Term.Input))
        Term.PortOpen = False
    End Sub

    Private Sub Show(text As String)
        Term.Disp = Encoding.ASCII.GetBytes(text.Replace("ESC", Chr(27)))
    End Sub

    ' C3: text and sequences in one call act in their order; cursor moves without a ';' or to the
    ' last row, and tabs, give no error; Input holds just the bytes received.
    <Fact>
    Public Sub ShowsTextAndSequencesOfOneCallInTheirOrder()
        Term.TerminalVisible = True
        Term.ScrollRows = 100
        Term.TabSize = 4
        Show("ESC[1;31mRED ESC[0m plain")
        Assert.Equal("RED  plain", Term.ctlText)
        Term.rtfTerm.Select(1, 1)
        Assert.Equal(Color.FromArgb(128, 0, 0).ToArgb(), Term.rtfTerm.SelectionColor.ToArgb())
        Term.rtfTerm.Select(6, 1)
        Assert.NotEqual(Color.FromArgb(128, 0, 0).ToArgb(), Term.rtfTerm.SelectionColor.ToArgb())

        Assert.Equal(0, Boxes(Sub()
                                  Term.rtfTerm.Clear()
                                  Show("abc ESC[1;1H X")
                                  Assert.Equal(" Xabc ", Term.ctlText)
                                  Term.rtfTerm.Clear()
                                  Show("ab" & vbTab & "c")
                                  Assert.Equal("ab  c", Term.ctlText)
                                  Term.rtfTerm.Clear()
                                  Show("one" & vbCr & "two" & vbCr & "three")
                                  Show("ESC[HY ESC[2HZ ESC[3;2HW")
                              End Sub))
        Assert.Equal("Y one  " & vbLf & "Z two" & vbLf & "tWhree", Lines(Term.ctlText))

        Term.CommPort = 7
        Term.AutoProcess = 1
        Term.PortOpen = True
        Term.Output = "X=5" & vbCr
        Assert.True(WaitFor(Function() Term.InBufferCount >= 6))
        Assert.Equal("X=5" & vbCrLf & ">", Encoding.ASCII.GetString(Term.Input))
        Term.PortOpen = False
    End Sub

    ' C3: with ScrollRows at its default a line feed keeps the lines; CursorRow and CursorColumn
    ' place the next text at that row and column.
    <Fact>
    Public Sub KeepsLinesAtTheDefaultScrollRowsAndMovesToTheCursorSet()
        Term.TerminalVisible = True
        Assert.Equal(0, Boxes(Sub() Show("one" & vbCr & "two" & vbLf)))
        Assert.Equal("one" & vbLf & "two", Lines(Term.ctlText))
        Term.CursorRow = 1
        Term.CursorColumn = 2
        Show("X")
        Assert.Equal("one" & vbLf & "twXo", Lines(Term.ctlText))
    End Sub

    ' C3: a cursor move takes a count of two digits; up or down onto a shorter row the column is
    ' kept with spaces; moves right and line clears on the last row give no error.
    <Fact>
    Public Sub CursorMovesAndLineClearsKeepTheirRowAndColumn()
        Term.TerminalVisible = True
        Term.ScrollRows = 100
        Assert.Equal(0, Boxes(Sub()
                                  Show("abESC[12CX")
                                  Assert.Equal("ab" & Space(12) & "X", Term.ctlText)
                                  Term.rtfTerm.Clear()
                                  Show("a" & vbCr & "abcdefESC[1AYESC[1BZ")
                                  Assert.Equal("     aY" & vbLf & " abcdefZ", Lines(Term.ctlText))
                                  Show("ESC[2;3HESC[KESC[2BW")
                              End Sub))
        Assert.Equal("     aY" & vbLf & " a" & vbLf & vbLf & "  W" & vbLf, Lines(Term.ctlText))
    End Sub
End Class
