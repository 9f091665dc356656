Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Tests for the Analyze tab of Norteza.Form1, each run inside FormRunner.RunForm. Shared temp
''' files hold charge and wattmeter lines. Open feeds a path to a Dialogs instance while a button is
''' clicked. Value reads form fields by name through Dialogs.Field so the tests can check axis
''' scales, labels and offsets. Graph clicks go through the panel's OnMouseDown, dragging the
''' readout box moves the real pointer through xdotool, and drawn lines are checked in a preview
''' page image.
''' </summary>
Public Class AnalyzeTests

    ' A charge, one line a second for two minutes.
    Private Shared ReadOnly ChargeFile As String = Write(Enumerable.Range(0, 120).Select(
        Function(s) String.Format("C,{0},Charging,13.8,30,C,{1},{2},0,{3},{4}", 12 + s / 100, 1000 - s, s, s \ 60, s Mod 60)))

    ' A wattmeter run, one line a second for two minutes, with a stored line without a time.
    Private Shared ReadOnly WattFile As String = Write(Enumerable.Range(0, 120).Select(
        Function(s) String.Format("W,30,C,Pwr ,5,Const  ,12.1,60.5,0.08,0,{0},{1},{2}", s \ 60, s Mod 60, s * 60.5 / 3600.0)).Concat(
        {"W,30,C,Pwr ,5,Const  ,12.1,60.5,0.08,[STORED], , ,0.2"}))

    ''' <summary>
    ''' Path.GetTempFileName creates an empty file under a new name, and WriteAllLines then replaces
    ''' its contents, so each shared field gets its own file.
    ''' </summary>
    Private Shared Function Write(ByVal lines As IEnumerable(Of String)) As String
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Private Shared Sub Open(ByVal button As Button, ByVal file As String)
        ' The Dialogs instance is kept only for this one click and disposed right after it, so the
        ' file name set here serves only this button.
        Using dialogs As New Dialogs()
            dialogs.FileName(file)
            button.PerformClick()
        End Using
    End Sub

    Private Shared Function Value(Of T)(ByVal form As Norteza.Form1, ByVal name As String) As T
        Return CType(Dialogs.Field(form, name), T)
    End Function

    ' Presses a mouse button on the graph at the x of the given second, as the program maps it.
    Private Shared Sub ClickGraph(ByVal form As Norteza.Form1, ByVal button As MouseButtons, ByVal second As Integer)
        ' Indexes 13 and 14 of the offsets are the left and right x of the plot area, as
        ' ClickGraph and the printed-page test use them.
        Dim offset() As Integer = Value(Of Integer())(form, "AnalyzeGraphOffset")
        ' XAxesAnalyzeMax is in minutes, so times 60 gives the seconds across the plot. With
        ' offsets 50 and 350 and a 3-minute axis, second 60 maps to 300 × 60 / 180 + 50 = 150.
        Dim x As Integer = CInt((offset(14) - offset(13)) * second / (Value(Of Integer)(form, "XAxesAnalyzeMax") * 60) + offset(13))
        ' OnMouseDown is protected on Control, so it is invoked by reflection to raise the panel's
        ' MouseDown handlers at that x without a real pointer; y is fixed at 100.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.pnlAnalyzeGraph, {New MouseEventArgs(button, 1, x, 100, 0)})
    End Sub

    <Fact>
    Public Sub OpenBaseFileRelabelsScalesAndPlotsChargeAndWattmeterFiles()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 3
                Open(form.btnAnalyzeBase, ChargeFile)
                Assert.Equal(ChargeFile, form.tbxAnalyzeBaseFileName.Text)
                Assert.Equal({"Volts", "Milliamps", "Temp", "InputVolts", "mAh"}, {form.cbxAnalyzeBaseVolts.Text, form.cbxAnalyzeBaseAmps.Text, form.cbxAnalyzeBaseTemp.Text, form.cbxAnalyzeBaseInput_Watts.Text, form.cbxAnalyzeBasemAh_HP.Text})
                ' Index 0 is skipped; indexes 1 to 4 are the scales for volts (data up to 13.19),
                ' milliamps (up to 1000), temp (30) and input volts (13.8).
                Assert.Equal({14, 1200, 33, 19}, Value(Of Integer())(form, "YAxesAnalyzeBaseMax").Skip(1).Take(4))
                ' Two minutes of readings give a three-minute axis.
                Assert.Equal(3, Value(Of Integer)(form, "XAxesAnalyzeMax"))
                ' One point per line, 120 lines.
                Assert.Equal(120, Value(Of Double)(form, "PointIndexToArrayBase"))
                Assert.True(form.pnlAnalyzeConfigCompare.Visible)

                Open(form.btnAnalyzeBase, WattFile)
                Assert.Equal({"Volts", "Amps", "Temp", "Watts", "HP"}, {form.cbxAnalyzeBaseVolts.Text, form.cbxAnalyzeBaseAmps.Text, form.cbxAnalyzeBaseTemp.Text, form.cbxAnalyzeBaseInput_Watts.Text, form.cbxAnalyzeBasemAh_HP.Text})
                ' The wattmeter file's data peaks at 12.1 V, 5 A, 30 degrees, 60.5 W and 0.08 HP.
                Assert.Equal({17, 7, 33, 91, 5}, Value(Of Integer())(form, "YAxesAnalyzeBaseMax").Skip(1).Take(5))
                Assert.Equal(3, Value(Of Integer)(form, "XAxesAnalyzeMax"))
                ' The added line without a time keeps [STORED] where a time would be.
                Assert.Equal("[STORED]", Value(Of String())(form, "Label3Base")(121))
                Assert.Equal(5, Value(Of Integer)(form, "NumberOfAnalyzeAxes"))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenCompareFileAddsItsAxesOnTheRight()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 3
                Open(form.btnAnalyzeBase, ChargeFile)
                Open(form.btnAnalyzeCompare, WattFile)
                Assert.Equal(WattFile, form.tbxAnalyzeCompareFileName.Text)
                Assert.Equal({"Volts", "Amps", "Temp", "Watts", "HP"}, {form.cbxAnalyzeCompareVolts.Text, form.cbxAnalyzeCompareAmps.Text, form.cbxAnalyzeCompareTemp.Text, form.cbxAnalyzeCompareInput_Watts.Text, form.cbxAnalyzeCompareMiscmAh_HP.Text})
                Assert.Equal({17, 7, 33, 91, 5}, Value(Of Integer())(form, "YAxesAnalyzeCompareMax").Skip(1).Take(5))

                form.cbxAnalyzeCompareGraphs.Checked = True
                ' With compare graphs on, each file's five series add their axes, giving ten.
                Assert.Equal(10, Value(Of Integer)(form, "NumberOfAnalyzeAxes"))
                Dim offset() As Integer = Value(Of Integer())(form, "AnalyzeGraphOffset")
                ' The assertions require the compare axes to sit right of offset 5 and to end at
                ' the plot's right edge, offset 14.
                Assert.True(offset(6) > offset(5))
                Assert.Equal(offset(6), offset(14))
                ' Volts share one scale, the larger of the two files'.
                Assert.Equal({17, 17}, {Value(Of Integer())(form, "YAxesAnalyzeMaxACTUAL")(1), Value(Of Integer())(form, "YAxesAnalyzeMaxACTUAL")(6)})

                form.cbxAnalyzeCompareGraphs.Checked = False
                Assert.Equal(5, Value(Of Integer)(form, "NumberOfAnalyzeAxes"))
                Assert.False(form.pnlAnalyzeConfigCompare.Visible)

                ' Both files are closed once they are read.
                For Each read As String In {ChargeFile, WattFile}
                    ' Opening with FileShare.None throws IOException while anything still holds
                    ' the file open, so this passes only if the form closed both files.
                    File.Open(read, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
                Next
            End Sub)
    End Sub

    ' Charge lines for half a minute, at 0 mA with the mAh near the top of its scale, then
    ' wattmeter lines from a minute and a half on, at 0 A.
    Private Shared ReadOnly MixedFile As String = Write(Enumerable.Range(0, 16).Select(
        Function(s) String.Format("C,12,Charging,13.8,30,C,0,{0},0,0,{1}", If(s < 15, 100, 149), s * 2)).Concat(Enumerable.Range(45, 16).Select(
        Function(s) String.Format("W,30,C,Pwr ,0,Const  ,12.1,60.5,0.08,0,{0},{1},0", s * 2 \ 60, s * 2 Mod 60))))

    ' Prints the Analyze graph to a page image, as Print Preview does.
    Private Shared Function PrintedPage(ByVal form As Norteza.Form1) As Bitmap
        ' PreviewPrintController renders each printed page to an image instead of a printer, so
        ' drawn pixels can be checked.
        Dim preview As New Printing.PreviewPrintController()
        form.PrintXtremaDocumentAnalyze.PrintController = preview
        form.PrintXtremaDocumentAnalyze.Print()
        Return CType(preview.GetPreviewPageInfo()(0).Image, Bitmap)
    End Function

    <Fact>
    Public Sub AmpsOfWattmeterLinesJoinTheAmpsOfTheLinesBefore()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 3
                ' The same mixed file is opened as both base and compare, so both amps lines cover
                ' the same gap from 30 to 90 seconds.
                Open(form.btnAnalyzeBase, MixedFile)
                Open(form.btnAnalyzeCompare, MixedFile)
                form.btnAnalyxeCompareSelectAll.PerformClick()
                ' Between the two runs no amps line, base or compare, may leave the bottom.
                Dim page As Bitmap = PrintedPage(form)
                Dim offset() As Integer = Value(Of Integer())(form, "AnalyzeGraphOffset")
                ' Span is pixels per minute of the x axis.
                Dim span As Integer = (offset(14) - offset(13)) \ Value(Of Integer)(form, "XAxesAnalyzeMax")
                Dim amps() As Integer = {form.tbxAnalyzeBaseAmps.BackColor.ToArgb(), form.tbxAnalyzeCompareAmps.BackColor.ToArgb()}
                ' From 40 to 80 seconds lies inside the gap with no readings. Any pixel there in
                ' the top half of the page in an amps box colour would mean an amps line rose from
                ' 0 across the gap.
                For x As Integer = offset(13) + span * 40 \ 60 To offset(13) + span * 80 \ 60
                    For y As Integer = 0 To page.Height \ 2
                        Assert.DoesNotContain(page.GetPixel(x, y).ToArgb(), amps)
                    Next
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub SeriesBoxesSelectAllAndColourBoxesRedrawTheGraph()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 3
                Open(form.btnAnalyzeBase, ChargeFile)
                form.btnAnalyxeBaseDeSelectAll.PerformClick()
                Assert.Equal(0, Value(Of Integer)(form, "NumberOfAnalyzeAxes"))
                ' With no series selected, the x axis falls back to one minute.
                Assert.Equal(1, Value(Of Integer)(form, "XAxesAnalyzeMax"))
                form.btnAnalyxeBaseSelectAll.PerformClick()
                form.cbxAnalyzeBaseTemp.Checked = False
                Assert.Equal(4, Value(Of Integer)(form, "NumberOfAnalyzeAxes"))
                ' With Temp unchecked, the remaining labels move up to fill its place.
                Assert.Equal({"Volts", "Milliamps", "InputVolts", "mAh"}, Value(Of String())(form, "YAxesAnalyzeLabelACTUAL").Skip(1).Take(4))
                Assert.Equal(3, Value(Of Integer)(form, "XAxesAnalyzeMax"))

                Using dialogs As New Dialogs()
                    ' The colour is set before the click, so the box's click handler picks up
                    ' teal.
                    dialogs.Colour(Color.Teal)
                    FormRunner.Click(form.tbxAnalyzeBaseVolts)
                End Using
                Assert.Equal(Color.Teal.ToArgb(), form.tbxAnalyzeBaseVolts.BackColor.ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub LeftClickShowsTheReadingsAtThatTimeAndRightClickHidesThem()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 3
                Open(form.btnAnalyzeBase, ChargeFile)
                Open(form.btnAnalyzeCompare, WattFile)
                form.btnAnalyxeCompareSelectAll.PerformClick()
                ClickGraph(form, MouseButtons.Left, 60)
                Assert.True(form.pnlAnalyzeBoxOuter.Visible)
                Assert.Equal("Time: 00:01:00" & vbNewLine, form.lblMouseTitle.Text)
                ' At 60 seconds the charge line reads 12 + 60 / 100 = 12.60 V, 1000 − 60 = 940 mA
                ' and 60 mAh.
                Assert.Equal({"Volts: 12.60", "Milliamps: 940", "Temp: 30", "InputVolts: 13.80", "mAh: 60"},
                             {form.lblMouseBaseVolts.Text, form.lblMouseBaseAmps.Text, form.lblMouseBaseTemp.Text, form.lblMouseBaseInput_Watts.Text, form.lblMouseBasemAh_HP.Text})
                ' Watt hours at 60 seconds are 60 × 60.5 / 3600 = 1.00833, shown to three places.
                Assert.Equal({"Volts: 12.10", "Amps: 5", "Temp: 30", "Watts: 60.5", "HP: 0.08", "Watt HR: 1.008"},
                             {form.lblMouseCompareVolts.Text, form.lblMouseCompareAmps.Text, form.lblMouseCompareTemp.Text, form.lblMouseCompareInput_Watts.Text, form.lblMouseComparemAh_HP.Text, form.lblMouseComparemAhr.Text})

                ' A time with no reading leaves the readout blank.
                ClickGraph(form, MouseButtons.Left, 150)
                ' 150 seconds is past the two minutes both files cover.
                Assert.Equal("Time: 00:02:30" & vbNewLine, form.lblMouseTitle.Text)
                ' A blank readout label holds a single space, not an empty string.
                Assert.Equal({" ", " "}, {form.lblMouseBaseVolts.Text, form.lblMouseCompareVolts.Text})

                ClickGraph(form, MouseButtons.Right, 60)
                Assert.False(form.pnlAnalyzeBoxOuter.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadoutBoxMovesByItsBorderAndClosesOnRightClick()
        FormRunner.RunForm(
            Sub(form)
                form.TabControlMain.SelectedIndex = 3
                Open(form.btnAnalyzeBase, ChargeFile)
                ClickGraph(form, MouseButtons.Left, 30)
                ' Pumping lets the readout box appear and settle before its position is taken.
                FormRunner.Pump(300)
                Dim start As Point = form.pnlAnalyzeBoxOuter.Location
                ' A point 4 pixels in from the corner is on the box's border; xdotool needs screen
                ' coordinates.
                Dim border As Point = form.pnlAnalyzeBoxOuter.PointToScreen(New Point(4, 4))
                ' The drag moves in two steps with pauses so the form sees each move. The total
                ' shift of 60 by 40 should move the box by the same amount.
                Mouse(String.Format("mousemove {0} {1} mousedown 1 sleep 0.3 mousemove {2} {3} sleep 0.3 mousemove {4} {5} sleep 0.3 mouseup 1",
                                    border.X, border.Y, border.X + 20, border.Y + 10, border.X + 60, border.Y + 40))
                Assert.Equal(New Point(start.X + 60, start.Y + 40), form.pnlAnalyzeBoxOuter.Location)

                ' A left press inside the box does not move it.
                Dim text As Point = form.lblAnalyzePanelMoveable.PointToScreen(New Point(100, 10))
                ' The press is on the inner label, away from the border, so the box must stay
                ' where the drag left it.
                Mouse(String.Format("mousemove {0} {1} mousedown 1 sleep 0.3 mousemove {2} {3} sleep 0.3 mouseup 1", text.X, text.Y, text.X + 30, text.Y + 30))
                Assert.Equal(New Point(start.X + 60, start.Y + 40), form.pnlAnalyzeBoxOuter.Location)
                Assert.True(form.pnlAnalyzeBoxOuter.Visible)

                ' In xdotool, button 3 is the right button.
                Mouse(String.Format("mousemove {0} {1} click 3", text.X, text.Y))
                Assert.False(form.pnlAnalyzeBoxOuter.Visible)
            End Sub)
    End Sub

    ' Moves and presses the real pointer, as a user does, while the form keeps pumping.
    Private Shared Sub Mouse(ByVal actions As String)
        ' UseShellExecute off starts xdotool directly. PumpUntil keeps the form's message loop
        ' running until it exits, and the assertion requires that to happen.
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", actions) With {.UseShellExecute = False})
            Assert.True(FormRunner.PumpUntil(Function() xdotool.HasExited))
        End Using
        ' A final pump lets the form handle the last events before the caller asserts.
        FormRunner.Pump(300)
    End Sub

End Class
