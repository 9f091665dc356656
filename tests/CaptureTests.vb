Imports System.IO

''' <summary>
''' Drives the Capture tab of Form1 against Device processes that stream the given reading lines.
''' Each test learns that a capture has ended by waiting for the capture button's text to return to
''' Start.
''' </summary>
Public Class CaptureTests

    ''' <summary>
    ''' This is the capture button's idle text, with both of its inner spaces. Tests poll for it to
    ''' learn that a capture has stopped.
    ''' </summary>
    Private Const Start As String = "Save Capture  / START"

    ' Checks the port on the Update tab, then starts a capture into a new file on the Capture tab.
    Private Shared Function StartCapture(ByVal form As Norteza.Form1, ByVal dialogs As Dialogs, ByVal checkPort As Boolean) As String
        ' A new GUID name in the temp folder means a capture never appends to a file left by an
        ' earlier run.
        Dim xdc As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xdc")
        form.TabControlMain.SelectedIndex = 1
        ' Passing False leaves no port checked, which the no-port cases in the mixed test depend
        ' on.
        form.cbxCOMM1.Checked = checkPort
        form.TabControlMain.SelectedIndex = 2
        ' The answer is queued before the click because the click opens the save dialog modally,
        ' and it returns only after the Dialogs timer has filled in the name and pressed Save.
        dialogs.FileName(xdc)
        form.btnXtremaCaptureFile.PerformClick()
        Return xdc
    End Function

    ''' <summary>
    ''' Each argument becomes one line of a new temp file, and that file's path is what the Device
    ''' constructor receives.
    ''' </summary>
    Private Shared Function Readings(ByVal ParamArray lines() As String) As String
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    <Fact>
    Public Sub ChargeCaptureWritesEachReadingUntilChargingEnds()
        ' The fourth reading says Complete, so the file should hold readings one to four. The
        ' fifth reading is charging again and must never be written.
        Dim charge() As String = {
            "C,12.6,Charging,13.8,25,C,1200,100,0,0,1",
            "C,12.7,Charging,13.8,26,C,1150,200,0,0,2",
            "C,12.9,Charging,13.9,27,C,1100,300,0,1,3",
            "C,12.9,Complete,13.8,27,C,0,450,0,1,4",
            "C,13.1,Charging,13.8,27,C,0,450,0,1,5"}
        Using device As New Device(61, "capture", Readings(charge), "1000")
            FormRunner.RunForm(
                Sub(form)
                    Using dialogs As New Dialogs()
                        Dim xdc As String = StartCapture(form, dialogs, True)
                        ' This is checked straight after the click, with no pumping, so the
                        ' capture must already be running when PerformClick returns.
                        Assert.Equal("STOP CAPTURE", form.btnXtremaCaptureFile.Text)
                        Assert.True(FormRunner.PumpUntil(Function() form.btnXtremaCaptureFile.Text = Start))
                        ' Kept readings are written exactly as received, one per line.
                        Assert.Equal(charge.Take(4).ToArray(), File.ReadAllLines(xdc))
                        Assert.Empty(dialogs.Messages)
                    End Using
                    Assert.Equal("Milliamps", form.cbxCaptureAmps.Text)
                    Assert.Equal("mAh", form.lblCapturemAh_HPLabel.Text)
                    ' The expected run time 00:01:03 matches the third reading's last three fields
                    ' (0,1,3), not the Complete line's (0,1,4).
                    Assert.Equal("12.90", form.lblCaptureVolts.Text)
                    Assert.Equal("00:01:03", form.lblCaptureRunTimeData.Text)
                    ' The scales grew to hold the first reading drawn, the second one.
                    Dim scale() As Integer = CType(Dialogs.Field(form, "YAxesCaptureMax"), Integer())
                    ' Worked numbers: CInt(12.7 * 1.2) = CInt(15.24) = 15, and CInt(1150 * 1.5) =
                    ' 1725. Slots 1 and 2 follow the label order Volts, Amps.
                    Assert.Equal(CInt(12.7 * 1.2), scale(1))
                    Assert.Equal(CInt(1150 * 1.5), scale(2))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub WattmeterCaptureWritesWattHoursAndStopsWhenTimeGoesBack()
        ' Field 11 runs 1, 2, blank, 3, 2. The fall from 3 to 2 on the fifth line ends the
        ' capture, so four lines are expected, including the [STORED] line with its blank fields.
        Dim watts() As String = {
            "W,25,C,Pwr ,1.5,Const  ,12.1,18.2,0.02,0,0,1,0",
            "W,25,C,Pwr ,1.6,Const  ,12.2,19.5,0.03,0,0,2,0",
            "W,26,C,Pwr ,1.7,Const  ,12.2,20.7,0.03,[STORED], , ,0",
            "W,26,C,Pwr ,1.8,Const  ,12.3,22.1,0.03,0,0,3,0",
            "W,26,C,Pwr ,1.9,Const  ,12.4,23.6,0.03,0,0,2,0"}
        Using device As New Device(62, "capture", Readings(watts), "1000")
            FormRunner.RunForm(
                Sub(form)
                    Using dialogs As New Dialogs()
                        Dim xdc As String = StartCapture(form, dialogs, True)
                        Assert.True(FormRunner.PumpUntil(Function() form.btnXtremaCaptureFile.Text = Start))
                        Dim written() As String = File.ReadAllLines(xdc)
                        Assert.Equal(4, written.Length)
                        Dim wattHours As Double = 0
                        For i As Integer = 0 To 3
                            Dim expected() As String = watts(i).Split(","c)
                            Dim actual() As String = written(i).Split(","c)
                            ' The first twelve fields are copied unchanged. Field 12 of each
                            ' written line is the running sum of field 7 divided by 3600.
                            Assert.Equal(expected.Take(12), actual.Take(12))
                            ' Worked number: after two lines the sum is (18.2 + 19.5) / 3600 ≈
                            ' 0.0104722. The comparison holds to 12 decimal places.
                            wattHours += CDbl(expected(7)) / 3600
                            Assert.Equal(wattHours, CDbl(actual(12)), 12)
                        Next
                    End Using
                    ' In wattmeter mode the five trace boxes take these names instead of the
                    ' charge-mode Milliamps and mAh.
                    Assert.Equal({"Volts", "Amps", "Temp", "Watts", "HP"}, {form.cbxCaptureVolts.Text, form.cbxCaptureAmps.Text, form.cbxCaptureTemp.Text, form.cbxCaptureInputV_Watts.Text, form.cbxCapturemAh_HP.Text})
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CaptureStopsOnAChargeLineAfterWattsTheStopButtonOrNoPort()
        Dim mixed() As String = {
            "W,25,C,Pwr ,1.5,Const  ,12.1,18.2,0.02,0,0,1,0",
            "W,25,C,Pwr ,1.6,Const  ,12.2,19.5,0.03,0,0,2,0",
            "W,25,C,Pwr ,1.x,Const  ,12.2,19.5,0.03,0,0,3,0",
            "C,12.6,Charging,13.8,25,C,1200,100,0,0,3"}
        ' Since s \ 60 is 0 for every s from 1 to 50, the last field rises from 1 to 50. Fifty
        ' lines keep the stream running long enough to show that STOP, not the stream's end,
        ' stopped it.
        Dim longCharge As String = Readings(Enumerable.Range(1, 50).Select(Function(s) "C,12.6,Charging,13.8,25,C,1200,100,0," & (s \ 60) & "," & (s Mod 60)).ToArray())
        Using mixedDevice As New Device(63, "capture", Readings(mixed), "300"), chargeDevice As New Device(64, "capture", longCharge, "200")
            FormRunner.RunForm(
                Sub(form)
                    Using dialogs As New Dialogs()
                        ' A line that does not parse is dropped; a charge line after wattmeter lines
                        ' ends the capture unwritten.
                        Dim xdc As String = StartCapture(form, dialogs, True)
                        Assert.True(FormRunner.PumpUntil(Function() form.btnXtremaCaptureFile.Text = Start))
                        ' Only field 4 is compared, so the expected file holds the two lines whose
                        ' values are 1.5 and 1.6.
                        Assert.Equal(mixed.Take(2).Select(Function(l) l.Split(","c)(4)), File.ReadAllLines(xdc).Select(Function(l) l.Split(","c)(4)))

                        ' With no port checked the port panel asks for one; OK with none closes the file.
                        FormRunner.WhenTrue(Function() form.pnlConfigPorts.Visible AndAlso form.btnOKtoSelectPort.Visible,
                                            Sub() form.btnOKtoSelectPort.PerformClick())
                        StartCapture(form, dialogs, False)
                        ' Pressing OK with nothing checked yields exactly one message and leaves
                        ' the file name box empty.
                        Assert.Equal(" A COM PORT has NOT been selected. ", dialogs.Messages.Single())
                        Assert.Equal("", form.tbxCaptureFileName.Text)
                        Assert.Equal(Start, form.btnXtremaCaptureFile.Text)

                        ' Checking a port on the panel goes on with it, and STOP ends the capture.
                        FormRunner.WhenTrue(Function() form.btnOKtoSelectPort.Visible,
                                            Sub()
                                                ' cbxCOMM2 is the second port found. With ports
                                                ' listed in ascending order, as UpdateTests shows,
                                                ' that is device 64's fifty-line charge stream.
                                                form.cbxCOMM2.Checked = True
                                                form.btnOKtoSelectPort.PerformClick()
                                            End Sub)
                        xdc = StartCapture(form, dialogs, False)
                        Assert.False(form.pnlConfigPorts.Visible)
                        ' Waiting for three lines ensures STOP hits a capture that is actually
                        ' writing.
                        Assert.True(FormRunner.PumpUntil(Function() File.ReadAllLines(xdc).Length >= 3))
                        form.btnXtremaCaptureFile.PerformClick()
                        Assert.Equal(Start, form.btnXtremaCaptureFile.Text)
                        Dim stopped As Integer = File.ReadAllLines(xdc).Length
                        ' After 1.5 seconds of pumping the line count must be unchanged, showing
                        ' that writing ended at STOP. A count below 50 shows the capture stopped
                        ' before the stream ran out.
                        FormRunner.Pump(1500)
                        Assert.Equal(stopped, File.ReadAllLines(xdc).Length)
                        Assert.True(stopped < 50)
                        ' The only message is the earlier no-port one, so STOP itself raises none.
                        Assert.Single(dialogs.Messages)
                    End Using
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TraceBoxesAndColourBoxesRedrawTheGraph()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 2
                form.cbxCaptureTemp.Checked = False
                ' With Temp unchecked, four axes remain. Index 0 of the label array is skipped and
                ' indexes 1 to 4 name them.
                Assert.Equal(4, CInt(Dialogs.Field(form, "NumberOfCaptureAxes")))
                Dim labels() As String = CType(Dialogs.Field(form, "YAxesCaptureLabelACTUAL"), String())
                Assert.Equal({"Volts", "Amps", "Input/Watts", "mAh/HP"}, labels.Skip(1).Take(4))
                Using dialogs As New Dialogs()
                    dialogs.Colour(Color.Orange)
                    ' This click opens a colour dialog, which the queued answer sets to Orange and
                    ' closes with OK.
                    FormRunner.Click(form.tbxCaptureVolts)
                End Using
                ' ARGB values are compared because Color equality also weighs named-colour state,
                ' so a colour copied from the panel might not equal Color.Orange.
                Assert.Equal(Color.Orange.ToArgb(), form.tbxCaptureVolts.BackColor.ToArgb())
            End Sub)
    End Sub

End Class
