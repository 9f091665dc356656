Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' TIMER - PROCESSING CAPTURE DATA
    Private Sub tmrProcessCaptureData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProcessCaptureData.Tick
        ' This timer is switched off first because the DoEvents calls below would otherwise let it
        ' fire again and re-enter this handler. It is switched back on only at the very end, so
        ' every Exit Sub path leaves it off.
        tmrProcessCaptureData.Enabled = False
        tmrCaptureReadCommPort.Enabled = False          ' WAIT ON TMRPROCESSCAPTUREDATA DONE, BEFORE PROCESSING SERIAL DATA
        ' The flag can change only if other handlers run, and DoEvents is what lets them run. The
        ' copy below starts only once the flag is False.
        Do While IntmrCaptureReadCommPort
            Application.DoEvents()
        Loop
        Dim k As Integer
        Dim j As Double
        Dim i As Double
        Dim e3, e4 As Exception

        Dim strTmpRunTimeHoursMinutesSeconds As String

        Dim k2, k3 As Integer

        ' PUT THE LATEST CONTENT OF THE DATA RECEIVE BUFFER (receiveBytes) INTO THE TOTAL RAW DATA BUFFER (recieveRawData)
        For k = 1 To ReceiveBytesCounter
            ReceiveRawDataCounter = ReceiveRawDataCounter + 1
            ReDim Preserve RecieveRawData(ReceiveRawDataCounter + 2)
            RecieveRawData(ReceiveRawDataCounter) = ReceiveBytes(k)
        Next k
        ' The counter is reset before the read timer is back on, so no read can land between the
        ' copy and the reset.
        ReceiveBytesCounter = 0
        tmrCaptureReadCommPort.Enabled = True
        For i = RawParsingPointer To ReceiveRawDataCounter          ' START RAW PARSING POINTER && STOP AT NUMBER OF BYTES IN TOTAL RAW DATA BUFFER - DO
            ' Byte 2 starts a line and the next byte is its type letter. Counter - i > 40 means
            ' bytes up to i + 41 exist, which is enough for a C line. A W line needs bytes up to i
            ' + 47, so that is checked again below. A start byte without enough data behind it is
            ' not consumed, and a later tick scans it again from RawParsingPointer.
            If RecieveRawData(i) = 2 And ReceiveRawDataCounter - i > 40 Then    ' IF A NEW LINE WAS FOUND AN THERE IS ENOUGH DATA IN THE BUFFER THEN..
                ProcessDataBuffer = ""                                          ' WE HAVE AT LEAST ONE CHARACTER CLEAR THE PROCESS BUFFER
                ' The index advances before the line is known to be good. Every reject path below
                ' (unknown type, short W line, parse failure) steps it back, clamped at 0, so the
                ' next good line reuses the slot.
                PointIndexToArray = PointIndexToArray + 1                       ' INCREMENT THE PROCESS BUFFER ARRAY INDEX (1ST DIMENSION ONLY) e.g. C
                ReDim Preserve CorW(PointIndexToArray + 2)                      ' PRESERVE CURRENT DATA WHILE INCREASING BUFFER SIZE
                CorW(PointIndexToArray) = Chr(RecieveRawData(i + 1))            ' ADD NEW POINT TO THE PROCESS BUFFER  e.g. Capture or Watts

                If CorW(PointIndexToArray) = "C" Then

                    ' -----------------------------------------------------------------------------------
                    If CaptureLabelConfig = False Then
                        ' The first line's type chooses the axis labels for the whole capture.
                        ' CaptureLabelConfig then stops later lines, C or W, from relabelling.
                        YAxesCaptureLabel(0) = "NOT USED"
                        YAxesCaptureLabel(1) = "Volts"
                        YAxesCaptureLabel(2) = "Milliamps"
                        YAxesCaptureLabel(3) = "Temp"
                        YAxesCaptureLabel(4) = "InputVolts"
                        YAxesCaptureLabel(5) = "mAh"
                        YAxesCaptureLabel(6) = "MISC"

                        cbxCaptureVolts.Text = YAxesCaptureLabel(1)
                        lblCaptureVoltsLabel.Text = YAxesCaptureLabel(1)
                        cbxCaptureAmps.Text = YAxesCaptureLabel(2)
                        lblCaptureAmpsLabel.Text = YAxesCaptureLabel(2)
                        cbxCaptureTemp.Text = YAxesCaptureLabel(3)
                        lblCaptureTempLabel.Text = YAxesCaptureLabel(3)
                        cbxCaptureInputV_Watts.Text = YAxesCaptureLabel(4)
                        lblCaptureInputV_WattsLabel.Text = YAxesCaptureLabel(4)
                        cbxCapturemAh_HP.Text = YAxesCaptureLabel(5)
                        lblCapturemAh_HPLabel.Text = YAxesCaptureLabel(5)

                        ' Clearing and redrawing here makes the new labels show before any trace
                        ' is drawn.
                        objGraphicsCapture.Clear(Color.White)
                        Draw_Capture_Graph(objGraphicsCapture)
                        CaptureLabelConfig = True
                    End If
                    ' -----------------------------------------------------------------------------------

                    For k2 = 2 To 41                                                                    ' SO WE HAVE A POSSIBLE CANDIDATE
                        ProcessDataBuffer = ProcessDataBuffer + Chr(RecieveRawData(i + k2))             ' MOVE REMAINING CHARACTERS OF THE LINE TO PROCESS BUFFER
                    Next k2

                    ' After the loop's own step of 1, scanning resumes at byte i + 42. That is the
                    ' first byte after this 42-byte line: start byte, type letter and 40
                    ' characters. The For bounds were evaluated once, so bytes appended later are
                    ' handled on the next tick.
                    i = i + 41
                    ' RawParsingPointer moves only when a whole line is taken. The next tick
                    ' resumes at this line's last byte, so an unfinished line at the tail is
                    ' looked at again once more bytes have arrived.
                    RawParsingPointer = i                                                               ' CANDIDATE FOUND RESET TOTAL RAW DATA BUF POINTER TO THE END OF THIS LINE - 1

                    'PARSE VOLTS
                    Try
                        ReDim Preserve Volts(PointIndexToArray + 2)
                        ' C line layout, 1-based in ProcessDataBuffer: volts 1-5, label 6-13,
                        ' input volts 14-18, temp 19-22, unit 23, mA 24-27, mAh 28-31, hours
                        ' 32-33, minutes 35-36, seconds 38-39.
                        Volts(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 1, 5))
                        ' "##.00" drops a leading zero, so 0.5 shows as ".50" and 12.6 as "12.60".
                        lblCaptureVolts.Text = Format(Volts(PointIndexToArray), "##.00")

                        ' PARSE CAPACITY (mAh or Watts)
                        ReDim Preserve Label(PointIndexToArray + 2)
                        Label(PointIndexToArray) = Mid(ProcessDataBuffer, 6, 8)

                        'PARSE INPUT VOLTS (Discharge)
                        ReDim Preserve InputVoltage(PointIndexToArray + 2)
                        InputVoltage(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 14, 5))
                        lblCaptureInputV_Watts.Text = Format(InputVoltage(PointIndexToArray), "##.00")

                        ' PARSE TEMP
                        ReDim Preserve Temp(PointIndexToArray + 2)
                        ReDim Preserve TempChar(PointIndexToArray + 2)
                        ' When the temperature field reads " non", 0 is stored with unit "F"
                        ' instead of calling CDbl, which would throw on that text.
                        If Mid(ProcessDataBuffer, 19, 4) = " non" Then
                            Temp(PointIndexToArray) = 0
                            lblCaptureTemp.Text = Temp(PointIndexToArray).ToString
                            TempChar(PointIndexToArray) = "F"
                        Else
                            Temp(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 19, 4))
                            lblCaptureTemp.Text = Temp(PointIndexToArray).ToString
                            TempChar(PointIndexToArray) = Mid(ProcessDataBuffer, 23, 1)
                        End If

                        ' PARSE AMPS
                        ReDim Preserve mA(PointIndexToArray + 2)
                        mA(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 24, 4))
                        lblCaptureAmps.Text = mA(PointIndexToArray).ToString

                        ' PARSE mAh OR HP
                        ReDim Preserve AccumulatedCurrent(PointIndexToArray + 2)
                        AccumulatedCurrent(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 28, 4))
                        lblCapturemAh_HP.Text = AccumulatedCurrent(PointIndexToArray).ToString

                        ' PARSE HH MM SS
                        ReDim Preserve Hours(PointIndexToArray + 2)
                        Hours(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 32, 2))
                        ReDim Preserve Minutes(PointIndexToArray + 2)
                        Minutes(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 35, 2))
                        ReDim Preserve Seconds(PointIndexToArray + 2)
                        Seconds(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 38, 2))

                        ' A C line straight after a W line ends the capture. This line is neither
                        ' written nor plotted, and Exit Sub also skips re-enabling this timer.
                        If CorW(PointIndexToArray - 1) = "W" Then   ' STOP WRITING THE CHARGE FILE
                            Stop_Capture()
                            Exit Sub
                        Else
                            myCaptureStream.Write(CorW(PointIndexToArray) & "," & CStr(Volts(PointIndexToArray)) & "," & Label(PointIndexToArray) & "," & CStr(InputVoltage(PointIndexToArray)) & "," & CStr(Temp(PointIndexToArray)) & "," & TempChar(PointIndexToArray) & "," & CStr(mA(PointIndexToArray)) & "," & CStr(AccumulatedCurrent(PointIndexToArray)) & "," & CStr(Hours(PointIndexToArray)) & "," & CStr(Minutes(PointIndexToArray)) & "," & CStr(Seconds(PointIndexToArray)) & ControlChars.NewLine)
                            ' Each line is flushed as it is written, so the file holds every line
                            ' written so far while the capture runs.
                            myCaptureStream.Flush()

                            ' PROCESS RUNTIME TO DISPLAY THE CURRENT TIME OF THE DISCHARGE OR CHARGE PROCESS
                            If Mid(Label(PointIndexToArray), 1, 5) = "Charg" Then
                                ' Single-digit parts are padded with a zero, so 1 h 5 min 9 s
                                ' shows "01:05:09". Values of 10 or more print as they are.
                                If Len(Hours(PointIndexToArray).ToString) = 1 Then
                                    strTmpRunTimeHoursMinutesSeconds = "0" & Hours(PointIndexToArray).ToString & ":"
                                Else
                                    strTmpRunTimeHoursMinutesSeconds = Hours(PointIndexToArray).ToString & ":"
                                End If

                                If Len(Minutes(PointIndexToArray).ToString) = 1 Then
                                    strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & "0" & Minutes(PointIndexToArray).ToString & ":"
                                Else
                                    strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & Minutes(PointIndexToArray).ToString & ":"
                                End If

                                If Len(Seconds(PointIndexToArray).ToString) = 1 Then
                                    strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & "0" & Seconds(PointIndexToArray).ToString
                                Else
                                    strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & Seconds(PointIndexToArray).ToString
                                End If

                                lblCaptureRunTimeData.Text = strTmpRunTimeHoursMinutesSeconds

                            Else    ' STOP WRITING THE CHARGE FILE - CHARGE DONE
                                ' Any C line whose label does not start with "Charg" ends the
                                ' capture. It has already been written to the file above but is
                                ' not plotted.
                                Stop_Capture()
                                Exit Sub
                            End If
                        End If

                    Catch e3
                        ' CDbl throws on a non-numeric field and the index is rolled back here.
                        ' RawParsingPointer has already moved past the line, so the line is
                        ' dropped, not retried. Labels set from fields parsed before the failing
                        ' one keep their new text.
                        PointIndexToArray = PointIndexToArray - 1
                        If PointIndexToArray < 0 Then PointIndexToArray = 0
                    End Try

                ElseIf CorW(PointIndexToArray) = "W" And ReceiveRawDataCounter - i > 46 Then


                    ' -----------------------------------------------------------------------------------
                    If CaptureLabelConfig = False Then
                        ' W lines relabel slots 2, 4 and 5 as Amps, Watts and HP. The plot section
                        ' uses the same slots for AccumulatedCurrent, Watts and HP.
                        YAxesCaptureLabel(0) = "NOT USED"
                        YAxesCaptureLabel(1) = "Volts"
                        YAxesCaptureLabel(2) = "Amps"
                        YAxesCaptureLabel(3) = "Temp"
                        YAxesCaptureLabel(4) = "Watts"
                        YAxesCaptureLabel(5) = "HP"
                        YAxesCaptureLabel(6) = "MISC"

                        cbxCaptureVolts.Text = YAxesCaptureLabel(1)
                        lblCaptureVoltsLabel.Text = YAxesCaptureLabel(1)
                        cbxCaptureAmps.Text = YAxesCaptureLabel(2)
                        lblCaptureAmpsLabel.Text = YAxesCaptureLabel(2)
                        cbxCaptureTemp.Text = YAxesCaptureLabel(3)
                        lblCaptureTempLabel.Text = YAxesCaptureLabel(3)
                        cbxCaptureInputV_Watts.Text = YAxesCaptureLabel(4)
                        lblCaptureInputV_WattsLabel.Text = YAxesCaptureLabel(4)
                        cbxCapturemAh_HP.Text = YAxesCaptureLabel(5)
                        lblCapturemAh_HPLabel.Text = YAxesCaptureLabel(5)

                        objGraphicsCapture.Clear(Color.White)
                        Draw_Capture_Graph(objGraphicsCapture)
                        CaptureLabelConfig = True
                    End If
                    ' -----------------------------------------------------------------------------------

                    For k3 = 2 To 47                                                                    ' SO WE HAVE A POSSIBLE CANDIDATE
                        ProcessDataBuffer = ProcessDataBuffer + Chr(RecieveRawData(i + k3))             ' MOVE REMAINING CHARACTERS OF THE LINE TO PROCESS BUFFER
                    Next k3

                    i = i + 47
                    RawParsingPointer = i                                                               ' CANDIDATE FOUND RESET TOTAL RAW DATA BUF POINTER TO THE END OF THIS LINE - 1

                    ' PARSE INTERNAL TEMP
                    Try
                        ' PARSE TEMP
                        ReDim Preserve Temp(PointIndexToArray + 2)
                        ' W line layout: temp 1-4, unit 5, label 6-9, amps 10-14, Label2 15-21,
                        ' volts 22-26, watts 27-32, HP 33-37, and the time or stored tag from 38.
                        ReDim Preserve TempChar(PointIndexToArray + 2)
                        ' A blank temperature field is handled the same way: 0 with unit "F", with
                        ' no CDbl call.
                        If Mid(ProcessDataBuffer, 1, 4) = "    " Then
                            Temp(PointIndexToArray) = 0
                            lblCaptureTemp.Text = Temp(PointIndexToArray).ToString
                            TempChar(PointIndexToArray) = "F"
                        Else
                            Temp(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 1, 4))
                            lblCaptureTemp.Text = Temp(PointIndexToArray).ToString
                            TempChar(PointIndexToArray) = Mid(ProcessDataBuffer, 5, 1)
                        End If

                        ReDim Preserve Label(PointIndexToArray + 2)
                        Label(PointIndexToArray) = Mid(ProcessDataBuffer, 6, 4)

                        ' PARSE AMPS
                        ReDim Preserve AccumulatedCurrent(PointIndexToArray + 2)
                        ' For W lines AccumulatedCurrent holds the amps field. It is shown and
                        ' plotted in the amps slot, not the mAh slot.
                        AccumulatedCurrent(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 10, 5))
                        lblCaptureAmps.Text = Format(AccumulatedCurrent(PointIndexToArray), "##.00")

                        ' PARSE CAPACITY (mAh or Watts)
                        ReDim Preserve Label2(PointIndexToArray + 2)
                        Label2(PointIndexToArray) = Mid(ProcessDataBuffer, 15, 7)

                        'PARSE VOLTS
                        ReDim Preserve Volts(PointIndexToArray + 2)
                        Volts(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 22, 5))
                        lblCaptureVolts.Text = Format(Volts(PointIndexToArray), "##.00")

                        'PARSE WATTS
                        ReDim Preserve Watts(PointIndexToArray + 2)
                        Watts(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 27, 6))
                        lblCaptureInputV_Watts.Text = Format(Watts(PointIndexToArray), "###0.0")

                        'PARSE mWattHours
                        ReDim Preserve Watt_Hours(PointIndexToArray + 2)
                        ' Each W point adds Watts / 3600 to the previous slot's running sum;
                        ' 7.2 adds 0.002. C lines never write Watt_Hours, so after a C point the
                        ' sum starts from that slot's value, which is 0 if it was never set.
                        Watt_Hours(PointIndexToArray) = Watt_Hours(PointIndexToArray - 1) + Watts(PointIndexToArray) / 3600

                        'PARSE HP  (mAh)
                        ReDim Preserve HP(PointIndexToArray + 2)
                        HP(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 33, 5))
                        lblCapturemAh_HP.Text = Format(HP(PointIndexToArray), "#0.00")

                        ReDim Preserve Label3(PointIndexToArray + 2)

                        ' PARSE HH MM SS
                        ReDim Preserve Hours(PointIndexToArray + 2)
                        ReDim Preserve Minutes(PointIndexToArray + 2)
                        ReDim Preserve Seconds(PointIndexToArray + 2)

                        ' Character 39 is "S" when the eight characters from 38 hold the
                        ' "[STORED]" tag instead of a time. Such lines never set Hours, Minutes or
                        ' Seconds for this slot.
                        If Mid(ProcessDataBuffer, 39, 1) = "S" Then
                            ' STORED DATA
                            Label3(PointIndexToArray) = Mid(ProcessDataBuffer, 38, 8)
                        Else
                            Hours(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 38, 2))
                            Minutes(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 41, 2))
                            Seconds(PointIndexToArray) = CDbl(Mid(ProcessDataBuffer, 44, 2))
                        End If

                        ' Stored lines carry no time, so the test runs only when both this point
                        ' and the previous one have one.
                        If Label3(PointIndexToArray) <> "[STORED]" And Label3(PointIndexToArray - 1) <> "[STORED]" Then
                            ' Elapsed seconds going backwards stops the capture before this line
                            ' is written. For example, a previous 01:00:00 (3600 s) followed by
                            ' 00:00:05 (5 s) stops it.
                            If Hours(PointIndexToArray) * 60 * 60 + Minutes(PointIndexToArray) * 60 + Seconds(PointIndexToArray) < Hours(PointIndexToArray - 1) * 60 * 60 + Minutes(PointIndexToArray - 1) * 60 + Seconds(PointIndexToArray - 1) Then

                                Stop_Capture()
                                Exit Sub
                            End If
                        End If

                        '--------------------------------------------------
                        If Mid(ProcessDataBuffer, 39, 1) = "S" Then
                            ' STORED DATA
                            myCaptureStream.Write(CorW(PointIndexToArray) & "," & CStr(Temp(PointIndexToArray)) & "," & TempChar(PointIndexToArray) & "," & Label(PointIndexToArray) & "," & CStr(AccumulatedCurrent(PointIndexToArray)) & "," & Label2(PointIndexToArray) & "," & CStr(Volts(PointIndexToArray)) & "," & CStr(Watts(PointIndexToArray)) & "," & CStr(HP(PointIndexToArray)) & "," & Label3(PointIndexToArray) & ", , ," & CStr(Watt_Hours(PointIndexToArray)) & ControlChars.NewLine)
                            myCaptureStream.Flush()
                        Else
                            ' Both writes give 13 fields. A stored line puts Label3 and two blank
                            ' fields where hours, minutes and seconds go, so its columns line up
                            ' with timed lines.
                            myCaptureStream.Write(CorW(PointIndexToArray) & "," & CStr(Temp(PointIndexToArray)) & "," & TempChar(PointIndexToArray) & "," & Label(PointIndexToArray) & "," & CStr(AccumulatedCurrent(PointIndexToArray)) & "," & Label2(PointIndexToArray) & "," & CStr(Volts(PointIndexToArray)) & "," & CStr(Watts(PointIndexToArray)) & "," & CStr(HP(PointIndexToArray)) & "," & CStr(Hours(PointIndexToArray)) & "," & CStr(Minutes(PointIndexToArray)) & "," & CStr(Seconds(PointIndexToArray)) & "," & CStr(Watt_Hours(PointIndexToArray)) & ControlChars.NewLine)
                            myCaptureStream.Flush()
                        End If

                        '--------------------------------------------------

                        If Label3(PointIndexToArray) <> "[STORED]" Then


                            If Len(Hours(PointIndexToArray).ToString) = 1 Then
                                strTmpRunTimeHoursMinutesSeconds = "0" & Hours(PointIndexToArray).ToString & ":"
                            Else
                                strTmpRunTimeHoursMinutesSeconds = Hours(PointIndexToArray).ToString & ":"
                            End If

                            If Len(Minutes(PointIndexToArray).ToString) = 1 Then
                                strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & "0" & Minutes(PointIndexToArray).ToString & ":"
                            Else
                                strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & Minutes(PointIndexToArray).ToString & ":"
                            End If

                            If Len(Seconds(PointIndexToArray).ToString) = 1 Then
                                strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & "0" & Seconds(PointIndexToArray).ToString
                            Else
                                strTmpRunTimeHoursMinutesSeconds = strTmpRunTimeHoursMinutesSeconds & Seconds(PointIndexToArray).ToString
                            End If

                            lblCaptureRunTimeData.Text = strTmpRunTimeHoursMinutesSeconds
                        End If

                    Catch e4
                        ' This has the same effect as the C-line rollback: the bad W line is
                        ' dropped and its slot is reused.
                        PointIndexToArray = PointIndexToArray - 1
                        If PointIndexToArray < 0 Then PointIndexToArray = 0
                    End Try
                Else    ' LOOKED TO BE INVALID LINE
                    ' This is reached for any type letter other than C or W. It is also reached
                    ' for a W line with fewer than 47 bytes behind it. Neither moves
                    ' RawParsingPointer, so a short W line is parsed on a later tick.
                    PointIndexToArray = PointIndexToArray - 1
                    If PointIndexToArray < 0 Then PointIndexToArray = 0
                End If   ' IF A NEW LINE WAS FOUND, PARSE THE OUTLINE OF IT
            End If       ' IF A NEW LINE WAS FOUND AN THERE IS ENOUGH DATA IN THE BUFFER THEN..
        Next i          ' CONTINUE PARSING FOR KEY POINTER STARTER AT LAST POSITION OF RAWPARSINGPOINTER && STOP AT NUMBER OF BYTES IN TOTAL RAW DATA BUFFER - UNTIL PARSING DONE     

        '-------------------------------------------------------------------------------------------
        '--  NOW START PLOTTING TO THE SCREEN ------------------------
        '-------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------

        'PARSE DATA FROM VARIABLES - GRAPH IT
        Dim tmpPointIndexToGraph As Double

        ' With RefreshPoints set, every point from index 2 up is redrawn once and the flag is
        ' cleared. Otherwise only the segment ending at the newest point is drawn.
        If RefreshPoints = True Then
            tmpPointIndexToGraph = 2
            RefreshPoints = False

        Else
            tmpPointIndexToGraph = PointIndexToArray
        End If

        ' Each segment runs from point j - 1 to point j. The j > 1 tests below stop drawing when
        ' the newest index is 0 or 1.
        For j = tmpPointIndexToGraph To PointIndexToArray        ' SKIP VOLTS VALUE AT INDEX 0 AND 1
            If CorW(j) = "C" Then

                ' XAxesCaptureMax is in minutes, hence the * 60. X runs from CaptureGraphOffset(7)
                ' at 0 s to CaptureGraphOffset(8) at full scale. On a 60-minute axis, 1800 s
                ' elapsed gives ratio 0.5, halfway between the two offsets.
                tmpXAxesForPlotting = Hours(j - 1) * 60 * 60 + Minutes(j - 1) * 60 + Seconds(j - 1)
                tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * 60)
                tmpPointLastPoint.X = ((CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting) + CaptureGraphOffset(7)

                tmpXAxesForPlotting = Hours(j) * 60 * 60 + Minutes(j) * 60 + Seconds(j)
                tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * 60)

                If tmpPointRatioForPlotting > 1 Then
                    tmpPointRatioForPlotting = 1
                    ' The X axis only grows. A point past the end is clamped to the right edge,
                    ' and the axis becomes 1.5 times the elapsed minutes; 4000 s gives 100
                    ' minutes.
                    XAxesCaptureMax = tmpXAxesForPlotting * 1.5 / 60
                    Refresh_Capture_Graph()
                End If

                tmpPoint.X = ((CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting) + CaptureGraphOffset(7)

                ' PLOT VOLTS

                ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                lblCaptureVolts.ForeColor = tbxCaptureVolts.BackColor
                lblCaptureVoltsLabel.ForeColor = tbxCaptureVolts.BackColor

                penCapture.Color = tbxCaptureVolts.BackColor

                ' MAKE SURE USER WANTS TO SEE THIS PLOT
                If cbxCaptureVolts.Checked = True And j > 1 Then

                    ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                    tmpPointRatioForPlotting = Volts(j) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                    ' The volts scale is raised to 1.2 times the value and the graph redrawn,
                    ' repeating until YAxesCaptureMaxACTUAL, read again after
                    ' Refresh_Capture_Graph, holds Volts(j). Scales are only ever raised here. The
                    ' read timer, enabled above, can run during these DoEvents calls.
                    Do While tmpPointRatioForPlotting > 1

                        YAxesCaptureMax(1) = Volts(j) * 1.2
                        Refresh_Capture_Graph()
                        tmpPointRatioForPlotting = Volts(j) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                        Application.DoEvents()

                    Loop

                    ' FIND LAST POINT TO DRAW LINE FROM
                    tmpPointRatioForPlottingLastPoint = Volts(j - 1) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                    tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                    ' Y is flipped. Ratio 1 sits CaptureGraphOffset(0) below the top and ratio 0
                    ' the same distance above the bottom. With height 400 and offset 20, ratio
                    ' 0.25 gives 360 * 0.75 + 20 = 290. Values below 0 fall under the lower
                    ' margin, since nothing clamps them.
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                    tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                    tmpPoint.Y = tmpYAxesForPlotting

                    objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If

                ' PLOT INPUT VOLTS OR WATTS

                ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                lblCaptureInputV_Watts.ForeColor = tbxCaptureInputV_Watts.BackColor
                lblCaptureInputV_WattsLabel.ForeColor = tbxCaptureInputV_Watts.BackColor

                penCapture.Color = tbxCaptureInputV_Watts.BackColor

                ' MAKE SURE USER WANTS TO SEE THIS PLOT
                If cbxCaptureInputV_Watts.Checked = True And j > 1 Then

                    ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                    tmpPointRatioForPlotting = InputVoltage(j) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                    Do While tmpPointRatioForPlotting > 1

                        ' The input-volts headroom factor is 1.4; 12.5 V sets 17.5.
                        YAxesCaptureMax(4) = InputVoltage(j) * 1.4
                        Refresh_Capture_Graph()
                        tmpPointRatioForPlotting = InputVoltage(j) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                        Application.DoEvents()

                    Loop

                    ' FIND LAST POINT TO DRAW LINE FROM
                    tmpPointRatioForPlottingLastPoint = InputVoltage(j - 1) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                    tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                    tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                    tmpPoint.Y = tmpYAxesForPlotting

                    objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If

                ' PLOT INTERNAL TEMP

                ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                lblCaptureTemp.ForeColor = tbxCaptureTemp.BackColor
                lblCaptureTempLabel.ForeColor = tbxCaptureTemp.BackColor

                penCapture.Color = tbxCaptureTemp.BackColor

                ' MAKE SURE USER WANTS TO SEE THIS PLOT
                If cbxCaptureTemp.Checked = True And j > 1 Then

                    ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                    tmpPointRatioForPlotting = Temp(j) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                    Do While tmpPointRatioForPlotting > 1

                        ' The temperature headroom factor is 1.1; 40 sets 44.
                        YAxesCaptureMax(3) = Temp(j) * 1.1
                        Refresh_Capture_Graph()
                        tmpPointRatioForPlotting = Temp(j) / YAxesCaptureMaxACTUAL(CaptureTempIndex)
                        Application.DoEvents()

                    Loop

                    ' FIND LAST POINT TO DRAW LINE FROM
                    tmpPointRatioForPlottingLastPoint = Temp(j - 1) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                    tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                    tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                    tmpPoint.Y = tmpYAxesForPlotting

                    objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If

                ' PLOT AMPS

                ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                lblCaptureAmps.ForeColor = tbxCaptureAmps.BackColor
                lblCaptureAmpsLabel.ForeColor = tbxCaptureAmps.BackColor

                penCapture.Color = tbxCaptureAmps.BackColor

                ' MAKE SURE USER WANTS TO SEE THIS PLOT
                If cbxCaptureAmps.Checked = True And j > 1 Then

                    ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                    tmpPointRatioForPlotting = mA(j) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                    Do While tmpPointRatioForPlotting > 1

                        ' The mA headroom factor is 1.5; 1200 sets 1800.
                        YAxesCaptureMax(2) = mA(j) * 1.5
                        Refresh_Capture_Graph()
                        tmpPointRatioForPlotting = mA(j) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)
                        Application.DoEvents()

                    Loop

                    ' FIND LAST POINT TO DRAW LINE FROM
                    tmpPointRatioForPlottingLastPoint = mA(j - 1) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                    tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                    tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                    tmpPoint.Y = tmpYAxesForPlotting

                    objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X, tmpPoint.Y)

                End If

                ' PLOT mAh_HP

                ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                lblCapturemAh_HP.ForeColor = tbxCapturemAh_HP.BackColor
                lblCapturemAh_HPLabel.ForeColor = tbxCapturemAh_HP.BackColor

                penCapture.Color = tbxCapturemAh_HP.BackColor

                ' MAKE SURE USER WANTS TO SEE THIS PLOT
                If cbxCapturemAh_HP.Checked = True And j > 1 Then

                    ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                    tmpPointRatioForPlotting = AccumulatedCurrent(j) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                    Do While tmpPointRatioForPlotting > 1

                        ' The mAh headroom factor is 2; 1500 sets 3000.
                        YAxesCaptureMax(5) = AccumulatedCurrent(j) * 2
                        Refresh_Capture_Graph()
                        tmpPointRatioForPlotting = AccumulatedCurrent(j) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)
                        Application.DoEvents()

                    Loop

                    ' FIND LAST POINT TO DRAW LINE FROM
                    tmpPointRatioForPlottingLastPoint = AccumulatedCurrent(j - 1) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                    tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                    ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                    tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                    tmpPoint.Y = tmpYAxesForPlotting

                    objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If
                '-----------------------------------------------------------------------------------------------------------  GRAPH IT
            ElseIf CorW(j) = "W" Then
                ' PLOT CONSTANT WATTS
                '-----------------------------------------------------------------------------------------------------------  GRAPH IT
                If Label3(j) <> "[STORED]" Then

                    ' Stored points are skipped here because they have no time to place on the X
                    ' axis.
                    tmpXAxesForPlotting = Hours(j - 1) * 60 * 60 + Minutes(j - 1) * 60 + Seconds(j - 1)
                    tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * 60)
                    tmpPointLastPoint.X = ((CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting) + CaptureGraphOffset(7)

                    tmpXAxesForPlotting = Hours(j) * 60 * 60 + Minutes(j) * 60 + Seconds(j)
                    tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * 60)

                    If tmpPointRatioForPlotting > 1 Then
                        tmpPointRatioForPlotting = 1
                        XAxesCaptureMax = tmpXAxesForPlotting * 1.5 / 60
                        Refresh_Capture_Graph()
                    End If

                    tmpPoint.X = ((CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting) + CaptureGraphOffset(7)

                    ' PLOT VOLTS

                    ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                    lblCaptureVolts.ForeColor = tbxCaptureVolts.BackColor
                    lblCaptureVoltsLabel.ForeColor = tbxCaptureVolts.BackColor

                    penCapture.Color = tbxCaptureVolts.BackColor

                    ' MAKE SURE USER WANTS TO SEE THIS PLOT
                    If cbxCaptureVolts.Checked = True And j > 1 Then

                        ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                        tmpPointRatioForPlotting = Volts(j) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                        Do While tmpPointRatioForPlotting > 1

                            YAxesCaptureMax(1) = Volts(j) * 1.2
                            Refresh_Capture_Graph()
                            tmpPointRatioForPlotting = Volts(j) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)
                            Application.DoEvents()

                        Loop

                        ' FIND LAST POINT TO DRAW LINE FROM
                        tmpPointRatioForPlottingLastPoint = Volts(j - 1) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                        tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                        tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                        tmpPoint.Y = tmpYAxesForPlotting

                        ' No segment is drawn from a stored point, since its slot holds no time
                        ' and so no meaningful X.
                        If Label3(j - 1) <> "[STORED]" Then
                            objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)
                        Else


                        End If

                    End If

                    ' PLOT INPUT VOLTS OR WATTS

                    ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                    lblCaptureInputV_Watts.ForeColor = tbxCaptureInputV_Watts.BackColor
                    lblCaptureInputV_WattsLabel.ForeColor = tbxCaptureInputV_Watts.BackColor

                    penCapture.Color = tbxCaptureInputV_Watts.BackColor

                    ' MAKE SURE USER WANTS TO SEE THIS PLOT
                    If cbxCaptureInputV_Watts.Checked = True And j > 1 Then

                        ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                        tmpPointRatioForPlotting = Watts(j) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                        Do While tmpPointRatioForPlotting > 1

                            ' Watts share slot 4 with input volts, using the same 1.4 factor.
                            YAxesCaptureMax(4) = Watts(j) * 1.4
                            Refresh_Capture_Graph()
                            tmpPointRatioForPlotting = Watts(j) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)
                            Application.DoEvents()

                        Loop

                        ' FIND LAST POINT TO DRAW LINE FROM
                        tmpPointRatioForPlottingLastPoint = Watts(j - 1) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                        tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                        tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                        tmpPoint.Y = tmpYAxesForPlotting

                        If Label3(j - 1) <> "[STORED]" Then
                            objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)
                        Else


                        End If

                    End If

                    ' PLOT INTERNAL TEMP

                    ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                    lblCaptureTemp.ForeColor = tbxCaptureTemp.BackColor
                    lblCaptureTempLabel.ForeColor = tbxCaptureTemp.BackColor

                    penCapture.Color = tbxCaptureTemp.BackColor

                    ' MAKE SURE USER WANTS TO SEE THIS PLOT
                    If cbxCaptureTemp.Checked = True And j > 1 Then

                        ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                        tmpPointRatioForPlotting = Temp(j) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                        Do While tmpPointRatioForPlotting > 1

                            YAxesCaptureMax(3) = Temp(j) * 1.1
                            Refresh_Capture_Graph()
                            tmpPointRatioForPlotting = Temp(j) / YAxesCaptureMaxACTUAL(CaptureTempIndex)
                            Application.DoEvents()

                        Loop

                        ' FIND LAST POINT TO DRAW LINE FROM
                        tmpPointRatioForPlottingLastPoint = Temp(j - 1) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                        tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                        tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                        tmpPoint.Y = tmpYAxesForPlotting

                        If Label3(j - 1) <> "[STORED]" Then
                            objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)
                        Else


                        End If

                    End If

                    ' PLOT AMPS

                    ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                    lblCaptureAmps.ForeColor = tbxCaptureAmps.BackColor
                    lblCaptureAmpsLabel.ForeColor = tbxCaptureAmps.BackColor

                    penCapture.Color = tbxCaptureAmps.BackColor

                    ' MAKE SURE USER WANTS TO SEE THIS PLOT
                    If cbxCaptureAmps.Checked = True And j > 1 Then

                        ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                        tmpPointRatioForPlotting = AccumulatedCurrent(j) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                        Do While tmpPointRatioForPlotting > 1

                            ' For W points the amps slot plots AccumulatedCurrent, with the same
                            ' 1.5 factor as mA.
                            YAxesCaptureMax(2) = AccumulatedCurrent(j) * 1.5
                            Refresh_Capture_Graph()
                            tmpPointRatioForPlotting = AccumulatedCurrent(j) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)
                            Application.DoEvents()

                        Loop

                        ' FIND LAST POINT TO DRAW LINE FROM
                        tmpPointRatioForPlottingLastPoint = AccumulatedCurrent(j - 1) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                        tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                        tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                        tmpPoint.Y = tmpYAxesForPlotting

                        If Label3(j - 1) <> "[STORED]" Then
                            objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X, tmpPoint.Y)
                        Else


                        End If

                    End If

                    ' PLOT mAh_HP

                    ' CHANGE LABEL COLORS TO CORRESPOND TO LINE COLOR
                    lblCapturemAh_HP.ForeColor = tbxCapturemAh_HP.BackColor
                    lblCapturemAh_HPLabel.ForeColor = tbxCapturemAh_HP.BackColor

                    penCapture.Color = tbxCapturemAh_HP.BackColor

                    ' MAKE SURE USER WANTS TO SEE THIS PLOT
                    If cbxCapturemAh_HP.Checked = True And j > 1 Then

                        ' SEE IF WE NEED TO RESIZE GRAPH SCALE
                        tmpPointRatioForPlotting = HP(j) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                        Do While tmpPointRatioForPlotting > 1

                            ' HP shares slot 5 with mAh, using the same factor of 2.
                            YAxesCaptureMax(5) = HP(j) * 2
                            Refresh_Capture_Graph()
                            tmpPointRatioForPlotting = HP(j) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)
                            Application.DoEvents()

                        Loop

                        ' FIND LAST POINT TO DRAW LINE FROM
                        tmpPointRatioForPlottingLastPoint = HP(j - 1) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - LASTPOINT
                        tmpYAxesForPlottingLastPoint = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingLastPoint)) + CaptureGraphOffset(0)
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        ' CONVERT POINT CHECK TO FIT AREA IN GRAPH - CURRENT POINT
                        tmpYAxesForPlotting = ((pnlCaptureGraph.Height - (CaptureGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlotting)) + CaptureGraphOffset(0)
                        tmpPoint.Y = tmpYAxesForPlotting

                        If Label3(j - 1) <> "[STORED]" Then
                            objGraphicsCapture.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X, tmpPoint.Y)
                        Else


                        End If

                    End If

                End If
                '-----------------------------------------------------------------------------------------------------------  GRAPH IT
            End If
        Next j

        ' This is the only place that restarts this timer.
        tmrProcessCaptureData.Enabled = True
    End Sub
    ' END TIMER - PROCESSING CAPTURE DATA

End Class
