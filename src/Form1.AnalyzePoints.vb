' Draws the analysis graph: two recorded runs, a base run and a comparison run, become polylines
' on the passed Graphics surface, one line per measured quantity. Each loop walks its record
' arrays from index 1. A record's elapsed time sets the X pixel, and each enabled quantity's
' value, divided by its axis maximum, sets the Y pixel. Records tagged "C" and "W" plot different
' quantity sets. Form-level fields such as VoltsPoint, WattsPoint and HPPoint hold the last drawn
' point of each line. Both loops reuse these fields, so the base loop must run before the
' comparison loop and each line is joined across records in array order.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects the base and compare arrays to be filled for indexes 1 through PointIndexToArrayBase
    ''' and PointIndexToArrayCompare, and expects penAnalyze to exist. Its only output is drawing.
    ''' It also overwrites the shared last-point fields, and the pen's colour stays set to whichever
    ''' series was handled last.
    ''' </summary>
    Private Sub Graph_Analyze_Points(ByVal Passed_Graphics_Object As Graphics)
        'Find First Point

        '****
        '***BASE CODE****
        '****

        Dim Index As Double
        ' Index 0 is never plotted. Index is a Double, and with Option Strict Off it is converted
        ' implicitly wherever it indexes an array.
        For Index = 1 To PointIndexToArrayBase Step 1
            ' A record tagged anything other than "C" or "W" is skipped without touching the
            ' last-point fields. The next plotted record can therefore still be joined to a point
            ' drawn before the skipped one.
            If CorWBase(Index) = "C" Then
                'CAMERA JUST STARTED
                tmpXAxesForPlottingBase = ((HoursBase(Index) * 60) * 60) + (MinutesBase(Index) * 60) + (SecondsBase(Index))
                ' Elapsed seconds are hours*3600 + minutes*60 + seconds, divided by the axis span
                ' of XAxesAnalyzeMax*60 seconds. For example, with XAxesAnalyzeMax = 10 and a time
                ' of 0:02:30: 150 / 600 = 0.25.
                tmpPointRatioForPlottingBase = (tmpXAxesForPlottingBase) / (XAxesAnalyzeMax * 60)
                ' Only the upper end is clamped, so a time past the axis span is pinned to the
                ' right edge. A negative ratio is not clamped and would land left of
                ' AnalyzeGraphOffset(13).
                If tmpPointRatioForPlottingBase > 1 Then
                    tmpPointRatioForPlottingBase = 1
                End If
                ' Maps the ratio linearly between the left edge AnalyzeGraphOffset(13) and the
                ' right edge AnalyzeGraphOffset(14). With edges 50 and 650 and a ratio of 0.25:
                ' 600*0.25 + 50 = 200. CInt rounds to the nearest integer. This X is kept for
                ' every series of the record, and only Y is rewritten per series.
                tmpPointBase.X = _
                    CInt((((AnalyzeGraphOffset(14)) - (AnalyzeGraphOffset(13))) * _
                        (tmpPointRatioForPlottingBase)) + (AnalyzeGraphOffset(13)))
                'DONE FIRST POINT

                'DO VOLTS FIRST

                penAnalyze.Color = tbxAnalyzeBaseVolts.BackColor
                ' Each series is scaled by its own axis maximum, picked out of
                ' YAxesAnalyzeMaxACTUAL by an axis index. Values above that maximum are pinned to
                ' the top of the plot. The ratio is computed even when the series checkbox is off,
                ' but it is then unused.
                tmpPointRatioForPlottingBase = VoltsBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeVoltsIndexBase)
                If tmpPointRatioForPlottingBase > 1 Then
                    tmpPointRatioForPlottingBase = 1
                End If

                ' When a series is unchecked, its last-point field keeps its old value.
                ' Re-enabling the checkbox later affects only later redraws, not the points
                ' skipped here.
                If cbxAnalyzeBaseVolts.Checked = True Then
                    ' The plot area is the visible height minus a margin of AnalyzeGraphOffset(0)
                    ' at the top and at the bottom, and Y grows downward, hence 1 - ratio. For
                    ' example, with height 400, margin 20 and ratio 0.5: 360*0.5 + 20 = 200. A
                    ' ratio of 1 gives 20 (top) and a ratio of 0 gives 380 (bottom).
                    tmpYAxesForPlottingBase = _
                       ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                    tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                    ' A one-pixel horizontal stroke marks the sample itself, so a point still
                    ' shows when no connecting segment is drawn.
                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                    ' In the "C" branch the only test before joining is Index > 1; the "[STORED]"
                    ' tag of the previous record is not checked. VoltsPoint is also written by "W"
                    ' records, so "C" and "W" samples form one volts line.
                    If Index > 1 Then
                        Passed_Graphics_Object.DrawLine(penAnalyze, VoltsPoint.X, VoltsPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                    End If
                    ' Remembers this sample as the start of the next volts segment, in this loop
                    ' or, for the first record of the comparison loop, in that one.
                    VoltsPoint = tmpPointBase
                End If

                'DO WATTS FIRST

                penAnalyze.Color = tbxAnalyzeBaseInput_Watts.BackColor
                ' "C" records feed InputVoltageBase into the input/watts series, using the same
                ' axis maximum and colour that "W" records use for WattsBase. InputVoltagePoint is
                ' written only by "C" records, so each segment of this line goes from one "C"
                ' record to the previous one, spanning any "W" records between them.
                tmpPointRatioForPlottingBase = InputVoltageBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeInputV_WattsIndexBase)
                If tmpPointRatioForPlottingBase > 1 Then
                    tmpPointRatioForPlottingBase = 1
                End If

                If cbxAnalyzeBaseInput_Watts.Checked = True Then
                    tmpYAxesForPlottingBase = _
                       ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                    tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                    If Index > 1 Then
                        Passed_Graphics_Object.DrawLine(penAnalyze, InputVoltagePoint.X, InputVoltagePoint.Y, tmpPointBase.X, tmpPointBase.Y)
                    End If
                    InputVoltagePoint = tmpPointBase
                End If

                'DO TEMP FIRST

                penAnalyze.Color = tbxAnalyzeBaseTemp.BackColor
                ' TempPoint is shared with the temperature series of "W" records, so temperature
                ' forms one continuous line across both record kinds.
                tmpPointRatioForPlottingBase = TempBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeTempIndexBase)
                If tmpPointRatioForPlottingBase > 1 Then
                    tmpPointRatioForPlottingBase = 1
                End If

                If cbxAnalyzeBaseTemp.Checked = True Then
                    tmpYAxesForPlottingBase = _
                       ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                    tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                    If Index > 1 Then
                        Passed_Graphics_Object.DrawLine(penAnalyze, TempPoint.X, TempPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                    End If
                    TempPoint = tmpPointBase
                End If

                'DO AMPS FIRST

                penAnalyze.Color = tbxAnalyzeBaseAmps.BackColor
                ' "C" records plot mABase on the amps axis. mAPoint is also written by the amps
                ' series of "W" records, so the two kinds are joined into one amps line.
                tmpPointRatioForPlottingBase = mABase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeAmpsIndexBase)
                If tmpPointRatioForPlottingBase > 1 Then
                    tmpPointRatioForPlottingBase = 1
                End If

                If cbxAnalyzeBaseAmps.Checked = True Then
                    tmpYAxesForPlottingBase = _
                       ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                    tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                    If Index > 1 Then
                        Passed_Graphics_Object.DrawLine(penAnalyze, mAPoint.X, mAPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                    End If
                    mAPoint = tmpPointBase
                End If

                'DO Accumulated Current FIRST

                penAnalyze.Color = tbxAnalyzeBasemAh_HP.BackColor
                ' "C" records plot AccumulatedCurrentBase on the mAh/HP axis, whose colour and
                ' checkbox the horsepower series of "W" records also uses. AccumulatedCurrentPoint
                ' is written only here, so segments link "C" records to each other.
                tmpPointRatioForPlottingBase = AccumulatedCurrentBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzemAh_HPIndexBase)
                If tmpPointRatioForPlottingBase > 1 Then
                    tmpPointRatioForPlottingBase = 1
                End If

                If cbxAnalyzeBasemAh_HP.Checked = True Then
                    tmpYAxesForPlottingBase = _
                       ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                    tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                    If Index > 1 Then
                        Passed_Graphics_Object.DrawLine(penAnalyze, AccumulatedCurrentPoint.X, AccumulatedCurrentPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                    End If
                    AccumulatedCurrentPoint = tmpPointBase
                End If


            ElseIf CorWBase(Index) = "W" Then

                'DO WE WANT TO RECORD THIS POINT
                If Label3Base(Index) <> "[STORED]" Then
                    ' A "W" record labelled "[STORED]" is neither drawn nor stored in any
                    ' last-point field. The following "W" record sees that label at Index - 1 and
                    ' starts a new segment instead of joining across it.
                    tmpXAxesForPlottingBase = ((HoursBase(Index) * 60) * 60) + (MinutesBase(Index) * 60) + (SecondsBase(Index))
                    tmpPointRatioForPlottingBase = (tmpXAxesForPlottingBase) / (XAxesAnalyzeMax * 60)
                    If tmpPointRatioForPlottingBase > 1 Then
                        tmpPointRatioForPlottingBase = 1
                    End If
                    tmpPointBase.X = _
                        CInt((((AnalyzeGraphOffset(14)) - (AnalyzeGraphOffset(13))) * _
                            (tmpPointRatioForPlottingBase)) + (AnalyzeGraphOffset(13)))
                    'DONE FIRST POINT

                    'DO VOLTS FIRST

                    penAnalyze.Color = tbxAnalyzeBaseVolts.BackColor
                    ' Volts on "W" records use the same array, axis maximum and colour as on "C"
                    ' records.
                    tmpPointRatioForPlottingBase = VoltsBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeVoltsIndexBase)
                    If tmpPointRatioForPlottingBase > 1 Then
                        tmpPointRatioForPlottingBase = 1
                    End If

                    If cbxAnalyzeBaseVolts.Checked = True Then
                        tmpYAxesForPlottingBase = _
                           ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                        tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                        ' VB's And evaluates both operands. At Index = 1 the array element 0 of
                        ' Label3Base is still read, so the array must have that slot even though
                        ' it is never plotted. A preceding "C" record passes this label test, so
                        ' the segment may start at a volts point drawn by a "C" record.
                        If Index > 1 And Label3Base(Index - 1) <> "[STORED]" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, VoltsPoint.X, VoltsPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                        End If
                        VoltsPoint = tmpPointBase
                    End If

                    'DO WATTS FIRST

                    penAnalyze.Color = tbxAnalyzeBaseInput_Watts.BackColor
                    ' WattsBase shares the input/watts axis maximum with the input voltage that
                    ' "C" records plot, so both appear on one vertical scale.
                    tmpPointRatioForPlottingBase = WattsBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeInputV_WattsIndexBase)
                    If tmpPointRatioForPlottingBase > 1 Then
                        tmpPointRatioForPlottingBase = 1
                    End If

                    If cbxAnalyzeBaseInput_Watts.Checked = True Then
                        tmpYAxesForPlottingBase = _
                           ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                        tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                        If Index > 1 And Label3Base(Index - 1) <> "[STORED]" And CorWBase(Index - 1) = "W" Then
                            ' WattsPoint is only set by "W" records, so a segment is drawn only
                            ' from a "W" record just before this one.
                            Passed_Graphics_Object.DrawLine(penAnalyze, WattsPoint.X, WattsPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                        End If
                        WattsPoint = tmpPointBase
                    End If

                    'DO TEMP FIRST

                    penAnalyze.Color = tbxAnalyzeBaseTemp.BackColor
                    ' Temperature on "W" records is the same quantity, axis and colour as on "C"
                    ' records.
                    tmpPointRatioForPlottingBase = TempBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeTempIndexBase)
                    If tmpPointRatioForPlottingBase > 1 Then
                        tmpPointRatioForPlottingBase = 1
                    End If

                    If cbxAnalyzeBaseTemp.Checked = True Then
                        tmpYAxesForPlottingBase = _
                           ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                        tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                        ' As with volts, the line is broken only when the previous record is
                        ' labelled "[STORED]". It is joined when the previous record is a "C"
                        ' record.
                        If Index > 1 And Label3Base(Index - 1) <> "[STORED]" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, TempPoint.X, TempPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                        End If
                        TempPoint = tmpPointBase
                    End If

                    'DO AMPS FIRST

                    penAnalyze.Color = tbxAnalyzeBaseAmps.BackColor
                    ' On "W" records the amps series takes its value from AccumulatedCurrentBase,
                    ' scaled by the amps axis maximum, while "C" records feed mABase into the same
                    ' series. Both write mAPoint.
                    tmpPointRatioForPlottingBase = AccumulatedCurrentBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeAmpsIndexBase)
                    If tmpPointRatioForPlottingBase > 1 Then
                        tmpPointRatioForPlottingBase = 1
                    End If

                    If cbxAnalyzeBaseAmps.Checked = True Then
                        tmpYAxesForPlottingBase = _
                           ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                        tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                        ' mAPoint may hold a point drawn from mABase by a preceding "C" record.
                        ' The segment then connects a value taken from mABase to one taken from
                        ' AccumulatedCurrentBase.
                        If Index > 1 And Label3Base(Index - 1) <> "[STORED]" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, mAPoint.X, mAPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                        End If
                        mAPoint = tmpPointBase
                    End If

                    'DO HP FIRST

                    penAnalyze.Color = tbxAnalyzeBasemAh_HP.BackColor
                    ' Horsepower uses the mAh/HP axis maximum, the same maximum that scales
                    ' accumulated current on "C" records.
                    tmpPointRatioForPlottingBase = HPBase(Index) / YAxesAnalyzeMaxACTUAL(AnalyzemAh_HPIndexBase)
                    If tmpPointRatioForPlottingBase > 1 Then
                        tmpPointRatioForPlottingBase = 1
                    End If

                    If cbxAnalyzeBasemAh_HP.Checked = True Then
                        tmpYAxesForPlottingBase = _
                           ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingBase) + (AnalyzeGraphOffset(0)))
                        tmpPointBase.Y = CInt(tmpYAxesForPlottingBase)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointBase.X, tmpPointBase.Y, tmpPointBase.X + 1, tmpPointBase.Y)

                        If Index > 1 And Label3Base(Index - 1) <> "[STORED]" And CorWBase(Index - 1) = "W" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, HPPoint.X, HPPoint.Y, tmpPointBase.X, tmpPointBase.Y)
                        End If
                        ' HPPoint is written only by "W" records, in this loop and in the
                        ' comparison loop.
                        HPPoint = tmpPointBase
                    End If


                End If


            End If
        Next

        '****
        '***COMPARE CODE****
        '****

        For Index = 1 To PointIndexToArrayCompare Step 1
            ' The comparison run repeats the base logic with the Compare arrays, its own colour
            ' textboxes and checkboxes, and its own axis indexes. Because it draws after the base
            ' loop, its lines paint over the base lines where they cross.
            If CorWCompare(Index) = "C" Then
                'CAMERA JUST STARTED
                tmpXAxesForPlottingCompare = ((HoursCompare(Index) * 60) * 60) + (MinutesCompare(Index) * 60) + (SecondsCompare(Index))
                ' The X scale (XAxesAnalyzeMax and offsets 13 and 14) is the same as for the base
                ' run, so both runs line up by elapsed time from their own start.
                tmpPointRatioForPlottingCompare = (tmpXAxesForPlottingCompare) / (XAxesAnalyzeMax * 60)
                If tmpPointRatioForPlottingCompare > 1 Then
                    tmpPointRatioForPlottingCompare = 1
                End If
                tmpPointCompare.X = _
                    CInt((((AnalyzeGraphOffset(14)) - (AnalyzeGraphOffset(13))) * _
                        (tmpPointRatioForPlottingCompare)) + (AnalyzeGraphOffset(13)))
                'DONE FIRST POINT

                'DO VOLTS FIRST

                penAnalyze.Color = tbxAnalyzeCompareVolts.BackColor
                ' AnalyzeVoltsIndexCompare may select a different entry of YAxesAnalyzeMaxACTUAL
                ' than the base run uses, so equal values can sit at different heights in the two
                ' runs.
                tmpPointRatioForPlottingCompare = _
                    VoltsCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeVoltsIndexCompare)
                If tmpPointRatioForPlottingCompare > 1 Then
                    tmpPointRatioForPlottingCompare = 1
                End If

                If cbxAnalyzeCompareVolts.Checked = True Then
                    tmpYAxesForPlottingCompare = _
                      ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                    tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                    ' At comparison index 1, VoltsPoint still holds the last base volts point. The
                    ' Index > 1 test stops a segment from being drawn between the two runs.
                    If Index > 1 Then
                        Passed_Graphics_Object.DrawLine(penAnalyze, VoltsPoint.X, VoltsPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                    End If
                    VoltsPoint = tmpPointCompare
                End If

                'DO WATTS FIRST

                penAnalyze.Color = tbxAnalyzeCompareInput_Watts.BackColor
                ' As in the base "C" branch, input voltage is drawn on the input/watts axis, here
                ' through the comparison axis index.
                tmpPointRatioForPlottingCompare = _
                    InputVoltageCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeInputV_WattsIndexCompare)
                If tmpPointRatioForPlottingCompare > 1 Then
                    tmpPointRatioForPlottingCompare = 1
                End If

                If cbxAnalyzeCompareInput_Watts.Checked = True Then
                    tmpYAxesForPlottingCompare = _
                      ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                    tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                    If Index > 1 Then
                        ' InputVoltagePoint is set only by "C" records. The first comparison "C"
                        ' record after index 1 therefore joins to the last "C" point drawn before
                        ' it, which may come from the base run if no comparison "C" record
                        ' preceded it.
                        Passed_Graphics_Object.DrawLine(penAnalyze, InputVoltagePoint.X, InputVoltagePoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                    End If
                    InputVoltagePoint = tmpPointCompare
                End If

                'DO TEMP FIRST

                penAnalyze.Color = tbxAnalyzeCompareTemp.BackColor
                tmpPointRatioForPlottingCompare = _
                    TempCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeTempIndexCompare)
                If tmpPointRatioForPlottingCompare > 1 Then
                    tmpPointRatioForPlottingCompare = 1
                End If

                If cbxAnalyzeCompareTemp.Checked = True Then
                    tmpYAxesForPlottingCompare = _
                      ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                    tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                    If Index > 1 Then
                        ' TempPoint is shared with the base run. For any "C" record after index 1,
                        ' the previous point is whatever was stored last, which may be a base
                        ' point when no earlier comparison record plotted temperature.
                        Passed_Graphics_Object.DrawLine(penAnalyze, TempPoint.X, TempPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                    End If
                    TempPoint = tmpPointCompare
                End If

                'DO AMPS FIRST

                penAnalyze.Color = tbxAnalyzeCompareAmps.BackColor
                ' Comparison "C" records plot mACompare on the amps axis. mAPoint is shared with
                ' the comparison "W" amps series and with the base run.
                tmpPointRatioForPlottingCompare = _
                    mACompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeAmpsIndexCompare)
                If tmpPointRatioForPlottingCompare > 1 Then
                    tmpPointRatioForPlottingCompare = 1
                End If

                If cbxAnalyzeCompareAmps.Checked = True Then
                    tmpYAxesForPlottingCompare = _
                      ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                    tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                    If Index > 1 Then
                        ' The test here is Index > 1 only, the same as in the base "C" branch.
                        Passed_Graphics_Object.DrawLine(penAnalyze, mAPoint.X, mAPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                    End If
                    mAPoint = tmpPointCompare
                End If


                'DO Accumulated Current FIRST

                penAnalyze.Color = tbxAnalyzeComparemAh_HP.BackColor
                ' Accumulated current is scaled by the comparison mAh/HP axis maximum.
                tmpPointRatioForPlottingCompare = _
                    AccumulatedCurrentCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzemAh_HPIndexCompare)
                If tmpPointRatioForPlottingCompare > 1 Then
                    tmpPointRatioForPlottingCompare = 1
                End If

                ' This checkbox gates both this series and the horsepower series of comparison "W"
                ' records.
                If cbxAnalyzeCompareMiscmAh_HP.Checked = True Then
                    tmpYAxesForPlottingCompare = _
                      ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                    tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                    Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                    If Index > 1 Then
                        ' AccumulatedCurrentPoint is written only by "C" records of either run, so
                        ' a comparison "C" record after index 1 can join to the last base "C"
                        ' point when no earlier comparison "C" record plotted it.
                        Passed_Graphics_Object.DrawLine(penAnalyze, AccumulatedCurrentPoint.X, AccumulatedCurrentPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                    End If
                    AccumulatedCurrentPoint = tmpPointCompare
                End If


            ElseIf CorWCompare(Index) = "W" Then

                'DO WE WANT TO RECORD THIS POINT
                If Label3Compare(Index) <> "[STORED]" Then
                    ' "[STORED]" comparison records are skipped entirely, and the next comparison
                    ' "W" record then starts a fresh segment.
                    tmpXAxesForPlottingCompare = ((HoursCompare(Index) * 60) * 60) + (MinutesCompare(Index) * 60) + (SecondsCompare(Index))
                    tmpPointRatioForPlottingCompare = (tmpXAxesForPlottingCompare) / (XAxesAnalyzeMax * 60)
                    If tmpPointRatioForPlottingCompare > 1 Then
                        tmpPointRatioForPlottingCompare = 1
                    End If
                    tmpPointCompare.X = _
                        CInt((((AnalyzeGraphOffset(14)) - (AnalyzeGraphOffset(13))) * _
                            (tmpPointRatioForPlottingCompare)) + (AnalyzeGraphOffset(13)))
                    'DONE FIRST POINT

                    'DO VOLTS FIRST

                    penAnalyze.Color = tbxAnalyzeCompareVolts.BackColor
                    ' Volts values come from VoltsCompare and are scaled by the comparison volts
                    ' axis maximum.
                    tmpPointRatioForPlottingCompare = _
                        VoltsCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeVoltsIndexCompare)
                    If tmpPointRatioForPlottingCompare > 1 Then
                        tmpPointRatioForPlottingCompare = 1
                    End If

                    If cbxAnalyzeCompareVolts.Checked = True Then
                        tmpYAxesForPlottingCompare = _
                          ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                        tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                        ' The label test is the only break in the volts line for "W" records. It
                        ' reads element 0 of Label3Compare at Index 1, because And does not
                        ' short-circuit.
                        If Index > 1 And Label3Compare(Index - 1) <> "[STORED]" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, VoltsPoint.X, VoltsPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                        End If
                        VoltsPoint = tmpPointCompare
                    End If

                    'DO WATTS FIRST

                    penAnalyze.Color = tbxAnalyzeCompareInput_Watts.BackColor
                    ' Watts share the comparison input/watts axis maximum with the input voltage
                    ' plotted on comparison "C" records.
                    tmpPointRatioForPlottingCompare = _
                        WattsCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeInputV_WattsIndexCompare)
                    If tmpPointRatioForPlottingCompare > 1 Then
                        tmpPointRatioForPlottingCompare = 1
                    End If

                    If cbxAnalyzeCompareInput_Watts.Checked = True Then
                        tmpYAxesForPlottingCompare = _
                          ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                        tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                        ' WattsPoint may still hold the last base watts point, but at index 1 the
                        ' Index > 1 test, and after "C" records the CorWCompare test, stop any
                        ' segment to it.
                        If Index > 1 And Label3Compare(Index - 1) <> "[STORED]" And CorWCompare(Index - 1) = "W" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, WattsPoint.X, WattsPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                        End If
                        WattsPoint = tmpPointCompare
                    End If


                    'DO TEMP FIRST

                    penAnalyze.Color = tbxAnalyzeCompareTemp.BackColor
                    ' Temperature is plotted from TempCompare using the comparison temperature
                    ' axis index.
                    tmpPointRatioForPlottingCompare = _
                        TempCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeTempIndexCompare)
                    If tmpPointRatioForPlottingCompare > 1 Then
                        tmpPointRatioForPlottingCompare = 1
                    End If

                    If cbxAnalyzeCompareTemp.Checked = True Then
                        tmpYAxesForPlottingCompare = _
                          ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                        tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                        ' A preceding comparison "C" record passes this label test, so the
                        ' temperature line runs through "C" and "W" records alike.
                        If Index > 1 And Label3Compare(Index - 1) <> "[STORED]" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, TempPoint.X, TempPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                        End If
                        TempPoint = tmpPointCompare
                    End If

                    'DO AMPS FIRST

                    penAnalyze.Color = tbxAnalyzeCompareAmps.BackColor
                    ' As on base "W" records, the amps series takes its value from the
                    ' accumulated-current array, here AccumulatedCurrentCompare scaled by the
                    ' comparison amps axis maximum.
                    tmpPointRatioForPlottingCompare = _
                        AccumulatedCurrentCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzeAmpsIndexCompare)
                    If tmpPointRatioForPlottingCompare > 1 Then
                        tmpPointRatioForPlottingCompare = 1
                    End If

                    If cbxAnalyzeCompareAmps.Checked = True Then
                        tmpYAxesForPlottingCompare = _
                          ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                        tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                        ' mAPoint may have been written by a comparison "C" record from mACompare.
                        ' The segment then joins values taken from the two different arrays.
                        If Index > 1 And Label3Compare(Index - 1) <> "[STORED]" Then
                            Passed_Graphics_Object.DrawLine(penAnalyze, mAPoint.X, mAPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                        End If
                        mAPoint = tmpPointCompare
                    End If

                    'DO HP FIRST

                    penAnalyze.Color = tbxAnalyzeComparemAh_HP.BackColor
                    ' Horsepower comes from HPCompare and is scaled by the comparison mAh/HP axis
                    ' maximum, the same maximum used for accumulated current on comparison "C"
                    ' records.
                    tmpPointRatioForPlottingCompare = _
                        HPCompare(Index) / YAxesAnalyzeMaxACTUAL(AnalyzemAh_HPIndexCompare)
                    If tmpPointRatioForPlottingCompare > 1 Then
                        tmpPointRatioForPlottingCompare = 1
                    End If

                    If cbxAnalyzeCompareMiscmAh_HP.Checked = True Then
                        tmpYAxesForPlottingCompare = _
                          ((Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - tmpPointRatioForPlottingCompare) + (AnalyzeGraphOffset(0)))
                        tmpPointCompare.Y = CInt(tmpYAxesForPlottingCompare)

                        Passed_Graphics_Object.DrawLine(penAnalyze, tmpPointCompare.X, tmpPointCompare.Y, tmpPointCompare.X + 1, tmpPointCompare.Y)

                        If Index > 1 And Label3Compare(Index - 1) <> "[STORED]" And CorWCompare(Index - 1) = "W" Then
                            ' HPPoint may still hold the last base horsepower point. At comparison
                            ' index 1 the Index > 1 test, and after "C" records the CorWCompare
                            ' test, prevent a segment from being drawn to it.
                            Passed_Graphics_Object.DrawLine(penAnalyze, HPPoint.X, HPPoint.Y, tmpPointCompare.X, tmpPointCompare.Y)
                        End If

                        ' This leaves HPPoint on the last comparison horsepower point drawn, so
                        ' the next call to this method starts with that value until the base loop
                        ' overwrites it.
                        HPPoint = tmpPointCompare
                    End If


                End If
            End If
        Next

    End Sub

End Class
