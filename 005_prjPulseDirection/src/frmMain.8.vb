Imports prjPulseDirection.modAccuStep
Imports System.IO.Ports
Imports System.Text

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

' ##### SEND & RECEIVE ######################################################
  Public Function SendToScript(ByRef Msg As String, Optional ByRef strPrStam As String = "PR VR", Optional ByRef blnEM3notKnown As Boolean = False, Optional ByRef blnStripQuotes As Boolean = False) As String

    ' Cleans a drive reply held in Msg and blanks out the echoed prefix strPrStam, together with
    ' the party address and checksum character when those are on, to leave only the value. Msg and
    ' strPrStam are ByRef, so the caller's strings change too. Any error returns "".
    Dim sOut As String
    Dim sIn As String
    Dim intOff As Short
    Dim intNumOfSpaces As Integer
    Dim sPad As String
    Dim i As Integer
    Dim sTemp As String
    Dim intChkSumOff As Integer
    Dim strTrimmedMsg As String
    Dim intTempOffset As Integer
    Dim intHold As Integer
    Dim lngTemp As Long

    sPad = ""
    strSend2ScptDbg = ""

    On Error GoTo SendToScript_Error

    strSend2ScptDbg = Msg

    '#########################################################################
    'Need to strip out CR and LF and other specail characters
    '#########################################################################
    intOff = 0
    ' Characters are replaced with a space rather than removed, so Msg keeps its length and later
    ' offsets stay valid. Trim below drops the spaces left at the ends.
    Do
      intOff = InStr(Msg, Chr(10))
      If intOff > 0 Then Mid(Msg, intOff) = " "
    Loop Until intOff = 0

    'Remove any question marks from the Message, if there are any
    intOff = 0
    Do
      intOff = InStr(Msg, Chr(63))
      If intOff > 0 Then Mid(Msg, intOff) = " "
    Loop Until intOff = 0

    'Remove anything of the CR "Carrage Return" from the Message, if there is any
    intOff = 0
    Do
      intOff = InStr(Msg, Chr(13))
      If intOff > 0 Then Mid(Msg, intOff) = " "
    Loop Until intOff = 0

    intOff = 0
    Do
      intOff = InStr(Msg, Chr(62))
      If intOff > 0 Then Mid(Msg, intOff) = " "
    Loop Until intOff = 0

    If blnStripQuotes = True Then
      intOff = 0
      Do
        intOff = InStr(Msg, Chr(34))
        If intOff > 0 Then Mid(Msg, intOff) = " "
      Loop Until intOff = 0
    End If

    'Check and Remove any ACK and/or NAK leftovers
    If blnCKenb = True Then

      blnACK = False

      intOff = 0
      Do
        intOff = InStr(Msg, Chr(6))
        If intOff > 0 Then
          blnACK = True
          Mid(Msg, intOff) = " "
        End If
      Loop Until intOff = 0

      ' This loop runs after the ACK loop, so a reply holding both ACK and NAK leaves blnACK
      ' False.
      intOff = 0
      Do
        intOff = InStr(Msg, Chr(21))
        If intOff > 0 Then
          blnACK = False
          tsslCyriRioStat.Text = " CyriRio status: " & strCyriRioStat & " -NAK Detected"
          Mid(Msg, intOff) = " "
        End If
      Loop Until intOff = 0

      ' strPrStam is ByRef, so the checksum character is appended to the caller's variable as
      ' well, and the prefix searched for below then ends in it. strCkSumVal must hold the number
      ' from the last serWrite; if it is empty the conversion fails and the function returns "".
      strPrStam = strPrStam & Chr(CInt(strCkSumVal))

    End If

    '#########################################################################
    'Extract the returned string value based on the send content
    '#########################################################################
    intOff = 0

    If blnParty = True Then

      intNumOfSpaces = 1

      ' VB evaluates And before Or, so this reads (strDN = "*" And iEM = 3) Or blnEM3notKnown, and
      ' both sides are always evaluated.
      If strDN = "*" And iEM = 3 Or blnEM3notKnown = True Then
        ' Starts one before the prefix, so the pad also covers the character just ahead of it.
        ' InStr gives 0 when the prefix is not found, hence the clamp.
        intOff = InStr(Msg, strPrStam) - 1
        If intOff < 0 Then intOff = 0
      Else
        ' Chr(Asc(strDN)) takes only the first character of strDN as the address. An empty strDN
        ' raises and the function returns "".
        intOff = InStr(Msg, Chr(Asc(strDN)) & strPrStam)
        If intOff < 1 Then
          ' The second try allows one space between the address and the prefix, and the pad grows
          ' by one to cover it.
          intOff = InStr(Msg, Chr(Asc(strDN)) & " " & strPrStam)
          intNumOfSpaces = intNumOfSpaces + 1
        End If
      End If

      ' Pad length is the prefix plus the address, plus the space if one was found. Example: "PR
      ' VR" with an address gives 6 spaces, or 7 with the space; with checksum enabled add one
      ' more.
      For i = 1 To Len(strPrStam) + intNumOfSpaces
        sPad = sPad & " "
      Next i

      ' When the address is not known, the pad is widened by intOff and written from position 1.
      ' This blanks everything before the prefix, the prefix itself and one character after it.
      ' Example: "xyPR VR 5" gives intOff 2 and a pad of 5+1+2 = 8 spaces, leaving "5".
      If blnEM3notKnown = True And intOff > 0 And Not (strPrStam = "PR DN") Then
        For i = 1 To intOff
          sPad = sPad & " "
        Next i

        intOff = 1
      End If

    Else

      intOff = InStr(Msg, strPrStam)
      For i = 1 To Len(strPrStam)
        sPad = sPad & " "
      Next i

    End If

    If intOff > 0 Then
      ' The Mid statement overwrites at most Len(sPad) characters and never lengthens Msg, so a
      ' pad running past the end is cut off.
      Mid(Msg, intOff) = sPad
    End If

    sTemp = Trim(Msg)
    If blnCKenb = True Then
      ' With checksum enabled, the last character is dropped as the checksum. An empty result
      ' gives Left a length of -1, which raises, and the function returns "".
      sTemp = Strings.Left(sTemp, Len(sTemp) - 1)
    End If

    sIn = sTemp
    SendToScript = sIn

' Every error path ends here with "".
SendToScript_Exit:
    Exit Function

SendToScript_Error:
    SendToScript = ""
    GoTo SendToScript_Exit

  End Function


  Public Function serRead() As String

    ' With checksum enabled the reply comes through wCK_Byte instead of ReadExisting.
    Dim sTemp As String = ""
    Dim Wck_Bt As New wCK_Byte

    ' Read errors are swallowed and the caller gets "".
    Try
      If blnCKenb = True Then
        sTemp = Wck_Bt.SetE
      Else
        sTemp = SerialPort1.ReadExisting
      End If
    Catch ex As Exception
    End Try

    Return sTemp
  End Function

  Public Sub serWrite(ByVal strWmsg As String)
    ' Sends one message, adding the party address and, when enabled, a checksum byte.
    Dim sTemp As String = ""
    Dim sTemp2 As String = ""
    Dim Wck_Bt As New wCK_Byte

    ' Cleared first, so a failed send leaves no checksum from an earlier message for SendToScript.
    strCkSumVal = ""
    Try
      If blnCKenb = True Then
        ' The last character of strWmsg is treated as the terminator. It is left out of the
        ' checksum and sent after the checksum byte. An empty strWmsg raises and nothing is sent.
        Dim intAsciValue As Integer = Asc(Strings.Right(strWmsg, 1))
        sTemp = intAsciValue.ToString()
        sTemp2 = Strings.Left(strWmsg, Len(strWmsg) - 1)
        If blnParty = True Then
          sTemp2 = strDN & sTemp2
        End If
        strCkSumVal = CaclCHK_SUM(sTemp2, 128).ToString()
        ' CByte raises for values above 255; the Catch swallows it and nothing is written.
        Wck_Bt.SetE(sTemp2, CByte(CInt(strCkSumVal)), CByte(CInt(sTemp)))
        ' Writes the body, then the checksum byte, then the terminator, which is Len(sTemp2) + 2
        ' bytes. Example: "PR VR" plus CR with address "1" gives sTemp2 "1PR VR" and 8 bytes
        ' written.
        SerialPort1.Write(Wck_Bt.bVal, 0, Len(sTemp2) + 2)
        ' Waits 200 ms after each checksummed write before returning.
        msDelay(200)
      Else
        If blnParty = True Then
          ' Without checksum the address goes in front and the message is sent unchanged,
          ' terminator included.
          strWmsg = strDN & strWmsg
        End If
        SerialPort1.Write(strWmsg)
      End If
    Catch ex As Exception
      strCkSumVal = ""
      MsgBox(ex.ToString())
    End Try
  End Sub

' ##### SETUP ###############################################################
  Private Sub SetComDefaults()

    lBaud = My.Settings.BaudRate
    parParity = Parity.None
    iDataBits = 8
    stpStopBits = My.Settings.StopBits
    encEncoding = Encoding.UTF8
    lngPortTimeOut = 1000

    ' Shows the port's current baud rate, not lBaud; the port only takes lBaud in SetCommSettings.
    tsslblBaud.Text = cboPort.Text & ":" & Format(SerialPort1.BaudRate, "")

    ' Only these five rates check a menu item. Any other saved rate leaves the menu as it was.
    Select Case lBaud
      Case 4800
        mnuBaud4800.Checked = True
        mnuBaud9600.Checked = False
        mnuBaud19200.Checked = False
        mnuBaud38400.Checked = False
        mnuBaud115200.Checked = False
      Case 9600
        mnuBaud4800.Checked = False
        mnuBaud9600.Checked = True
        mnuBaud19200.Checked = False
        mnuBaud38400.Checked = False
        mnuBaud115200.Checked = False
      Case 19200
        mnuBaud4800.Checked = False
        mnuBaud9600.Checked = False
        mnuBaud19200.Checked = True
        mnuBaud38400.Checked = False
        mnuBaud115200.Checked = False
      Case 38400
        mnuBaud4800.Checked = False
        mnuBaud9600.Checked = False
        mnuBaud19200.Checked = False
        mnuBaud38400.Checked = True
        mnuBaud115200.Checked = False
      Case 115200
        mnuBaud4800.Checked = False
        mnuBaud9600.Checked = False
        mnuBaud19200.Checked = False
        mnuBaud38400.Checked = False
        mnuBaud115200.Checked = True
    End Select
  End Sub

  Private Sub SetControls()

    Dim i As UInt32

    Try

      '#########################################################################
      'View Frames
      '#########################################################################
      SetViewFrames(False)

      tsslHartBeatInd.Image = Nothing

    Catch ex As Exception
      MsgBox(ex.ToString())
    End Try

  End Sub

  Public Sub SetCommSettings()

    Try

      ' PortName cannot be changed while the port is open, so the port is closed before the
      ' settings are applied.
      If SerialPort1.IsOpen Then
        SerialPort1.Close()
        tsslblComStat.Text = "Closed"
        tsslblPic.Image = imgPortClosed
      End If

      With SerialPort1
        If SerialPort1.IsOpen Then
        Else
          .PortName = cboPort.Text
        End If
        .BaudRate = lBaud
        .Parity = parParity
        .DataBits = iDataBits
        .StopBits = stpStopBits
        .Encoding = encEncoding
        .ReadTimeout = 1000
        ' ReadBufferSize must be set before Open, because setting it on an open port throws.
        .ReadBufferSize = 65530
      End With

      tsslblBaud.Text = Format(SerialPort1.PortName, "") & ":" & Format(SerialPort1.BaudRate, "")
      ' If Open fails, the Catch stops the heartbeat timer and shows the error. The labels then
      ' keep "Closed" if the port had been open.
      SerialPort1.Open()

      tsslblComStat.Text = "Open"
      tsslblPic.Image = imgPortOpen

      '#########################################################################
      'If there is a heartbeat set it up
      '#########################################################################
      If blnHeartBeat = True Then
        ' The heartbeat timer only starts once the port has opened.
        tmrHeartBeat.Enabled = True
      Else
        strCyriRioStat = "N/A"
        tsslCyriRioStat.Text = " CyriRio status: " & strCyriRioStat
      End If
    Catch ex As Exception
      tmrHeartBeat.Enabled = False
      MsgBox(ex.ToString())
    End Try

  End Sub

  Public Sub SetPARAview(iMode As Short, Optional iCloseLP As Short = 1)

    ' Modes 1 to 4 each set exactly one of blnMDM, blnMDO, blnMDT and blnMDV.
    Select Case iMode

      Case 1
        blnMDM = True
        blnMDO = False
        blnMDT = False
        blnMDV = False

        ' Pages are cleared and re-added, so each mode gets the same fixed tab order whatever was
        ' shown before.
        tabMain.TabPages.Clear()
        If blnHasENC = True Then
          tabMain.TabPages.Add(tbgAccuStep)
        End If
        tabMain.TabPages.Add(tbgComm)
        tabMain.TabPages.Add(tbgIO)
        tabMain.TabPages.Add(tbgMotion)
        tabMain.TabPages.Add(tbgDeviceID)

        TabMotion.TabPages.Clear()
        TabMotion.TabPages.Add(tpgMotion1)

        If blnHasENC = True Then
          fraTorque.Enabled = False          'TC motion
          txtMU.Enabled = True               'Make-up Step
          nupdnMU.Enabled = True             'Make-up Step
          lblMU.Enabled = True               'Make-up Step
          txtMF.Enabled = True               'Make-up Frequency
          nupdnMF.Enabled = True             'Make-up Frequency
          lblMF.Enabled = True               'Make-up Frequency
          cmdCF.Enabled = True               'Rsel
          txtC2.Enabled = True               'Encoder closed loop
          lblC2.Enabled = True               'Encoder closed loop
          nupdnAS.Enabled = True             'ACCU step
          txtAS.Enabled = True               'ACCU step
        Else
          txtC2.Enabled = False               'Encoder closed loop
          lblC2.Enabled = False               'Encoder closed loop
        End If

        lblSS.Enabled = False             'Torque Speed
        txtSS.Enabled = False             'Torque Speed
        nupdnSS.Enabled = False           'Torque Speed
        chkCI2.Enabled = True             'Status v Interrupt
        txtCM.Enabled = True              'Micrsteps/rev
        nupdnCM.Enabled = True            'Micrsteps/rev
        lblCM.Enabled = True              'Micrsteps/rev
        txtSD.Enabled = False             'Stop Deceleration
        nupdnSD.Enabled = False           'Stop Deceleration
        txtSD.Enabled = False
        txtSP.Enabled = False             'Subroutine address
        nupdnSP.Enabled = False           'Subroutine address
        lblSP.Enabled = False             'Subroutine address
        txtRC.Enabled = True              'Run Current
        nupdnRC.Enabled = True            'Run Current
        lblRC.Enabled = True              'Run Current
        txtHC.Enabled = True              'Hold Current
        nupdnHC.Enabled = True            'Hold Current
        lblHC.Enabled = True              'Hold Current
        txtHT.Enabled = True              'Delay Hold Down time
        nupdnHT.Enabled = True            'Delay Hold Down time
        lblHT.Enabled = True              'Delay Hold Down time
        txtMT.Enabled = False             'Delay Microstep Down time
        nupdnMT.Enabled = False           'Delay Microstep Down time
        lblMT.Enabled = False             'Delay Microstep Down time
        txtV.Enabled = False
        fraCI.Enabled = True
        nupdnID.Enabled = False
        txtID.Enabled = False
        lblID.Enabled = False

        ' Values above 2 are reset to 0 before Maximum drops to 2, instead of being clamped to 2.
        If nupdnAS.Value > 2 Then nupdnAS.Value = 0
        nupdnAS.Maximum = 2

        tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
              "     0=Off" & vbCrLf & _
              "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
              "     2=Use Max. System Speed (~3000 RPM) ")

      Case 2
        blnMDO = True
        blnMDM = False
        blnMDT = False
        blnMDV = False

        tabMain.TabPages.Clear()
        If blnHasENC = True Then
          tabMain.TabPages.Add(tbgAccuStep)
        End If
        tabMain.TabPages.Add(tbgComm)
        tabMain.TabPages.Add(tbgIO)
        tabMain.TabPages.Add(tbgMotion)
        tabMain.TabPages.Add(tbgDeviceID)

        TabMotion.TabPages.Clear()
        TabMotion.TabPages.Add(tpgMotion1)
        TabMotion.TabPages.Add(tpgMotion2)
        TabMotion.TabPages.Add(tpgMotion3)

        If blnHasENC = True Then
          fraTorque.Enabled = False          'TC motion
          txtMU.Enabled = True               'Make-up Step
          nupdnMU.Enabled = True             'Make-up Step
          lblMU.Enabled = True               'Make-up Step
          txtMF.Enabled = True               'Make-up Frequency
          nupdnMF.Enabled = True             'Make-up Frequency
          lblMF.Enabled = True               'Make-up Frequency
          cmdCF.Enabled = True               'Rsel
          txtC2.Enabled = True               'Encoder closed loop
          lblC2.Enabled = True               'Encoder closed loop
          nupdnAS.Enabled = True             'ACCU step
          txtAS.Enabled = True               'ACCU step
        Else
          txtC2.Enabled = False               'Encoder closed loop
          lblC2.Enabled = False               'Encoder closed loop
        End If


        lblSS.Enabled = False             'Torque Speed
        txtSS.Enabled = False             'Torque Speed
        nupdnSS.Enabled = False           'Torque Speed
        chkCI2.Enabled = False            'Status v Interrupt
        txtCM.Enabled = False             'Micrsteps/rev
        nupdnCM.Enabled = False           'Micrsteps/rev
        lblCM.Enabled = False             'Micrsteps/rev
        txtSD.Enabled = True              'Max. Deceleration
        nupdnSD.Enabled = True            'Max. Deceleration
        txtSD.Enabled = True              'Stop Deceleration
        txtSP.Enabled = True              'Subroutine address
        nupdnSP.Enabled = True            'Subroutine address
        lblSP.Enabled = True              'Subroutine address
        txtRC.Enabled = True              'Run Current
        nupdnRC.Enabled = True            'Run Current
        lblRC.Enabled = True              'Run Current
        txtHC.Enabled = True              'Hold Current
        nupdnHC.Enabled = True            'Hold Current
        lblHC.Enabled = True              'Hold Current
        txtHT.Enabled = True              'Delay Hold Down time
        nupdnHT.Enabled = True            'Delay Hold Down time
        lblHT.Enabled = True              'Delay Hold Down time
        txtMT.Enabled = True              'Delay Microstep Down time
        nupdnMT.Enabled = True            'Delay Microstep Down time
        lblMT.Enabled = True              'Delay Microstep Down time
        fraVEL.Enabled = False
        txtVC.Enabled = True              'The Maximum Microsteps/Rev
        txtV.Enabled = True
        fraCI.Enabled = False
        nupdnID.Enabled = True
        txtID.Enabled = True
        lblID.Enabled = True

        If nupdnAS.Value > 2 Then nupdnAS.Value = 0
        nupdnAS.Maximum = 2

        tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
          "     0=Off" & vbCrLf & _
          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
          "     2=Use Max. System Speed (~3000 RPM) ")

      Case 3
        blnMDT = True
        blnMDO = False
        blnMDM = False
        blnMDV = False
        ' Mode 3 allows a value of 3 and keeps the current value.
        nupdnAS.Maximum = 3

        tabMain.TabPages.Clear()
        ' Mode 3 always shows the AccuStep page, with or without an encoder.
        tabMain.TabPages.Add(tbgAccuStep)
        tabMain.TabPages.Add(tbgComm)
        tabMain.TabPages.Add(tbgIO)
        tabMain.TabPages.Add(tbgMotion)
        tabMain.TabPages.Add(tbgDeviceID)

        TabMotion.TabPages.Clear()
        TabMotion.TabPages.Add(tpgMotion1)
        TabMotion.TabPages.Add(tpgMotion3)

        If blnHasENC = True Then
          fraTorque.Enabled = True           'TC motion
          txtMU.Enabled = False              'Make-up Step
          nupdnMU.Enabled = False            'Make-up Step
          lblMU.Enabled = False              'Make-up Step
          txtMF.Enabled = False              'Make-up Frequency
          nupdnMF.Enabled = False            'Make-up Frequency
          lblMF.Enabled = False              'Make-up Frequency
          cmdCF.Enabled = False              'Rsel
          txtC2.Enabled = True               'Encoder closed loop
          lblC2.Enabled = True               'Encoder closed loop
          nupdnAS.Enabled = False            'ACCU step
          txtAS.Enabled = False              'ACCU step
        Else
          txtC2.Enabled = False               'Encoder closed loop
          lblC2.Enabled = False               'Encoder closed loop
        End If

        lblSS.Enabled = True              'Torque Speed
        txtSS.Enabled = True              'Torque Speed
        nupdnSS.Enabled = True            'Torque Speed
        lblSS.Text = "Torque speed (steps/sec.)"
        chkCI2.Enabled = False            'Status v Interrupt
        txtCM.Enabled = False             'Micrsteps/rev
        nupdnCM.Enabled = False           'Micrsteps/rev
        lblCM.Enabled = False             'Micrsteps/rev
        txtSD.Enabled = True              'Max. Deceleration
        nupdnSD.Enabled = True            'Max. Deceleration
        txtSD.Enabled = True              'Stop Deceleration
        txtSP.Enabled = True              'Subroutine address
        nupdnSP.Enabled = True            'Subroutine address
        lblSP.Enabled = True              'Subroutine address
        txtRC.Enabled = False             'Run Current
        nupdnRC.Enabled = False           'Run Current
        lblRC.Enabled = False             'Run Current
        txtHC.Enabled = False             'Hold Current
        nupdnHC.Enabled = False           'Hold Current
        lblHC.Enabled = False             'Hold Current
        txtHT.Enabled = False             'Delay Hold Down time
        nupdnHT.Enabled = False           'Delay Hold Down time
        lblHT.Enabled = False             'Delay Hold Down time
        txtMT.Enabled = False             'Delay Microstep Down time
        nupdnMT.Enabled = False           'Delay Microstep Down time
        lblMT.Enabled = False             'Delay Microstep Down time
        txtVC.Enabled = True              'The Maximum Microsteps/Rev
        txtV.Enabled = True
        fraCI.Enabled = False
        nupdnID.Enabled = True
        txtID.Enabled = True
        lblID.Enabled = True
        tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
          "     0=Off" & vbCrLf & _
          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
          "     2=Use Max. Torque Speed (See 'TS')")
      Case 4
        blnMDV = True
        blnMDO = False
        blnMDT = False
        blnMDM = False

        tabMain.TabPages.Clear()
        If blnHasENC = True Then
          tabMain.TabPages.Add(tbgAccuStep)
        End If
        tabMain.TabPages.Add(tbgComm)
        tabMain.TabPages.Add(tbgIO)
        tabMain.TabPages.Add(tbgMotion)
        tabMain.TabPages.Add(tbgDeviceID)

        TabMotion.TabPages.Clear()
        TabMotion.TabPages.Add(tpgMotion1)
        TabMotion.TabPages.Add(tpgMotion2)

        If blnHasENC = True Then
          fraTorque.Enabled = False          'TC motion
          txtMU.Enabled = True               'Make-up Step
          nupdnMU.Enabled = True             'Make-up Step
          lblMU.Enabled = True               'Make-up Step
          txtMF.Enabled = True               'Make-up Frequency
          nupdnMF.Enabled = True             'Make-up Frequency
          lblMF.Enabled = True               'Make-up Frequency
          cmdCF.Enabled = True               'Rsel
          txtC2.Enabled = True               'Encoder closed loop
          lblC2.Enabled = True               'Encoder closed loop
          nupdnAS.Enabled = True             'ACCU step
          txtAS.Enabled = True               'ACCU step
        Else
          txtC2.Enabled = False               'Encoder closed loop
          lblC2.Enabled = False               'Encoder closed loop
        End If

        lblSS.Enabled = False             'Torque Speed
        txtSS.Enabled = False             'Torque Speed
        nupdnSS.Enabled = False           'Torque Speed
        chkCI2.Enabled = False            'Status v Interrupt
        txtCM.Enabled = False             'Micrsteps/rev
        nupdnCM.Enabled = False           'Micrsteps/rev
        lblCM.Enabled = False             'Micrsteps/rev
        txtSD.Enabled = True              'Max. Deceleration
        nupdnSD.Enabled = True            'Max. Deceleration
        txtSD.Enabled = True              'Stop Deceleration
        txtSP.Enabled = True              'Subroutine address
        nupdnSP.Enabled = True            'Subroutine address
        lblSP.Enabled = True              'Subroutine address
        txtRC.Enabled = True              'Run Current
        nupdnRC.Enabled = True            'Run Current
        lblRC.Enabled = True              'Run Current
        txtHC.Enabled = True              'Hold Current
        nupdnHC.Enabled = True            'Hold Current
        lblHC.Enabled = True              'Hold Current
        txtHT.Enabled = True              'Delay Hold Down time
        nupdnHT.Enabled = True            'Delay Hold Down time
        lblHT.Enabled = True              'Delay Hold Down time
        txtMT.Enabled = True              'Delay Microstep Down time
        nupdnMT.Enabled = True            'Delay Microstep Down time
        lblMT.Enabled = True              'Delay Microstep Down time
        fraVEL.Enabled = True
        txtVC.Enabled = True             'The Maximum Microsteps/Rev
        txtV.Enabled = True
        fraCI.Enabled = False
        nupdnID.Enabled = True
        txtID.Enabled = True
        lblID.Enabled = True

        If nupdnAS.Value > 2 Then nupdnAS.Value = 0
        nupdnAS.Maximum = 2

        tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
          "     0=Off" & vbCrLf & _
          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
          "     2=Use Max. System Speed (~3000 RPM) ")

      Case Else
        ' An unknown mode only marks the selection red. Flags, pages and controls stay as the last
        ' valid mode set them.
        fraAppSelect.ForeColor = Color.Red

    End Select
    ' The factory tab stays last while factory tweaks are on.
    If blnFactory And Not tabMain.TabPages.Contains(tbgFactory) Then tabMain.TabPages.Add(tbgFactory)

  End Sub


End Class
