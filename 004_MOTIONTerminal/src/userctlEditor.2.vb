''' <summary>
''' The editor's debugger toolbar (T16): Run, Pause, Stop, Step, breakpoints, watches, error log
''' and stack viewer. The run executes the highlighted line and highlights the next, one line a
''' tick. Each line goes to the debug terminal chosen in tscboDebugTerm; with none chosen only the
''' highlight moves.
''' </summary>
Partial Public Class userctlEditor
    Friend WithEvents tmrPgm As New Timer With {.Interval = 100}

    ''' <summary>The terminal chosen in tscboDebugTerm, or Nothing for "Select Terminal...".</summary>
    Friend Function DebugTerm() As userctlTerminal
        If tscboDebugTerm.SelectedIndex > 0 Then Return NT(iDebugTerm(tscboDebugTerm.SelectedIndex)).CTLt
        Return Nothing
    End Function

    ''' <summary>The simulator turns the debugger toolbar and its menu items on while it is open.</summary>
    Friend Sub Show_Debugger(ByVal bShow As Boolean)
        If Not bShow And Not bPgmStopped Then tsbtnStop_Click(tsbtnStop, EventArgs.Empty)
        toggleDebug.Visible = bShow
        toggleBP.Enabled = bShow
        addwatch.Enabled = bShow
        For Each tsi As ToolStripItem In New ToolStripItem() {tsbtnAddWatch, ToolStripSeparator12, tsbtnErrorLog, tsbtnStackViewer}
            tsi.Visible = bShow
            tsi.Enabled = bShow
        Next
        If tsDebugger.Visible <> bShow Then toggleDebug_Click(toggleDebug, EventArgs.Empty)
    End Sub

    Private Sub tmrPgm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPgm.Tick
        tmrPgm.Stop()
        If bPgmRunning And Not bPgmPaused And Not bPgmStepping Then
            Run_Line()
            If bPgmRunning And Not bPgmPaused And Not bPgmStepping Then tmrPgm.Start()
        End If
    End Sub

    ''' <summary>
    ''' Executes strProgramLine, the highlighted line, and highlights the next. Through a terminal
    ''' the line is sent and its reply shown in the simulator's result window; a reply with '?' is
    ''' logged. Label and PG lines only mark the program; CL and BR without a condition jump to
    ''' their label, CL keeping its line on the stack for RT; E ends the run. A running program
    ''' pauses on a line with an active breakpoint.
    ''' </summary>
    Private Sub Run_Line()
        Dim T As userctlTerminal = DebugTerm()
        Dim strWord() As String = Split(strProgramLine & " ", " ", 2)
        Dim iJump As Integer = 0

        If Not IsNothing(T) And iPgmCurLine > 0 And strProgramLine.Length > 0 Then
            Select Case strWord(0).ToLower
                Case strLBL, "pg"
                Case "cl", "br"
                    If InStr(strWord(1), ",") = 0 Then
                        iJump = iLabel_Line(strWord(1).Trim)
                        If iJump = 0 Then Log_Error(strProgramLine, "no label")
                        If iJump > 0 And strWord(0).ToLower = "cl" Then
                            iStackPtr += 1
                            If iStackPtr > iStackMax Then iStackMax = iStackPtr
                            ReDim Preserve iStack(iStackMax)
                            iStack(iStackPtr) = iPgmCurLine
                        End If
                    End If
                Case "rt"
                    If iStackPtr > 0 Then
                        iJump = iStack(iStackPtr) + 1
                        iStackPtr -= 1
                    End If
                Case "e", "end"
                    tsbtnStop_Click(tsbtnStop, EventArgs.Empty)
                    Exit Sub
                Case Else
                    Dim strReply As String = strSend_Line(T, strProgramLine)
                    If bPgmStopped Then Exit Sub
                    If frmVELLENOTerminal.mnuSimulator.Checked Then frmSimulator.Write_Result(iPgmCurLine.ToString & ": " & strReply)
                    If InStr(strReply, "?") > 0 Then Log_Error(strProgramLine, strReply)
            End Select
        End If

        If iJump > 0 Then iPgmCurLine = iJump - 1
        HighlightNextLine()
        If iPgmCurLine = 0 Then
            tsbtnStop_Click(tsbtnStop, EventArgs.Empty)
            Exit Sub
        End If
        strProgramLine = strStrip_Comments(strGetHighlightedline(iPgmCurLine).Trim)
        If bPgmRunning And Not bPgmStepping And bIs_BrkPt(iPgmCurLine) Then tsbtnPause_Click(tsbtnPause, EventArgs.Empty)
        If Not IsNothing(T) Then Read_Watches()
        Fill_Stack_Viewer()
    End Sub

    Private Function bIs_BrkPt(ByVal iLine As Integer) As Boolean
        If IsNothing(BP) OrElse iLine < 1 OrElse iLine > BP.Length Then Return False
        Return Not IsNothing(BP(iLine - 1)) AndAlso BP(iLine - 1).State = BPSTATE.BP_ACTIVE
    End Function

    ''' <summary>The 1-based line of a program label, from the rebuilt ProgUV; 0 when there is none.</summary>
    Private Function iLabel_Line(ByVal strLabel As String) As Integer
        UpdateProgUV()
        For i As Integer = 1 To iProgUV_Ct
            If ProgUV(i).UV_Name.ToLower = strLabel.ToLower Then Return CInt(ProgUV(i).UV_Value)
        Next
        Return 0
    End Function

    Private Sub Log_Error(ByVal strLine As String, ByVal strMsg As String)
        iErCt += 1
        ReDim Preserve ErLog(iErCt)
        ErLog(iErCt) = New ERROR_LOG
        ErLog(iErCt).Er = iErCt
        ErLog(iErCt).ErrLine = iPgmCurLine
        ErLog(iErCt).ErrCode = strLine
        ErLog(iErCt).ErrMsg = strMsg.Replace(vbCr, " ").Replace(vbLf, " ").Trim
    End Sub

    ''' <summary>
    ''' Sends one line with a CR through the terminal in the input mode that collects the whole
    ''' reply (as the upload does), until the prompt '>' or a second has passed. The terminal goes
    ''' back to its Terminal mode afterwards.
    ''' </summary>
    Friend Function strSend_Line(ByVal T As userctlTerminal, ByVal strLine As String) As String
        Dim dtUntil As Date = Now.AddMilliseconds(1000)
        T.iInputMode = enumAnsiInputModes.ReMap
        T.strReMap_Response = ""
        T.Send_To_Comm(strLine & vbCr, False)
        Do Until InStr(T.strReMap_Response, ">") > 0 Or Now > dtUntil
            T.Delay_MSec(10)
        Loop
        T.iInputMode = enumAnsiInputModes.Terminal
        Return T.strReMap_Response.Replace(">", "").Trim
    End Function

    ''' <summary>
    ''' A variable's value read through the terminal with PR: the first reply line that is not
    ''' the echo of the command, or "?" when the controller answers with an error.
    ''' </summary>
    Friend Function strRead_Var(ByVal T As userctlTerminal, ByVal strVar As String) As String
        Dim strCmd As String = "PR " & strVar
        For Each strLine As String In strSend_Line(T, strCmd).Split(New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If strLine.Trim <> strCmd Then Return If(InStr(strLine, "?") > 0, "?", strLine.Trim)
        Next
        Return ""
    End Function

    ''' <summary>The watch list's values, read back through the debug terminal, into the simulator.</summary>
    Friend Sub Read_Watches()
        Dim T As userctlTerminal = DebugTerm()
        With Doc_Win(iDocNum)
            If Not IsNothing(T) Then
                For i As Integer = 1 To .WatchCt
                    .WatchList(i).Value = strRead_Var(T, .WatchList(i).Name)
                Next
            End If
        End With
        If frmVELLENOTerminal.mnuSimulator.Checked Then frmSimulator.FillWatchWindow()
    End Sub

    ''' <summary>
    ''' Writes an edited watch (wWatchEdit) through the debug terminal as NAME=value and reads it
    ''' back; with no terminal the value is only kept.
    ''' </summary>
    Friend Sub Write_Watch(ByVal w As WATCH)
        Dim T As userctlTerminal = DebugTerm()
        w.Name = wWatchEdit.Name
        w.Value = wWatchEdit.Value
        If Not IsNothing(T) Then
            strSend_Line(T, w.Name & "=" & w.Value)
            w.Value = strRead_Var(T, w.Name)
        End If
    End Sub

    ''' <summary>The call stack in frmStackViewer, the innermost call on top and marked active.</summary>
    Friend Sub Fill_Stack_Viewer()
        If Not bStackViewer Then Exit Sub
        With frmStackViewer.lvStackViewer.Items
            .Clear()
            For i As Integer = iStackPtr To 1 Step -1
                .Add(New ListViewItem(New String() {"", iStack(i).ToString, i.ToString}, If(i = iStackPtr, 0, -1)))
            Next
        End With
    End Sub

    Private Sub tsbtnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnPause.Click
        If bPgmRunning Then
            bPgmPaused = True
            tsbtnPause.Enabled = False
            tsbtnStepInto.Enabled = True
        End If
    End Sub

    Private Sub tsbtnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnStop.Click
        tmrPgm.Stop()
        If iHighlightedLine > 0 Then Highlight_Line(iHighlightedLine, False)
        bPgmRunning = False
        bPgmPaused = False
        bPgmStepping = False
        bPgmHeld = False
        bPgmStopped = True
        iPgmCurLine = 0
        iStackPtr = 0
        tsbtnRun.Enabled = True
        tsbtnPause.Enabled = False
        tsbtnStop.Enabled = False
        tsbtnStepInto.Enabled = True
        Fill_Stack_Viewer()
    End Sub

    ''' <summary>
    ''' From a stop it starts the program as Run does and shows the first line; otherwise it
    ''' executes the highlighted line and stays in step mode.
    ''' </summary>
    Private Sub tsbtnStepInto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnStepInto.Click
        Dim bStart As Boolean = bPgmStopped
        If bStart Then tsbtnRun_Click(sender, e)
        tmrPgm.Stop()
        bPgmRunning = False
        bPgmPaused = False
        bPgmStepping = True
        tsbtnPause.Enabled = False
        tsbtnStepInto.Enabled = True
        If Not bStart Or iPgmCurLine = 0 Then Run_Line()
    End Sub

    Private Sub tsbtnBP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnBP.Click
        ToggleBrkPt()
    End Sub

    Private Sub tsbtnAddWatch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnAddWatch.Click
        addwatch_Click(sender, e)
        Read_Watches()
    End Sub

    ''' <summary>The run's error log, line by line, into the simulator's result window.</summary>
    Private Sub tsbtnErrorLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnErrorLog.Click
        For i As Integer = 1 To iErCt
            frmSimulator.Write_Result("Error " & ErLog(i).Er & " line " & ErLog(i).ErrLine & ": " & ErLog(i).ErrCode & " -> " & ErLog(i).ErrMsg)
        Next
    End Sub

    Private Sub tsbtnStackViewer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnStackViewer.Click
        frmStackViewer.MdiParent = frmVELLENOTerminal ' before its Load does, as for frmSimulator
        frmStackViewer.Show()
        Fill_Stack_Viewer()
    End Sub
End Class
