' Loads a comma-separated capture file chosen by the user into the form's "Base" arrays for the
' analysis graph, storing one array element per line starting at index 1. The first field of each
' line picks one of two column layouts, "C" or "W", and that layout decides which column goes into
' which array and which axis names appear in the combo boxes. The first recognized line clears the
' analysis surface and calls Draw_Analyze_Graph once. While lines are read, the per-axis maxima in
' YAxesAnalyzeBaseMax rise with headroom, and XAxesAnalyzeMax becomes the larger of this file's
' elapsed minutes and tmpXAxesAnalyzeCompareMax. Refresh_Analyze_Graph runs at the end whether or
' not a file was chosen.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub btnAnalyzeBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyzeBase.Click
        Dim tbase As String

        ' Resets the state so each load starts fresh: the labels and grid are set up again on the
        ' first recognized line, and point numbering restarts, leaving index 0 unused.
        AnalyzeBaseLabelConfig = False
        PointIndexToArrayBase = 0
        tmpXAxesAnalyzeBaseMax = 1

        tbxAnalyzeBaseFileName.Text = ""
        ' Seeds each axis maximum with its own index (1 to 6) as a floor. A column only raises its
        ' axis when a value exceeds this, so an all-zero column leaves axis i scaled to i.
        For i As Integer = 1 To 6
            YAxesAnalyzeBaseMax(i) = i
        Next

        Dim OFD As OpenFileDialog = New OpenFileDialog
        OFD.Filter = "MELVAVIK Data Capture (*.xdc)|*.xdc|All files (*.*)|*.*"
        OFD.CheckFileExists = True
        OFD.Multiselect = False

        If OFD.ShowDialog = DialogResult.OK Then
            tbxAnalyzeBaseFileName.Text = OFD.FileName

            ' The Using block closes the reader even if a conversion throws partway through the
            ' file.
            Using objReaderBase As System.IO.StreamReader = System.IO.File.OpenText(tbxAnalyzeBaseFileName.Text)
            Do While objReaderBase.Peek() >= 0
                tbase = objReaderBase.ReadLine()
                ' Fields stay as Object and are converted implicitly when assigned to the typed
                ' arrays. A line with fewer fields than its layout reads raises an index error,
                ' and the handler ends without reading further lines.
                Dim stockArrayBase() As Object = tbase.Split(","c)

                ' The index is incremented before any store, so the first line lands at 1. Lines
                ' whose first field is neither C nor W still use up an index, which leaves gaps in
                ' the value arrays.
                PointIndexToArrayBase += 1

                '-----READ CorW----------
                ReDim Preserve CorWBase(PointIndexToArrayBase + 2)
                ' The ReDim Preserve above each store keeps the upper bound two past the current
                ' index, so each array grows as lines arrive while earlier values are kept.
                CorWBase(PointIndexToArrayBase) = stockArrayBase(0)

                ' C layout columns in order: volts, label, input volts, temp, temp character,
                ' milliamps, accumulated, hours, minutes, seconds.
                If CorWBase(PointIndexToArrayBase) = "C" Then
                    ' The flag makes the first recognized line decide the labels, so a file that
                    ' mixes C and W lines keeps the labels of whichever kind came first.
                    If AnalyzeBaseLabelConfig = False Then  'only run once to draw the grid lines
                        YAxesAnalyzeBaseLabel(0) = "NOT USED"
                        YAxesAnalyzeBaseLabel(1) = "Volts"
                        YAxesAnalyzeBaseLabel(2) = "Milliamps"
                        YAxesAnalyzeBaseLabel(3) = "Temp"
                        YAxesAnalyzeBaseLabel(4) = "InputVolts"
                        YAxesAnalyzeBaseLabel(5) = "mAh"
                        YAxesAnalyzeBaseLabel(6) = "MISC"
                        cbxAnalyzeBaseVolts.Text = YAxesAnalyzeBaseLabel(1)
                        cbxAnalyzeBaseAmps.Text = YAxesAnalyzeBaseLabel(2)
                        cbxAnalyzeBaseTemp.Text = YAxesAnalyzeBaseLabel(3)
                        cbxAnalyzeBaseInput_Watts.Text = YAxesAnalyzeBaseLabel(4)
                        cbxAnalyzeBasemAh_HP.Text = YAxesAnalyzeBaseLabel(5)
                        objGraphicsAnalyze.Clear(Color.White)

                        Draw_Analyze_Graph(objGraphicsAnalyze)
                        AnalyzeBaseLabelConfig = True
                    End If
                    ReDim Preserve VoltsBase(PointIndexToArrayBase + 2)
                    VoltsBase(PointIndexToArrayBase) = stockArrayBase(1)
                    ' A new peak sets the axis maximum to the value times a headroom factor, for
                    ' example 12.5 V gives 15. Each column has its own factor: 1.2 here, 1.4 for
                    ' input volts, 1.1 for temp, 1.2 for milliamps and 1.5 for accumulated.
                    If VoltsBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(1) Then
                        YAxesAnalyzeBaseMax(1) = VoltsBase(PointIndexToArrayBase) * 1.2
                    End If

                    ReDim Preserve LabelBase(PointIndexToArrayBase + 2)
                    LabelBase(PointIndexToArrayBase) = stockArrayBase(2)

                    ReDim Preserve InputVoltageBase(PointIndexToArrayBase + 2)
                    InputVoltageBase(PointIndexToArrayBase) = stockArrayBase(3)
                    If InputVoltageBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(4) Then
                        YAxesAnalyzeBaseMax(4) = InputVoltageBase(PointIndexToArrayBase) * 1.4
                    End If

                    ReDim Preserve TempBase(PointIndexToArrayBase + 2)
                    TempBase(PointIndexToArrayBase) = stockArrayBase(4)
                    If TempBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(3) Then
                        YAxesAnalyzeBaseMax(3) = TempBase(PointIndexToArrayBase) * 1.1
                    End If

                    ReDim Preserve TempCharBase(PointIndexToArrayBase + 2)
                    TempCharBase(PointIndexToArrayBase) = stockArrayBase(5)

                    ReDim Preserve mABase(PointIndexToArrayBase + 2)
                    mABase(PointIndexToArrayBase) = stockArrayBase(6)
                    If mABase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(2) Then
                        YAxesAnalyzeBaseMax(2) = mABase(PointIndexToArrayBase) * 1.2
                    End If

                    ReDim Preserve AccumulatedCurrentBase(PointIndexToArrayBase + 2)
                    AccumulatedCurrentBase(PointIndexToArrayBase) = stockArrayBase(7)
                    If AccumulatedCurrentBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(5) Then
                        YAxesAnalyzeBaseMax(5) = AccumulatedCurrentBase(PointIndexToArrayBase) * 1.5
                    End If

                    ReDim Preserve HoursBase(PointIndexToArrayBase + 2)
                    HoursBase(PointIndexToArrayBase) = stockArrayBase(8)

                    ReDim Preserve MinutesBase(PointIndexToArrayBase + 2)
                    MinutesBase(PointIndexToArrayBase) = stockArrayBase(9)

                    ReDim Preserve SecondsBase(PointIndexToArrayBase + 2)
                    SecondsBase(PointIndexToArrayBase) = stockArrayBase(10)

                    ' Elapsed minutes plus one, computed with "/" as a Double: 1 h 2 m 30 s gives
                    ' (3600 + 120 + 30) / 60 + 1 = 70.17. This is overwritten on each line, so the
                    ' last line's time sets the span.
                    tmpXAxesAnalyzeBaseMax = (((HoursBase(PointIndexToArrayBase) * 60 * 60) + (MinutesBase(PointIndexToArrayBase) * 60) + (SecondsBase(PointIndexToArrayBase))) / 60) + 1

                    ' The X axis takes the longer of this file and the compare span, so both
                    ' traces fit.
                    If tmpXAxesAnalyzeBaseMax > tmpXAxesAnalyzeCompareMax Then
                        XAxesAnalyzeMax = tmpXAxesAnalyzeBaseMax
                    Else
                        XAxesAnalyzeMax = tmpXAxesAnalyzeCompareMax 'returns original compare value
                    End If

                ElseIf CorWBase(PointIndexToArrayBase) = "W" Then
                    If AnalyzeBaseLabelConfig = False Then  'only run once to draw the grid lines
                        YAxesAnalyzeBaseLabel(0) = "NOT USED"
                        YAxesAnalyzeBaseLabel(1) = "Volts"
                        YAxesAnalyzeBaseLabel(2) = "Amps"
                        YAxesAnalyzeBaseLabel(3) = "Temp"
                        YAxesAnalyzeBaseLabel(4) = "Watts"
                        YAxesAnalyzeBaseLabel(5) = "HP"
                        YAxesAnalyzeBaseLabel(6) = "MISC"
                        cbxAnalyzeBaseVolts.Text = YAxesAnalyzeBaseLabel(1)
                        cbxAnalyzeBaseAmps.Text = YAxesAnalyzeBaseLabel(2)
                        cbxAnalyzeBaseTemp.Text = YAxesAnalyzeBaseLabel(3)
                        cbxAnalyzeBaseInput_Watts.Text = YAxesAnalyzeBaseLabel(4)
                        cbxAnalyzeBasemAh_HP.Text = YAxesAnalyzeBaseLabel(5)
                        objGraphicsAnalyze.Clear(Color.White)

                        Draw_Analyze_Graph(objGraphicsAnalyze)
                        AnalyzeBaseLabelConfig = True
                    End If

                    ' W layout columns in order: temp, temp character, label, accumulated, second
                    ' label, volts, watts, HP, then either a marker field or hours, minutes and
                    ' seconds, then watt-hours.
                    ReDim Preserve TempBase(PointIndexToArrayBase + 2)
                    TempBase(PointIndexToArrayBase) = stockArrayBase(1)
                    If TempBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(3) Then
                        YAxesAnalyzeBaseMax(3) = TempBase(PointIndexToArrayBase) * 1.1
                    End If

                    ReDim Preserve TempCharBase(PointIndexToArrayBase + 2)
                    TempCharBase(PointIndexToArrayBase) = stockArrayBase(2)

                    ReDim Preserve LabelBase(PointIndexToArrayBase + 2)
                    LabelBase(PointIndexToArrayBase) = stockArrayBase(3)

                    ReDim Preserve AccumulatedCurrentBase(PointIndexToArrayBase + 2)
                    AccumulatedCurrentBase(PointIndexToArrayBase) = stockArrayBase(4)
                    ' In this layout the accumulated column scales axis 2, labelled Amps, with a
                    ' factor of 1.4, instead of axis 5 as in the C layout.
                    If AccumulatedCurrentBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(2) Then
                        YAxesAnalyzeBaseMax(2) = AccumulatedCurrentBase(PointIndexToArrayBase) * 1.4
                    End If

                    ReDim Preserve Label2Base(PointIndexToArrayBase + 2)
                    Label2Base(PointIndexToArrayBase) = stockArrayBase(5)

                    ReDim Preserve VoltsBase(PointIndexToArrayBase + 2)
                    VoltsBase(PointIndexToArrayBase) = stockArrayBase(6)
                    If VoltsBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(1) Then
                        YAxesAnalyzeBaseMax(1) = VoltsBase(PointIndexToArrayBase) * 1.4
                    End If

                    ReDim Preserve WattsBase(PointIndexToArrayBase + 2)
                    WattsBase(PointIndexToArrayBase) = stockArrayBase(7)
                    If WattsBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(4) Then
                        YAxesAnalyzeBaseMax(4) = WattsBase(PointIndexToArrayBase) * 1.5
                    End If

                    ReDim Preserve HPBase(PointIndexToArrayBase + 2)
                    HPBase(PointIndexToArrayBase) = stockArrayBase(8)
                    If HPBase(PointIndexToArrayBase) > YAxesAnalyzeBaseMax(5) Then
                        YAxesAnalyzeBaseMax(5) = HPBase(PointIndexToArrayBase) * 1.3
                    End If

                    ' These arrays are grown on every W line even though only one of the branches
                    ' below fills them. This keeps their length in step with the index.
                    ReDim Preserve Label3Base(PointIndexToArrayBase + 2)

                    ReDim Preserve HoursBase(PointIndexToArrayBase + 2)
                    ReDim Preserve MinutesBase(PointIndexToArrayBase + 2)
                    ReDim Preserve SecondsBase(PointIndexToArrayBase + 2)

                    ReDim Preserve WattHoursBase(PointIndexToArrayBase + 2)
                    ' A second character of "S" in column 9 marks a line with no time fields. Such
                    ' lines store no time and leave the X axis maximum unchanged.
                    If Mid(stockArrayBase(9), 2, 1) = "S" Then
                        Label3Base(PointIndexToArrayBase) = stockArrayBase(9)

                        ' Watt-hours are read inside a Try so that short lines still load. The
                        ' stored value ends up as column 12 when it exists and as column 10 when
                        ' it does not.
                        Try
                            WattHoursBase(PointIndexToArrayBase) = stockArrayBase(10)
                            WattHoursBase(PointIndexToArrayBase) = stockArrayBase(12)

                        Catch ex As Exception

                        End Try

                    Else
                        HoursBase(PointIndexToArrayBase) = stockArrayBase(9)
                        MinutesBase(PointIndexToArrayBase) = stockArrayBase(10)
                        SecondsBase(PointIndexToArrayBase) = stockArrayBase(11)

                        ' A line without column 12 keeps the default watt-hours value and still
                        ' goes on to update the time axis.
                        Try
                            WattHoursBase(PointIndexToArrayBase) = stockArrayBase(12)

                        Catch ex As Exception

                        End Try

                        ' Same minutes-plus-one formula as the C layout, applied only to lines
                        ' that carry a time.
                        tmpXAxesAnalyzeBaseMax = (((HoursBase(PointIndexToArrayBase) * 60 * 60) + (MinutesBase(PointIndexToArrayBase) * 60) + (SecondsBase(PointIndexToArrayBase))) / 60) + 1

                        If tmpXAxesAnalyzeBaseMax > tmpXAxesAnalyzeCompareMax Then
                            XAxesAnalyzeMax = tmpXAxesAnalyzeBaseMax
                        Else
                            XAxesAnalyzeMax = tmpXAxesAnalyzeCompareMax 'returns original compare value
                        End If

                    End If

                End If
            Loop
            End Using
            ' The compare configuration panel appears only after a base file has been read.
            pnlAnalyzeConfigCompare.Visible = True

        End If

        ' This sits outside the If, so cancelling the dialog still redraws using the reset maxima
        ' and the cleared file name.
        Refresh_Analyze_Graph()

    End Sub

End Class
