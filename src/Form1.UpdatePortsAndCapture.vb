' Drives a device over one serial port picked in four checkboxes. A scan probes ports and pages
' the ones found into the boxes. A transfer sends a hex-text file to the device in blocks, and a
' capture streams device bytes into a buffer while an output file stays open. All three use the
' shared m_CommPort, and the port number comes from PortNumber1 to PortNumber4, which
' UpdateCheckboxes sets from the scan results. Waiting happens on the UI thread: the code raises a
' flag such as WaitForRead or WaitForPortSelection, enables timers, and loops on
' Application.DoEvents until a timer tick or another handler clears the flag.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " DEMO CAPTURE DATA STUFF "

    Private Sub btnDebugCapturePopulate_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs)
    End Sub

    Private Sub btnDebugCaptureUpdate_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs)
    End Sub



    ''' <summary>
    ''' Fills the six capture readouts with random demo values. Each value and its caption take
    ''' their text colour from the back colour of the matching colour box, so a colour picked in a
    ''' box shows on these labels at the next tick.
    ''' </summary>
    Private Sub tmrDemoCapture_Tick(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                        Handles tmrDemoCapture.Tick

        ' The interval is set on every tick, so any starting interval applies only to the first
        ' tick, and all later ticks come 1000 ms apart.
        tmrDemoCapture.Interval = 1000

        lblCaptureVolts.ForeColor = tbxCaptureVolts.BackColor
        lblCaptureVoltsLabel.ForeColor = tbxCaptureVolts.BackColor
        ' Rnd with a positive argument returns the next number in [0, 1) whatever the argument, so
        ' the range comes from the scaling. Multiplying by 100, rounding with CInt and dividing by
        ' 10 gives one decimal place from 0.0 to 10.0; for example 0.4567 becomes 46, then 4.6.
        lblCaptureVolts.Text = (CInt(Rnd(10) * 100) / 10).ToString()
        lblCaptureVoltsLabel.Text = "Volts"

        lblCaptureAmps.ForeColor = tbxCaptureAmps.BackColor
        lblCaptureAmpsLabel.ForeColor = tbxCaptureAmps.BackColor
        ' Same scaling as volts, so this value also runs from 0.0 to 10.0; the argument 5 does not
        ' narrow it.
        lblCaptureAmps.Text = (CInt(Rnd(5) * 100) / 10).ToString()
        lblCaptureAmpsLabel.Text = "Amps"

        lblCaptureTemp.ForeColor = tbxCaptureTemp.BackColor
        lblCaptureTempLabel.ForeColor = tbxCaptureTemp.BackColor
        ' Scaling by 1000 before dividing by 10 gives 0.0 to 100.0; for example 0.4567 gives 457,
        ' then 45.7.
        lblCaptureTemp.Text = (CInt(Rnd(100) * 1000) / 10).ToString()
        lblCaptureTempLabel.Text = "Temp"

        lblCaptureInputV_Watts.ForeColor = tbxCaptureInputV_Watts.BackColor
        lblCaptureInputV_WattsLabel.ForeColor = tbxCaptureInputV_Watts.BackColor
        ' The scale here is 100 as well, so this readout stays within 0.0 to 10.0.
        lblCaptureInputV_Watts.Text = (CInt(Rnd(150) * 100) / 10).ToString()
        lblCaptureInputV_WattsLabel.Text = "Input V"

        lblCapturemAh_HP.ForeColor = tbxCapturemAh_HP.BackColor
        lblCapturemAh_HPLabel.ForeColor = tbxCapturemAh_HP.BackColor
        lblCapturemAh_HP.Text = (CInt(Rnd(10) * 100) / 10).ToString()
        lblCapturemAh_HPLabel.Text = "mAh"

        lblCaptureMisc.ForeColor = tbxCapturemMISC.BackColor
        lblCaptureMiscLabel.ForeColor = tbxCapturemMISC.BackColor
        lblCaptureMisc.Text = (CInt(Rnd(10) * 100) / 10).ToString()
        lblCaptureMiscLabel.Text = "Misc"

    End Sub

#End Region


    '________________________________________________________________________________
    ' LOAD THE XTREMA
    '______________________________________________________________________________


    Private Function IsPortAvailable(ByVal ComPort As Integer) As Boolean

        ' A port counts as available when the shared m_CommPort can open it at 115200 baud, 8 data
        ' bits, no parity and one stop bit, then close it. Any exception in either call gives
        ' False. It reuses the same m_CommPort object as the transfer and capture code.
        Try
            m_CommPort.Open(ComPort, 115200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)

            ' Closing at once leaves the port free for the chosen operation to open later.
            m_CommPort.Close()

            Return True

        Catch
            Return False

        End Try

    End Function


    ''' <summary>
    ''' Only picks the file path; nothing is read until btnLoadXtrema_Click opens the path in
    ''' tbxFileName. The results of any earlier transfer are hidden first, and the label text is
    ''' reset to the success text, which a later transfer keeps unless something replaces it.
    ''' </summary>
    Private Sub btnXtremaLoadFile_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                            Handles btnXtremaLoadFile.Click

        'Remove Results
        lblCompletionStatus.Visible = False
        lblCompletionStatus.Text = "Device Update Successful"
        ProgressBarUpdate.Visible = False

        Dim OpenFileDialog1 As New OpenFileDialog

        OpenFileDialog1.Filter = "XTREMA Application Code (*.xac; *enc)|*.xac; *enc|All files (*.*)|*.*"
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.Multiselect = False

        ' On Cancel the previous path in tbxFileName stays.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            tbxFileName.Text = OpenFileDialog1.FileName

        End If

    End Sub

    ''' <summary>
    ''' Reads the chosen file as hex text and decodes it to bytes. It then sends them over the one
    ''' selected port as length-prefixed blocks, and after each block waits for a one-byte reply
    ''' that decides whether to move on, resend or give up.
    ''' </summary>
    Private Sub btnLoadXtrema_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                            Handles btnLoadXtrema.Click

        Dim XtremaFileStream As System.IO.StreamReader
        Dim PortNumberSelected As Object
        Dim NumberOfPortsSelected As Object
        Dim BytesDecoded As Integer
        Dim i As Integer
        Dim TotalLength As Integer
        Dim BlockLength As Integer
        Dim TransmitBlock() As Byte
        Dim FileReadByte() As Byte
        Dim TotalBytesRead As Long
        Dim ContinueLoadingFile As Integer
        Dim ProgressPercentage As Integer
        Dim BurnErrorCount As Integer
        ' Each port box's Enabled state is saved before it is disabled, so the boxes come back as
        ' they were rather than all enabled. The controls stay disabled during the transfer
        ' because the wait loop below pumps messages with DoEvents, and a second click could
        ' otherwise start another transfer.
        Dim COMM1 As Boolean = cbxCOMM1.Enabled
        Dim COMM2 As Boolean = cbxCOMM2.Enabled
        Dim COMM3 As Boolean = cbxCOMM3.Enabled
        Dim COMM4 As Boolean = cbxCOMM4.Enabled

        cbxCOMM1.Enabled = False
        cbxCOMM2.Enabled = False
        cbxCOMM3.Enabled = False
        cbxCOMM4.Enabled = False
        btnXtremaLoadFile.Enabled = False
        btnLoadXtrema.Enabled = False
        btnCheckCOMPort.Enabled = False

        ' The decoder skips index 0 of FileReadByte, so up to 80000 decoded bytes fit, which is
        ' 160000 hex characters.
        ReDim FileReadByte(80000)
        ReDim TransmitBlock(80000)

        PortNumberSelected = 0

        lblCompletionStatus.Visible = False
        lblCompletionStatus.Text = "Device Update Successful"
        ProgressBarUpdate.Visible = False

        ContinueLoadingFile = 1

        Try

            ' The whole file goes into the FileReadBuffer field in one read. A missing file or a
            ' read error clears ContinueLoadingFile, but the port check below still runs before
            ' the abort and can show its own message.
            XtremaFileStream = System.IO.File.OpenText(tbxFileName.Text)

            FileReadBuffer = XtremaFileStream.ReadToEnd()

        Catch Except As Exception

            MsgBox("File could not be opened or read." + Microsoft.VisualBasic.vbCrLf + _
                  "Please verify that the filename is correct, and that you have read permissions for the desired directory." + Microsoft.VisualBasic.vbCrLf + Microsoft.VisualBasic.vbCrLf + _
                  "Exception: " & Except.Message)

            ContinueLoadingFile = 0

        Finally
            ' XtremaFileStream stays Nothing when OpenText throws, so this check skips closing a
            ' stream that was never opened.
            If Not XtremaFileStream Is Nothing Then
                XtremaFileStream.Close()
            End If
        End Try

        ' Exactly one port box must be checked. Each checked box adds one to the count and
        ' overwrites PortNumberSelected, so with one box checked its PortNumber is used. With none
        ' or two checked the count is 0 or 2, and the transfer is refused.
        NumberOfPortsSelected = 0

        If cbxCOMM1.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1

            PortNumberSelected = PortNumber1

        End If

        If cbxCOMM2.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber2
        End If

        If cbxCOMM3.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber3
        End If

        If cbxCOMM4.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber4
        End If

        If Not (NumberOfPortsSelected = 1) Then
            MessageBox.Show(" A COM PORT has NOT been selected. ")

            ContinueLoadingFile = 0

        End If

        ' Abort path: restores the saved port-box states and re-enables the buttons, leaving the
        ' progress bar hidden.
        If ContinueLoadingFile = 0 Then
            cbxCOMM1.Enabled = COMM1
            cbxCOMM2.Enabled = COMM2
            cbxCOMM3.Enabled = COMM3
            cbxCOMM4.Enabled = COMM4
            btnXtremaLoadFile.Enabled = True
            btnLoadXtrema.Enabled = True
            btnCheckCOMPort.Enabled = True

            Exit Sub

        End If

        lblCompletionStatus.Visible = False

        ProgressBarUpdate.Value = 0

        ProgressBarUpdate.Visible = True

        ' TotalLength counts characters, so a file of 2n hex characters decodes to n bytes.
        TotalLength = Len(FileReadBuffer)
        BytesDecoded = 0

        Try

            Dim MyTempString As String
            Dim MyLongString As String
            Dim MyNewByte As Byte

            ' Each pair of hex characters becomes one byte: "3F" becomes "&H3F", which the
            ' late-bound conversion under Option Strict Off reads as 63. A pair that is not hex,
            ' line breaks included, throws and ends decoding in the Catch below, and nothing is
            ' sent. Bytes are stored from index 1; index 0 is not used.
            For TotalBytesRead = 1 To TotalLength Step 2

                MyTempString = Mid(FileReadBuffer, TotalBytesRead, 2)

                MyLongString = "&H" + MyTempString

                MyNewByte = MyLongString

                BytesDecoded = BytesDecoded + 1

                FileReadByte(BytesDecoded) = MyNewByte

            Next TotalBytesRead

        Catch Except As Exception

            ' Setting BytesDecoded to 0 makes the send loop below run no times. The port is still
            ' opened and closed, and the status label is then shown with this empty text.
            lblCompletionStatus.Text = ""
            ProgressBarUpdate.Visible = False
            BytesDecoded = 0

            MessageBox.Show("  The File is not Formatted Correctly for the Device    ")

        End Try
        '*******************************************************************************************
        '**************************************************************************************
        'Read and Transmit File
        '*************************************************************************************
        '**************************************************************************************

        BurnErrorCount = 0

        Try

            ' Uses the same line settings as IsPortAvailable. If Open throws, the Catch reports
            ' failure and the Finally still closes the port.
            m_CommPort.Open(PortNumberSelected, 115200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)


            ' TotalBytesRead is also changed inside the body, so it walks block starts rather than
            ' single bytes. After the advance below it sits on the block's last byte, and Next
            ' moves it to the first byte of the next block. Example: a 322-byte block starting at
            ' 1 leaves it at 322, and Next gives 323.
            For TotalBytesRead = 1 To BytesDecoded

                ' Block length comes from the byte at the current position, the high byte, and the
                ' byte after it, the low byte, plus 2 so those two header bytes go out with the
                ' block. Example: bytes 01 and 40 give 320, so 322 bytes are sent. The block must
                ' fit the 4001-byte buffer below.
                BlockLength = ((CInt(FileReadByte(TotalBytesRead)) << 8) Or FileReadByte(TotalBytesRead + 1)) + 2

                'REset
                ReDim TransmitBlock(4000)

                ' Copies the whole block, header bytes included, into TransmitBlock starting at
                ' index 0.
                For i = 0 To BlockLength - 1
                    TransmitBlock(i) = FileReadByte(TotalBytesRead + i)

                Next i

                ' Write sends the whole array, so it is trimmed to exactly BlockLength bytes.
                ReDim Preserve TransmitBlock(BlockLength - 1)
                ' Leaves TotalBytesRead on the last byte of this block; the loop's Next then adds
                ' the final 1.
                TotalBytesRead = TotalBytesRead + (BlockLength - 1)

                'ONLY AT THE END DOES THE PROGRESS BAR reach 100%

                ProgressPercentage = (TotalBytesRead / BytesDecoded) * 100
                ' Example: 67 of 134 bytes gives 50; the clamp keeps the value within 0 to 100
                ' when the last block runs past BytesDecoded.
                If ProgressPercentage > 100 Then
                    ProgressPercentage = 100
                End If

                ProgressBarUpdate.Value = ProgressPercentage

                ' Handshake: WaitForRead is raised before the write. Either tmrReadCommPort_Tick
                ' clears it when a byte arrives, or tmrReadTimeout_Tick clears it when the wait
                ' runs too long, so a timer can always end the wait loop.
                WaitForRead = True

                tmrReadTimeout.Enabled = True
                tmrReadCommPort.Enabled = True

                ' Cleared before the write so a reply left over from the previous block cannot be
                ' read as the answer to this one.
                tbxReceived.Text = ""

                m_CommPort.Write(TransmitBlock)

                ' DoEvents keeps the form pumping messages, which is what lets the timer ticks run
                ' on this same UI thread and clear WaitForRead.
                While WaitForRead

                    Application.DoEvents()

                End While

                ' Only the timeout timer stops here; tmrReadCommPort keeps running until the
                ' Finally below.
                tmrReadTimeout.Enabled = False

                ' tbxReceived holds the decimal value of the last byte received, so this compares
                ' its first two digits; for example, byte 34 gives "34". A timeout with no byte
                ' leaves the text empty, which falls into Case Else.
                Dim BurnResponse As String = Mid(tbxReceived.Text, 1, 2)

                Select Case BurnResponse

                    Case "34"

                        ' Rewinds to one before the block start so that Next lands on the same
                        ' block again and it is resent. Example: a block at 1 with length 322
                        ' gives 322 - 322 = 0, and Next gives 1.
                        TotalBytesRead = TotalBytesRead - BlockLength

                        ' BurnErrorCount is never reset after a good block and is shared with Case
                        ' Else, so errors add up across the whole file. Here the fifth counted
                        ' error ends the transfer.
                        BurnErrorCount = BurnErrorCount + 1

                        If BurnErrorCount > 4 Then
                            lblCompletionStatus.Text = " CRC ERROR from the Device "
                            Exit For

                        End If


                    ' Reply 17 counts as success: there is no rewind, so Next moves on to the
                    ' following block.
                    Case "17"       'Xon  wait until expected response is received

                    Case Else

                        ' Any other reply, including none, resends the block the same way. Here
                        ' the third counted error ends the transfer.
                        TotalBytesRead = TotalBytesRead - BlockLength
                        BurnErrorCount = BurnErrorCount + 1

                        If BurnErrorCount > 2 Then
                            lblCompletionStatus.Text = " Device  is  not  Responding "
                            Exit For

                        End If

                End Select
            Next

        Catch Except As Exception

            ' Reached when Open fails or any exception occurs while sending; the status set here
            ' is the one shown below.
            MessageBox.Show("Unable to communicate with Device")
            lblCompletionStatus.Text = " Device  Update Failed "

        Finally
            ' In Finally so the port closes and the read timer stops whether the transfer ended
            ' normally, aborted or threw.
            m_CommPort.Close()
            tmrReadCommPort.Enabled = False

        End Try

        ' Unless decoding failed or an abort or exception replaced it, the label still holds the
        ' success text set at the start.
        lblCompletionStatus.Visible = True

        cbxCOMM1.Enabled = COMM1
        cbxCOMM2.Enabled = COMM2
        cbxCOMM3.Enabled = COMM3
        cbxCOMM4.Enabled = COMM4
        btnXtremaLoadFile.Enabled = True
        btnLoadXtrema.Enabled = True
        btnCheckCOMPort.Enabled = True


    End Sub


    ''' <summary>
    ''' Drains every byte waiting on the port. Each byte overwrites tbxReceived with its decimal
    ''' value, so after several bytes only the last is kept for the reply check. Any byte clears
    ''' WaitForRead, and an exception ends the drain for this tick without a message.
    ''' </summary>
    Private Sub tmrReadCommPort_Tick(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                            Handles tmrReadCommPort.Tick

        Try
            While m_CommPort.Read(1) <> -1

                tbxReceived.Text = CStr(m_CommPort.InputStream(0))
                WaitForRead = False
            End While
        Catch ex As Exception

        End Try

    End Sub


    'Backup TIMER  Reset is an issue sometimes
    Private Sub tmrReadTimeout_Tick(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                            Handles tmrReadTimeout.Tick

        ' Ends the per-block wait in btnLoadXtrema_Click when no byte arrives. It also clears
        ' CaptureTimeoutWait, which Start_Capture raises when it enables this timer.
        WaitForRead = False
        CaptureTimeoutWait = False
    End Sub

    '******************************************************************************************************
    'Find available COM PORTS and update them Max is 4.  tmrCheckPortsOnLoad Starts it
    '******************************************************************************************************
    Private Sub CheckCOMPorts()
        Dim i As Integer
        Dim ProgressPercentage As Integer
        Dim ComportMaxArray As Integer = 256

        ' ArrayPointer goes back to row 1 so that UpdateCheckboxes shows the first page of found
        ' ports. MaxArray restarts at 1 so a new scan overwrites earlier rows.
        ProgressBarCOMPort.Visible = True
        ArrayPointer = 1
        MaxArray = 1

        ' Probes ports 1 to 256 one by one on the UI thread. Found ports fill FoundPorts from row
        ' 1, with column 1 the number and column 2 the label, and MaxArray ends one past the last
        ' row. Example: finding COM1 and COM3 leaves MaxArray at 3.
        For i = 1 To ComportMaxArray


            ' Example: i = 64 gives 64 / 256 * 100 = 25.
            ProgressPercentage = (i / ComportMaxArray) * 100

            If ProgressPercentage > 100 Then
                ProgressPercentage = 100
            End If

            ProgressBarCOMPort.Value = ProgressPercentage

            ' Each probe opens and closes m_CommPort, so the 256 probes run one after another.
            If IsPortAvailable(i) Then

                FoundPorts(MaxArray, 1) = i.ToString()
                FoundPorts(MaxArray, 2) = ("COM" + i.ToString())

                MaxArray = MaxArray + 1

            End If
        Next

        ' Fills the four port boxes from the first page of results.
        UpdateCheckboxes()

    End Sub

    ''' <summary>
    ''' Shows up to four found ports in cbxCOMM1 to cbxCOMM4, starting at row ArrayPointer of
    ''' FoundPorts, and moves ArrayPointer past the rows it used. A box with no row left is hidden
    ''' and its PortNumber set to 0. SubtractArray ends as 4 plus the number of boxes filled, and
    ''' stays unchanged when none is filled.
    ''' </summary>
    Private Sub UpdateCheckboxes()

        If ArrayPointer < MaxArray Then


            cbxCOMM1.Text = FoundPorts(ArrayPointer, 2)
            PortNumber1 = CType(FoundPorts(ArrayPointer, 1), Integer)

            ArrayPointer = ArrayPointer + 1

            cbxCOMM1.Visible = True
            SubtractArray = 5
        Else
            cbxCOMM1.Visible = False
            PortNumber1 = 0
        End If

        If ArrayPointer < MaxArray Then


            cbxCOMM2.Text = FoundPorts(ArrayPointer, 2)
            PortNumber2 = CType(FoundPorts(ArrayPointer, 1), Integer)

            ArrayPointer = ArrayPointer + 1

            cbxCOMM2.Visible = True
            SubtractArray = 6
        Else
            cbxCOMM2.Visible = False
            PortNumber2 = 0
        End If

        If ArrayPointer < MaxArray Then


            cbxCOMM3.Text = FoundPorts(ArrayPointer, 2)
            PortNumber3 = CType(FoundPorts(ArrayPointer, 1), Integer)

            ArrayPointer = ArrayPointer + 1

            cbxCOMM3.Visible = True
            SubtractArray = 7
        Else
            cbxCOMM3.Visible = False
            PortNumber3 = 0
        End If

        If ArrayPointer < MaxArray Then


            cbxCOMM4.Text = FoundPorts(ArrayPointer, 2)
            PortNumber4 = CType(FoundPorts(ArrayPointer, 1), Integer)

            ArrayPointer = ArrayPointer + 1

            cbxCOMM4.Visible = True
            SubtractArray = 8
        Else
            cbxCOMM4.Visible = False
            PortNumber4 = 0
        End If

        ' Next is offered while rows remain beyond this page. Example: with COM1 and COM3 found,
        ' MaxArray is 3, so the first two boxes fill and ArrayPointer ends at 3. The last two
        ' boxes are hidden, and Next is hidden because 3 is not below 3.
        If ArrayPointer < MaxArray Then
            btnNext.Visible = True
        Else
            btnNext.Visible = False
        End If
        ' A full first page leaves ArrayPointer at 5 at most, so a value above 5 means an earlier
        ' page exists, and Prev is shown.
        If ArrayPointer > 5 Then
            btnPrev.Visible = True
        Else
            btnPrev.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' One-shot startup scan: the label is shown, and DoEvents paints it before the blocking scan
    ''' starts.
    ''' </summary>
    Private Sub tmrCheckPortsOnLoad_Tick(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                Handles tmrCheckPortsOnLoad.Tick

        lblCheckingPorts.Visible = True
        Application.DoEvents()

        CheckCOMPorts()

        ' Disabling the timer keeps the scan from running again on the next tick.
        tmrCheckPortsOnLoad.Enabled = False

        Application.DoEvents()

        ' Sleep blocks the UI thread for one second, keeping the label and the finished progress
        ' bar on screen before both are hidden.
        System.Threading.Thread.Sleep(1000)

        lblCheckingPorts.Visible = False

        ProgressBarCOMPort.Visible = False

    End Sub

    ''' <summary>
    ''' Lets the user pick the volts colour. The dialog starts on the current colour and its result
    ''' is not checked, so Cancel leaves Color at that value and the box unchanged. The graph is
    ''' refreshed either way, and the demo labels take up the colour on their next tick.
    ''' </summary>
    Private Sub tbxCaptureVolts_Click(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles tbxCaptureVolts.Click

        Dim ColorDialogObject As New ColorDialog

        ColorDialogObject.Color = tbxCaptureVolts.BackColor()

        ColorDialogObject.ShowDialog()

        tbxCaptureVolts.BackColor = ColorDialogObject.Color()

        Refresh_Capture_Graph()


    End Sub

    ''' <summary>
    ''' Same colour-pick pattern as the volts box, here for the amps readout.
    ''' </summary>
    Private Sub tbxCaptureAmps_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                                      Handles tbxCaptureAmps.Click

        Dim ColorDialogObject As New ColorDialog

        ColorDialogObject.Color = tbxCaptureAmps.BackColor()

        ColorDialogObject.ShowDialog()

        tbxCaptureAmps.BackColor = ColorDialogObject.Color()

        Refresh_Capture_Graph()


    End Sub

    ''' <summary>
    ''' Same colour-pick pattern, for the temperature readout.
    ''' </summary>
    Private Sub tbxCaptureTemp_Click(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                           Handles tbxCaptureTemp.Click

        Dim ColorDialogObject As New ColorDialog

        ColorDialogObject.Color = tbxCaptureTemp.BackColor()

        ColorDialogObject.ShowDialog()

        tbxCaptureTemp.BackColor = ColorDialogObject.Color()

        Refresh_Capture_Graph()


    End Sub

    ''' <summary>
    ''' Same colour-pick pattern, for the input readout.
    ''' </summary>
    Private Sub tbxCaptureInputV_Watts_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                             Handles tbxCaptureInputV_Watts.Click

        Dim ColorDialogObject As New ColorDialog

        ColorDialogObject.Color = tbxCaptureInputV_Watts.BackColor()

        ColorDialogObject.ShowDialog()

        tbxCaptureInputV_Watts.BackColor = ColorDialogObject.Color()

        Refresh_Capture_Graph()

    End Sub

    ''' <summary>
    ''' Same colour-pick pattern, for the mAh readout.
    ''' </summary>
    Private Sub tbxCapturemAh_HP_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                             Handles tbxCapturemAh_HP.Click

        Dim ColorDialogObject As New ColorDialog

        ColorDialogObject.Color = tbxCapturemAh_HP.BackColor()

        ColorDialogObject.ShowDialog()

        tbxCapturemAh_HP.BackColor = ColorDialogObject.Color()

        Refresh_Capture_Graph()


    End Sub

    ''' <summary>
    ''' Same colour-pick pattern, for the misc readout.
    ''' </summary>
    Private Sub tbxCapturemMISC_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                            Handles tbxCapturemMISC.Click

        Dim ColorDialogObject As New ColorDialog

        ColorDialogObject.Color = tbxCapturemMISC.BackColor()

        ColorDialogObject.ShowDialog()

        tbxCapturemMISC.BackColor = ColorDialogObject.Color()

        Refresh_Capture_Graph()

    End Sub

    Private Sub tmrCaptureTimeout_Tick(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles tmrCaptureTimeout.Tick

    End Sub


    '******************************************************************************************************
    '   Read RS232 Data PLACES DATA IN ReceiveBytes  tmrCaptureReadCommPort triggers this
    '******************************************************************************************************
    Private Sub tmrCaptureReadCommPort_Tick(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles tmrCaptureReadCommPort.Tick

        ' IntmrCaptureReadCommPort is True only while this drain runs. The Try catches every
        ' exception, so the flag is lowered again even when a read fails.
        IntmrCaptureReadCommPort = True

        Try
            ' Appends each waiting byte to ReceiveBytes after incrementing the counter, so storage
            ' starts at index 1 when ReceiveBytesCounter starts at 0. This handler never resets
            ' the counter.
            While m_CommPort.Read(1) <> -1

                ReceiveBytesCounter = ReceiveBytesCounter + 1
                ReceiveBytes(ReceiveBytesCounter) = m_CommPort.InputStream(0)
                WaitForRead = False
            End While
        Catch ex As Exception

        End Try


        IntmrCaptureReadCommPort = False

    End Sub

    ''' <summary>
    ''' One button toggles capture: CaptureInProgress decides between Stop_Capture and
    ''' Start_Capture.
    ''' </summary>
    Private Sub btnXtremaCaptureFile_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles btnXtremaCaptureFile.Click

        If (CaptureInProgress = True) Then

            Stop_Capture()

        Else
            Start_Capture()

        End If

    End Sub


    ''' <summary>
    ''' Starts a capture: asks for an output file and creates it, checks that exactly one port is
    ''' selected, opens that port, enables the capture timers, then resets the graph state.
    ''' Cancelling the save dialog returns before anything is created or opened.
    ''' </summary>
    Private Sub Start_Capture()

        'Start Capturing it 
        mySaveFileDialog.Filter = "XTREMA Data Capture (*.xdc)|*.xdc|All files (*.*)|*.*"

        If (mySaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then


            tbxCaptureFileName.Text = mySaveFileDialog.FileName

            FileHasBeenSelected = True
        Else
            Exit Sub

        End If

        Try

            ' CreateText creates or overwrites the file. myCaptureStream stays open until
            ' Stop_Capture or the no-port abort below closes it.
            myCaptureStream = System.IO.File.CreateText(tbxCaptureFileName.Text)
        Catch Except As Exception

            MsgBox("File could not be created or written to." + Microsoft.VisualBasic.vbCrLf + _
                    "Please verify that the filename is correct, and that you have write permissions for the desired directory." + Microsoft.VisualBasic.vbCrLf + Microsoft.VisualBasic.vbCrLf + _
                    "Exception: " & Except.Message)

            FileHasBeenSelected = False
            tbxCaptureFileName.Text = ""

        End Try


        ' FileHasBeenSelected is False here only when CreateText failed, since Cancel has already
        ' returned.
        If (FileHasBeenSelected = False) Then

            MessageBox.Show(" A Capture File has NOT been selected. ")

            Exit Sub
        End If


        'FM DCOM PORT WORK
        Dim PortNumberSelected As Object = 0
        Dim NumberOfPortsSelected As Object = 0

        ' Same exactly-one-box rule as the transfer: the last checked box supplies the port, and a
        ' count other than 1 brings up the prompt below.
        If cbxCOMM1.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber1

        End If

        If cbxCOMM2.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber2

        End If

        If cbxCOMM3.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber3

        End If

        If cbxCOMM4.Checked Then

            NumberOfPortsSelected = NumberOfPortsSelected + 1
            PortNumberSelected = PortNumber4

        End If



        ' Instead of refusing at once, the port panel is moved into view and highlighted. The
        ' method then pumps messages with DoEvents until something clears WaitForPortSelection,
        ' puts the panel back and counts the boxes again.
        If Not (NumberOfPortsSelected = 1) Then

            tmpPoint.X = 8
            tmpPoint.Y = 200
            pnlConfigPorts.Location = tmpPoint
            pnlAnalyzePortsBorder.BringToFront()
            pnlAnalyzePortsBorder.Visible = True
            pnlConfigPorts.BringToFront()
            pnlConfigPorts.Visible = True
            pnlConfigPorts.BackColor = Color.LightYellow
            btnOKtoSelectPort.Visible = True
            lblRequestACOMPort.Visible = True
            WaitForPortSelection = True

            While (WaitForPortSelection = True)

                Application.DoEvents()

            End While

            ' Restores the panel to its normal place and colour and hides the prompt controls.
            tmpPoint.X = 8
            tmpPoint.Y = 24
            pnlConfigPorts.Location = tmpPoint
            pnlConfigPorts.Visible = False
            pnlAnalyzePortsBorder.Visible = False
            pnlConfigPorts.BackColor = Color.White
            btnOKtoSelectPort.Visible = False
            lblRequestACOMPort.Visible = False
            WaitForPortSelection = False

            PortNumberSelected = 0
            NumberOfPortsSelected = 0

            If cbxCOMM1.Checked Then

                NumberOfPortsSelected = NumberOfPortsSelected + 1
                PortNumberSelected = PortNumber1

            End If

            If cbxCOMM2.Checked Then

                NumberOfPortsSelected = NumberOfPortsSelected + 1
                PortNumberSelected = PortNumber2

            End If

            If cbxCOMM3.Checked Then

                NumberOfPortsSelected = NumberOfPortsSelected + 1
                PortNumberSelected = PortNumber3

            End If

            If cbxCOMM4.Checked Then

                NumberOfPortsSelected = NumberOfPortsSelected + 1
                PortNumberSelected = PortNumber4

            End If

            ' Second failure: the capture file already created is closed without being deleted,
            ' and Close is also called on the port, which this method has not opened.
            If Not (NumberOfPortsSelected = 1) Then
                myCaptureStream.Close()
                m_CommPort.Close()
                tbxCaptureFileName.Text = ""
                MessageBox.Show(" A COM PORT has NOT been selected. ")

                Exit Sub

            End If
        End If

        Try

            ' Uses the same line settings as IsPortAvailable and the transfer.
            m_CommPort.Open(PortNumberSelected, 115200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)

            ' Raises both wait flags and enables the timers that clear them. tmrReadTimeout_Tick
            ' clears CaptureTimeoutWait and WaitForRead, and tmrCaptureReadCommPort_Tick clears
            ' WaitForRead as bytes arrive.
            CaptureTimeoutWait = True
            tmrCaptureTimeout.Enabled = True
            WaitForRead = True
            tmrReadTimeout.Enabled = True
            tmrCaptureReadCommPort.Enabled = True
            tmrProcessCaptureData.Enabled = True

        Catch Except As Exception


            MessageBox.Show("Unable to communicate with Device")
            ' Stop_Capture closes the new file and the port and resets the button, even though
            ' CaptureInProgress was never set.
            Stop_Capture()
            Exit Sub

        Finally
        End Try


        CaptureInProgress = True

        btnXtremaCaptureFile.BackColor = Color.Red
        btnXtremaCaptureFile.Text() = "STOP CAPTURE"

        ' Resets the graph state for the new capture; each of the six Y maxima starts at its own
        ' index, 1 to 6.
        PointIndexToArray = 0

        XAxesCaptureMax = 1

        CaptureLabelConfig = False

        For i As Integer = 1 To 6
            YAxesCaptureMax(i) = i
        Next

        Refresh_Capture_Graph()

    End Sub


    ''' <summary>
    ''' Ends a capture: closes the file and the port, clears the file name, resets the button and
    ''' disables the capture timers. Both wait flags are left True while the timers that would clear
    ''' them are off.
    ''' </summary>
    Private Sub Stop_Capture()
        'Stop 
        myCaptureStream.Close()
        m_CommPort.Close()
        tbxCaptureFileName.Text = ""

        btnXtremaCaptureFile.BackColor = Color.Lime
        btnXtremaCaptureFile.Text() = "Save Capture  / START"

        CaptureInProgress = False

        tmrProcessCaptureData.Enabled = False
        CaptureTimeoutWait = True
        tmrCaptureTimeout.Enabled = False
        WaitForRead = True
        tmrReadTimeout.Enabled = False
        tmrCaptureReadCommPort.Enabled = False

    End Sub


End Class
