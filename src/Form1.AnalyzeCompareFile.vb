' Loads a comparison capture file into per-point arrays on the form and sizes the analyze graph's
' axes from it. It also holds small handlers that check or clear the analyze checkboxes and clear
' the port-selection wait flag. The compare button reads a comma-separated file line by line and
' branches on the first field, "C" or "W", which decides the column layout, the axis labels and
' which arrays are filled. Each plotted reading can raise its Y-axis maximum with added headroom,
' and elapsed time sets the shared X-axis maximum to the larger of the compare and base spans.
' Refresh_Analyze_Graph runs at the end even when the dialog is cancelled.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "ANALYZE DATA FUNCTION -------------------------------------------------------------------------"
    ' ANALYZE COMPARE SECTION
    ' DECLARE VARIABLES JUST FOR THE ANALYZE SECTION OF THE PROGRAM
    ' GONNA USE ALL OF THE NONCOMPARE SECTION!!!. ALLL WE NEED TO READ FROM TH FILE THE COMPARE DATA
    ' TO SHOW THE AXES WE NEED 7 MAX ENTRIES OF VOLTS; AMPS; TEMP; INPUT VOLTS; ACCUMULATED CURRENT
    ' try to read the entire analyze file into memory!!!
    '-----------------------------------------------------------------
    ' ANALYZE BASE SECTION
    ' DECLARE VARIABLES JUST FOR THE ANALYZE SECTION OF THE PROGRAM
    ' TO SHOW THE AXES WE NEED 7 MAX ENTRIES OF VOLTS; AMPS; TEMP; INPUT VOLTS; ACCUMULATED CURRENT
    ' try to read the entire analyze file into memory!!!
#End Region
#Region "ANALYZE DATA ------------------------ BUTTONS ---------------------------------------------------"
#Region "Analyze Compare Data Functions"
    ''' <summary>
    ''' Fills the *Compare arrays from one file. The point index is incremented before it is used,
    ''' so the first line lands at index 1 and slot 0 is never written by this loop.
    ''' </summary>
    Private Sub btnAnalyzeCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyzeCompare.Click
        Dim RawAnalyzeData As String
        ' Reset so that only the first C or W record of this load sets the labels and clears and
        ' redraws the graph.
        AnalyzeCompareLabelConfig = False
        ' REDUNDANT COMPARE SECTION
        PointIndexToArrayCompare = 0
        ' Stays at 1 when no row carries a time, and in that case XAxesAnalyzeMax is not touched
        ' by this load.
        tmpXAxesAnalyzeCompareMax = 1
        tbxAnalyzeCompareFileName.Text = ""
        Dim objReaderCompare As System.IO.StreamReader
        ' Seeds YAxesAnalyzeCompareMax(1) through (6) with their own index, so the temp axis
        ' starts at 3. A channel's maximum stays at that small value until a reading exceeds it.
        ' The loop stops on 7, so index 0 is left as it was.
        Dim AxisIndex As Integer = 1
        Do
            YAxesAnalyzeCompareMax(AxisIndex) = AxisIndex
            AxisIndex = AxisIndex + 1
        Loop Until AxisIndex = 7
        Dim AnalyzeFileDialog As New OpenFileDialog
        AnalyzeFileDialog.Filter = "MELVAVIK Data Capture (*.xdc)|*.xdc|All files (*.*)|*.*"
        AnalyzeFileDialog.CheckFileExists = True
        AnalyzeFileDialog.Multiselect = False
        ' Cancelling skips all loading but still falls through to the graph refresh below.
        If AnalyzeFileDialog.ShowDialog = DialogResult.OK Then
            tbxAnalyzeCompareFileName.Text = AnalyzeFileDialog.FileName
            objReaderCompare = System.IO.File.OpenText(tbxAnalyzeCompareFileName.Text)
            ' The Using block disposes the reader when the loop ends, including when a conversion
            ' error escapes it.
            Using objReaderCompare
            Dim RawData() As Object
            ' Peek returns -1 at end of stream, so every line is read, including a last line with
            ' no newline.
            Do While objReaderCompare.Peek() >= 0
                RawAnalyzeData = objReaderCompare.ReadLine()
                RawData = RawAnalyzeData.Split(","c)
                ' Every line advances the index, including lines whose first field is neither C
                ' nor W. For those lines only CorWCompare is grown and set. Each ReDim keeps two
                ' spare slots past the current index.
                PointIndexToArrayCompare = PointIndexToArrayCompare + 1
                ReDim Preserve CorWCompare(PointIndexToArrayCompare + 2)
                CorWCompare(PointIndexToArrayCompare) = RawData(0)
                ' C record columns: 1 volts, 2 label, 3 input volts, 4 temp, 5 temp text, 6
                ' milliamps, 7 accumulated current, 8 to 10 hours, minutes and seconds.
                If CorWCompare(PointIndexToArrayCompare) = "C" Then
                    If AnalyzeCompareLabelConfig = False Then
                        YAxesAnalyzeCompareLabel(0) = "NOT USED"
                        YAxesAnalyzeCompareLabel(1) = "Volts"
                        YAxesAnalyzeCompareLabel(2) = "Milliamps"
                        YAxesAnalyzeCompareLabel(3) = "Temp"
                        YAxesAnalyzeCompareLabel(4) = "InputVolts"
                        YAxesAnalyzeCompareLabel(5) = "mAh"
                        YAxesAnalyzeCompareLabel(6) = "MISC"
                        cbxAnalyzeCompareVolts.Text = YAxesAnalyzeCompareLabel(1)
                        cbxAnalyzeCompareAmps.Text = YAxesAnalyzeCompareLabel(2)
                        cbxAnalyzeCompareTemp.Text = YAxesAnalyzeCompareLabel(3)
                        cbxAnalyzeCompareInput_Watts.Text = YAxesAnalyzeCompareLabel(4)
                        cbxAnalyzeCompareMiscmAh_HP.Text = YAxesAnalyzeCompareLabel(5)
                        ' The graph is cleared and redrawn once here, inside the loop, so the new
                        ' labels show before any data is plotted.
                        objGraphicsAnalyze.Clear(Color.White)
                        Draw_Analyze_Graph(objGraphicsAnalyze)
                        AnalyzeCompareLabelConfig = True
                    End If
                    ReDim Preserve VoltsCompare(PointIndexToArrayCompare + 2)
                    VoltsCompare(PointIndexToArrayCompare) = RawData(1)
                    ' Headroom rule: a reading above the current maximum sets the maximum to the
                    ' reading times a factor. For example, 12.6 volts over the seed of 1 gives
                    ' 15.12, and a later 14 leaves it unchanged. C factors are 1.2 volts, 1.4
                    ' input volts, 1.1 temp, 1.2 milliamps and 1.5 accumulated current.
                    If VoltsCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(1) Then
                        YAxesAnalyzeCompareMax(1) = VoltsCompare(PointIndexToArrayCompare) * 1.2
                    End If
                    ReDim Preserve LabelCompare(PointIndexToArrayCompare + 2)
                    LabelCompare(PointIndexToArrayCompare) = RawData(2)
                    ReDim Preserve InputVoltageCompare(PointIndexToArrayCompare + 2)
                    InputVoltageCompare(PointIndexToArrayCompare) = RawData(3)
                    If InputVoltageCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(4) Then
                        YAxesAnalyzeCompareMax(4) = InputVoltageCompare(PointIndexToArrayCompare) * 1.4
                    End If
                    ReDim Preserve TempCompare(PointIndexToArrayCompare + 2)
                    TempCompare(PointIndexToArrayCompare) = RawData(4)
                    If TempCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(3) Then
                        YAxesAnalyzeCompareMax(3) = TempCompare(PointIndexToArrayCompare) * 1.1
                    End If
                    ReDim Preserve TempCharCompare(PointIndexToArrayCompare + 2)
                    TempCharCompare(PointIndexToArrayCompare) = RawData(5)
                    ReDim Preserve mACompare(PointIndexToArrayCompare + 2)
                    mACompare(PointIndexToArrayCompare) = RawData(6)
                    If mACompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(2) Then
                        YAxesAnalyzeCompareMax(2) = mACompare(PointIndexToArrayCompare) * 1.2
                    End If
                    ReDim Preserve AccumulatedCurrentCompare(PointIndexToArrayCompare + 2)
                    AccumulatedCurrentCompare(PointIndexToArrayCompare) = RawData(7)
                    If AccumulatedCurrentCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(5) Then
                        YAxesAnalyzeCompareMax(5) = AccumulatedCurrentCompare(PointIndexToArrayCompare) * 1.5
                    End If
                    ReDim Preserve HoursCompare(PointIndexToArrayCompare + 2)
                    HoursCompare(PointIndexToArrayCompare) = RawData(8)
                    ReDim Preserve MinutesCompare(PointIndexToArrayCompare + 2)
                    MinutesCompare(PointIndexToArrayCompare) = RawData(9)
                    ReDim Preserve SecondsCompare(PointIndexToArrayCompare + 2)
                    SecondsCompare(PointIndexToArrayCompare) = RawData(10)
                    ' Elapsed minutes plus one. For example, 1 h 2 m 30 s gives (3600 + 120 + 30)
                    ' / 60 + 1 = 63.5. Each row overwrites this value, so the last timed row
                    ' decides it.
                    tmpXAxesAnalyzeCompareMax = (((HoursCompare(PointIndexToArrayCompare) * 60 * 60) + (MinutesCompare(PointIndexToArrayCompare) * 60) + SecondsCompare(PointIndexToArrayCompare)) / 60 + 1)
                    ' The X axis is shared with the base plot, so it takes the larger span and
                    ' both traces fit.
                    If tmpXAxesAnalyzeCompareMax > tmpXAxesAnalyzeBaseMax Then
                        XAxesAnalyzeMax = tmpXAxesAnalyzeCompareMax
                    Else
                        XAxesAnalyzeMax = tmpXAxesAnalyzeBaseMax
                    End If
                ElseIf CorWCompare(PointIndexToArrayCompare) = "W" Then
                    If AnalyzeCompareLabelConfig = False Then
                        YAxesAnalyzeCompareLabel(0) = "NOT USED"
                        YAxesAnalyzeCompareLabel(1) = "Volts"
                        YAxesAnalyzeCompareLabel(2) = "Amps"
                        YAxesAnalyzeCompareLabel(3) = "Temp"
                        YAxesAnalyzeCompareLabel(4) = "Watts"
                        YAxesAnalyzeCompareLabel(5) = "HP"
                        YAxesAnalyzeCompareLabel(6) = "MISC"
                        cbxAnalyzeCompareVolts.Text = YAxesAnalyzeCompareLabel(1)
                        cbxAnalyzeCompareAmps.Text = YAxesAnalyzeCompareLabel(2)
                        cbxAnalyzeCompareTemp.Text = YAxesAnalyzeCompareLabel(3)
                        cbxAnalyzeCompareInput_Watts.Text = YAxesAnalyzeCompareLabel(4)
                        cbxAnalyzeCompareMiscmAh_HP.Text = YAxesAnalyzeCompareLabel(5)
                        objGraphicsAnalyze.Clear(Color.White)
                        Draw_Analyze_Graph(objGraphicsAnalyze)
                        AnalyzeCompareLabelConfig = True
                    End If
                    ReDim Preserve TempCompare(PointIndexToArrayCompare + 2)
                    TempCompare(PointIndexToArrayCompare) = RawData(1)
                    If TempCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(3) Then
                        YAxesAnalyzeCompareMax(3) = TempCompare(PointIndexToArrayCompare) * 1.1
                    End If
                    ReDim Preserve TempCharCompare(PointIndexToArrayCompare + 2)
                    TempCharCompare(PointIndexToArrayCompare) = RawData(2)
                    ReDim Preserve LabelCompare(PointIndexToArrayCompare + 2)
                    LabelCompare(PointIndexToArrayCompare) = RawData(3)
                    '  ADD AMPS
                    ReDim Preserve AccumulatedCurrentCompare(PointIndexToArrayCompare + 2)
                    AccumulatedCurrentCompare(PointIndexToArrayCompare) = RawData(4)
                    ' In W rows, the current column drives axis 2 (Amps) with a factor of 1.4, not
                    ' axis 5 as in C rows.
                    If AccumulatedCurrentCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(2) Then
                        YAxesAnalyzeCompareMax(2) = AccumulatedCurrentCompare(PointIndexToArrayCompare) * 1.4
                    End If
                    ReDim Preserve Label2Compare(PointIndexToArrayCompare + 2)
                    Label2Compare(PointIndexToArrayCompare) = RawData(5)
                    ReDim Preserve VoltsCompare(PointIndexToArrayCompare + 2)
                    VoltsCompare(PointIndexToArrayCompare) = RawData(6)
                    ' W factors differ from C: volts 1.4, watts 1.5 on axis 4, and HP 1.3 on axis
                    ' 5.
                    If VoltsCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(1) Then
                        YAxesAnalyzeCompareMax(1) = VoltsCompare(PointIndexToArrayCompare) * 1.4
                    End If
                    ReDim Preserve WattsCompare(PointIndexToArrayCompare + 2)
                    WattsCompare(PointIndexToArrayCompare) = RawData(7)
                    If WattsCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(4) Then
                        YAxesAnalyzeCompareMax(4) = WattsCompare(PointIndexToArrayCompare) * 1.5
                    End If
                    '  ADD HP
                    ReDim Preserve HPCompare(PointIndexToArrayCompare + 2)
                    HPCompare(PointIndexToArrayCompare) = RawData(8)
                    If HPCompare(PointIndexToArrayCompare) > YAxesAnalyzeCompareMax(5) Then
                        YAxesAnalyzeCompareMax(5) = HPCompare(PointIndexToArrayCompare) * 1.3
                    End If
                    ' All four arrays are grown before the branch, so whichever branch runs can
                    ' index them at this point.
                    ReDim Preserve Label3Compare(PointIndexToArrayCompare + 2)
                    ReDim Preserve HoursCompare(PointIndexToArrayCompare + 2)
                    ReDim Preserve MinutesCompare(PointIndexToArrayCompare + 2)
                    ReDim Preserve SecondsCompare(PointIndexToArrayCompare + 2)
                    ReDim Preserve WattHoursCompare(PointIndexToArrayCompare + 2)
                    ' When column 9's second character is "S", the row is treated as a label row
                    ' with no time fields, and the X axis is not updated for it.
                    If Mid(RawData(9), 2, 1) = "S" Then
                        Label3Compare(PointIndexToArrayCompare) = RawData(9)
                        ' Column 10 is stored first and then overwritten by column 12. If column
                        ' 12 is missing, the out-of-range error is swallowed after column 10 was
                        ' already stored, so column 10's value stays.
                        Try
                            WattHoursCompare(PointIndexToArrayCompare) = RawData(10)
                            WattHoursCompare(PointIndexToArrayCompare) = RawData(12)
                        Catch ex1 As Exception

                        End Try
                    Else
                        HoursCompare(PointIndexToArrayCompare) = RawData(9)
                        MinutesCompare(PointIndexToArrayCompare) = RawData(10)
                        SecondsCompare(PointIndexToArrayCompare) = RawData(11)
                        ' A row with only twelve fields has no column 12; the swallowed error
                        ' leaves this watt-hours slot at its default value.
                        Try
                            WattHoursCompare(PointIndexToArrayCompare) = RawData(12)
                        Catch ex2 As Exception

                        End Try
                        ' Same minutes-plus-one formula as the C branch, using columns 9 to 11.
                        tmpXAxesAnalyzeCompareMax = (((HoursCompare(PointIndexToArrayCompare) * 60 * 60) + (MinutesCompare(PointIndexToArrayCompare) * 60) + SecondsCompare(PointIndexToArrayCompare)) / 60 + 1)
                        If tmpXAxesAnalyzeCompareMax > tmpXAxesAnalyzeBaseMax Then
                            XAxesAnalyzeMax = tmpXAxesAnalyzeCompareMax
                        Else
                            XAxesAnalyzeMax = tmpXAxesAnalyzeBaseMax
                        End If
                    End If
                End If
            Loop
            End Using
        End If
        ' Redraws with whatever arrays and axis maxima now hold, whether or not a file was loaded.
        Refresh_Analyze_Graph()
    End Sub
#End Region
    ''' <summary>
    ''' Clears WaitForPortSelection so that code checking the flag sees the port choice as
    ''' confirmed.
    ''' </summary>
    Private Sub btnOKtoSelectPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKtoSelectPort.Click
        WaitForPortSelection = False
    End Sub
#Region "ANALYZE SELECT ALL DESELECT ALL CHECKBOXES !!!"
    ''' <summary>
    ''' Checks all five base checkboxes. CheckedChanged fires only for boxes whose state actually
    ''' changes.
    ''' </summary>
    Private Sub btnAnalyxeBaseSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnalyxeBaseSelectAll.Click
        cbxAnalyzeBaseAmps.Checked = True
        cbxAnalyzeBaseInput_Watts.Checked = True
        cbxAnalyzeBasemAh_HP.Checked = True
        cbxAnalyzeBaseTemp.Checked = True
        cbxAnalyzeBaseVolts.Checked = True
    End Sub
    ''' <summary>
    ''' Unchecks the same five base checkboxes; boxes already unchecked raise no change event.
    ''' </summary>
    Private Sub btnAnalyxeBaseDeSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnalyxeBaseDeSelectAll.Click
        cbxAnalyzeBaseAmps.Checked = False
        cbxAnalyzeBaseInput_Watts.Checked = False
        cbxAnalyzeBasemAh_HP.Checked = False
        cbxAnalyzeBaseTemp.Checked = False
        cbxAnalyzeBaseVolts.Checked = False
    End Sub
    ''' <summary>
    ''' Checks all five compare checkboxes, the same set whose text the compare loader relabels.
    ''' </summary>
    Private Sub btnAnalyxeCompareSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnalyxeCompareSelectAll.Click
        cbxAnalyzeCompareAmps.Checked = True
        cbxAnalyzeCompareInput_Watts.Checked = True
        cbxAnalyzeCompareMiscmAh_HP.Checked = True
        cbxAnalyzeCompareTemp.Checked = True
        cbxAnalyzeCompareVolts.Checked = True
    End Sub
    ''' <summary>
    ''' Unchecks all five compare checkboxes. Their labels stay as the last loaded file set them.
    ''' </summary>
    Private Sub btnAnalyxeCompareDeSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnalyxeCompareDeSelectAll.Click
        cbxAnalyzeCompareAmps.Checked = False
        cbxAnalyzeCompareInput_Watts.Checked = False
        cbxAnalyzeCompareMiscmAh_HP.Checked = False
        cbxAnalyzeCompareTemp.Checked = False
        cbxAnalyzeCompareVolts.Checked = False
    End Sub
#End Region
#End Region
End Class
