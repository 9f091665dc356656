Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one segment per checked series from each sample back to the one before it, for indexes
    ''' 1 through PointIndexToArray. A reading beyond an axis grows that axis and calls
    ''' Refresh_Capture_Graph before drawing goes on.
    ''' </summary>
    Private Sub Graph_Capture_Points(ByVal Passed_Graphics_Object As System.Drawing.Graphics)

        Dim i As Double ' For loop increment variable

        ' i starts at 1, but every step also reads index i - 1, so index 0 must hold a sample.
        ' With PointIndexToArray below 1, nothing is drawn. The Double counter is converted to an
        ' Integer index on each array access.
        For i = 1 To PointIndexToArray ' Loop through the arrays indexes of readings
            'THe index is a snapshot in time. (N amount in the array)
            'The index PointIndexToArray = last index in the array
            'N loop increments allow us to plot
            '(HH/MM/SS) on the X Axis
            'Gives us a snapshot in time to plot (volts or amps etc' or DateTime)

            If CorW(i) = "C" Then 'If the reading ratio index is a C Reading

                'Determine the X Amount for the last plot
                tmpXAxesForPlotting = (Hours(i - 1) * 60 * 60) + (Minutes(i - 1) * 60) + (Seconds(i - 1))
                ' XAxesCaptureMax is in minutes, hence × 60 against seconds. 0:30:00 is 1800 s,
                ' and on a 60-minute axis that gives a ratio of 0.5.
                tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * (60))

                'Last Point
                tmpPointLastPoint.X = (CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting + CaptureGraphOffset(7)

                'Determine the X Amount for the new plot
                tmpXAxesForPlotting = (Hours(i) * 60 * 60) + (Minutes(i) * 60) + (Seconds(i))
                tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * (60))

                'If the ratio is over 1 then increase the X axes max by 1.5 and refresh the graph

                If tmpPointRatioForPlotting > 1 Then
                    tmpPointRatioForPlotting = 1
                    XAxesCaptureMax = tmpXAxesForPlotting * 1.5 / (60)
                    Refresh_Capture_Graph()
                End If

                tmpPoint.X = (CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting + CaptureGraphOffset(7)

                ' The legend value, its caption and the pen all take the textbox BackColor, even
                ' when the series is unchecked. The single pen is recoloured before each series,
                ' so moving a block means moving its three colour lines with it.
                lblCaptureVolts.ForeColor = tbxCaptureVolts.BackColor
                lblCaptureVoltsLabel.ForeColor = tbxCaptureVolts.BackColor
                penCapture.Color = tbxCaptureVolts.BackColor

                ' The segment from index 0 to index 1 is never drawn, though the X values above
                ' are still computed from index 0.
                If cbxCaptureVolts.Checked = True And i > 1 Then 'If Volts is checked then (Dont plot the first point.)

                    'Sorts out my volts point to get on the same scale as my Y axes

                    tmpPointRatioForPlotting = Volts(i) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                    ' Nothing in this method writes YAxesCaptureMaxACTUAL. So this loop ends only
                    ' when Refresh_Capture_Graph, or a message run by DoEvents, changes
                    ' YAxesCaptureMaxACTUAL(CaptureVoltsIndex) enough to bring the ratio to 1 or
                    ' below. A zero in that slot gives a ratio of Infinity for any positive
                    ' reading.
                    While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                        ' YAxesCaptureMax is Integer, so the scaled value is rounded when stored:
                        ' 14.6 V × 1.2 = 17.52 stores 18. The value goes to the literal slot 1,
                        ' but the exit test reads the other array through CaptureVoltsIndex, so
                        ' keep both on the volts series.
                        YAxesCaptureMax(1) = Volts(i) * 1.2 'This might cause a while infinite loop if the system can not handle the graphing process fast enough
                        Refresh_Capture_Graph()

                        tmpPointRatioForPlotting = Volts(i) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                        Application.DoEvents()
                    End While

                    'Last Point
                    'y = mx + b

                    tmpPointRatioForPlottingLastPoint = Volts(i - 1) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)
                    ' 1 - ratio flips the value because screen Y grows downward, and
                    ' CaptureGraphOffset(0) is used as both the top and bottom margin. Ratio 1
                    ' lands at offset(0) and ratio 0 lands at Height - offset(0). With Height 400
                    ' and offset 20, ratio 0.25 gives 360 × 0.75 + 20 = 290. Negative readings
                    ' land below the bottom margin, and the loop above never runs for them.
                    tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint ' For having the same y cord when plotting the same point twice

                    tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                    tmpPoint.Y = tmpYAxesForPlotting
                    Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If

                lblCaptureInputV_Watts.ForeColor = tbxCaptureInputV_Watts.BackColor
                lblCaptureInputV_WattsLabel.ForeColor = tbxCaptureInputV_Watts.BackColor
                penCapture.Color = tbxCaptureInputV_Watts.BackColor

                If cbxCaptureInputV_Watts.Checked = True And i > 1 Then 'If InputV is checked then (Dont plot the first point.)

                    tmpPointRatioForPlotting = InputVoltage(i) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                    While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                        ' Input voltage gets 40% headroom. The Watts loop in the W branch writes
                        ' the same slot 4 with the same factor.
                        YAxesCaptureMax(4) = InputVoltage(i) * 1.4 'This might cause a while infinite loop if the system can not handle the graphing process fast enough
                        Refresh_Capture_Graph()

                        tmpPointRatioForPlotting = InputVoltage(i) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                        Application.DoEvents()
                    End While

                    'Last Point
                    'y = mx + b

                    tmpPointRatioForPlottingLastPoint = InputVoltage(i - 1) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)
                    tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint ' For having the same y cord when plotting the same point twice

                    tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                    tmpPoint.Y = tmpYAxesForPlotting
                    Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If

                lblCaptureTemp.ForeColor = tbxCaptureTemp.BackColor
                lblCaptureTempLabel.ForeColor = tbxCaptureTemp.BackColor
                penCapture.Color = tbxCaptureTemp.BackColor

                If cbxCaptureTemp.Checked = True And i > 1 Then 'If Temp is checked then (Dont plot the first point.)

                    tmpPointRatioForPlotting = Temp(i) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                    While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                        ' Temperature gets only 10% headroom: a reading of 60 stores 66.
                        YAxesCaptureMax(3) = Temp(i) * 1.1 'This might cause a while infinite loop if the system can not handle the graphing process fast enough
                        Refresh_Capture_Graph()

                        tmpPointRatioForPlotting = Temp(i) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                        Application.DoEvents()
                    End While

                    'Last Point
                    'y = mx + b

                    tmpPointRatioForPlottingLastPoint = Temp(i - 1) / YAxesCaptureMaxACTUAL(CaptureTempIndex)
                    tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint ' For having the same y cord when plotting the same point twice

                    tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                    tmpPoint.Y = tmpYAxesForPlotting
                    Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If

                lblCaptureAmps.ForeColor = tbxCaptureAmps.BackColor
                lblCaptureAmpsLabel.ForeColor = tbxCaptureAmps.BackColor
                penCapture.Color = tbxCaptureAmps.BackColor

                If cbxCaptureAmps.Checked = True And i > 1 Then 'If Amps is checked then (Dont plot the first point.)

                    tmpPointRatioForPlotting = mA(i) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                    While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                        ' Current gets 50% headroom: 2000 stores 3000.
                        YAxesCaptureMax(2) = mA(i) * 1.5 'This might cause a while infinite loop if the system can not handle the graphing process fast enough
                        Refresh_Capture_Graph()

                        tmpPointRatioForPlotting = mA(i) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                        Application.DoEvents()
                    End While

                    'Last Point
                    'y = mx + b

                    tmpPointRatioForPlottingLastPoint = mA(i - 1) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)
                    tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint ' For having the same y cord when plotting the same point twice

                    tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                    tmpPoint.Y = tmpYAxesForPlotting
                    Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X, tmpPoint.Y)

                End If  'End the IF

                lblCapturemAh_HP.ForeColor = tbxCapturemAh_HP.BackColor
                lblCapturemAh_HPLabel.ForeColor = tbxCapturemAh_HP.BackColor
                penCapture.Color = tbxCapturemAh_HP.BackColor

                If cbxCapturemAh_HP.Checked = True And i > 1 Then 'If mAh_HP is checked then (Dont plot the first point.)

                    tmpPointRatioForPlotting = AccumulatedCurrent(i) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                    While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                        ' Accumulated current gets double headroom: 1200 stores 2400. The HP loop
                        ' in the W branch writes the same slot 5 with the same factor.
                        YAxesCaptureMax(5) = AccumulatedCurrent(i) * 2 'This might cause a while infinite loop if the system can not handle the graphing process fast enough
                        Refresh_Capture_Graph()

                        tmpPointRatioForPlotting = AccumulatedCurrent(i) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                        Application.DoEvents()
                    End While

                    'Last Point
                    'y = mx + b

                    tmpPointRatioForPlottingLastPoint = AccumulatedCurrent(i - 1) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)
                    tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                    tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint ' For having the same y cord when plotting the same point twice

                    tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                    tmpPoint.Y = tmpYAxesForPlotting
                    Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)

                End If  'End the IF

            ElseIf CorW(i) = "W" Then 'Else if the reading ratio index is a W Reading

                ' Stored W readings draw nothing. The check at each DrawLine below also stops the
                ' next reading from joining back to a stored one. C readings are plotted without
                ' this check.
                If Label3(i) <> "[STORED]" Then 'Stored readings are not plotted

                    'Determine the X Amount for the last plot
                    tmpXAxesForPlotting = (Hours(i - 1) * 60 * 60) + (Minutes(i - 1) * 60) + (Seconds(i - 1))
                    tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * (60))

                    'Last Point
                    tmpPointLastPoint.X = (CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting + CaptureGraphOffset(7)

                    'Determine the X Amount for the new plot
                    tmpXAxesForPlotting = (Hours(i) * 60 * 60) + (Minutes(i) * 60) + (Seconds(i))
                    tmpPointRatioForPlotting = tmpXAxesForPlotting / (XAxesCaptureMax * (60))

                    If tmpPointRatioForPlotting > 1 Then
                        tmpPointRatioForPlotting = 1
                        XAxesCaptureMax = tmpXAxesForPlotting * 1.5 / (60)
                        Refresh_Capture_Graph()
                    End If

                    tmpPoint.X = (CaptureGraphOffset(8) - CaptureGraphOffset(7)) * tmpPointRatioForPlotting + CaptureGraphOffset(7)

                    lblCaptureVolts.ForeColor = tbxCaptureVolts.BackColor
                    lblCaptureVoltsLabel.ForeColor = tbxCaptureVolts.BackColor
                    penCapture.Color = tbxCaptureVolts.BackColor

                    If cbxCaptureVolts.Checked = True And i > 1 Then 'If Volts is checked then (Dont plot the first point.)

                        tmpPointRatioForPlotting = Volts(i) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                        While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                            YAxesCaptureMax(1) = Volts(i) * 1.2
                            Refresh_Capture_Graph()

                            tmpPointRatioForPlotting = Volts(i) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)

                            Application.DoEvents()
                        End While

                        tmpPointRatioForPlottingLastPoint = Volts(i - 1) / YAxesCaptureMaxACTUAL(CaptureVoltsIndex)
                        tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                        tmpPoint.Y = tmpYAxesForPlotting
                        ' Axis growth and both coordinates above still run for a sample that
                        ' follows a stored one. Only the line is left out.
                        If Label3(i - 1) <> "[STORED]" Then 'Dont join the line to a stored reading
                            Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)
                        End If

                    End If

                    lblCaptureInputV_Watts.ForeColor = tbxCaptureInputV_Watts.BackColor
                    lblCaptureInputV_WattsLabel.ForeColor = tbxCaptureInputV_Watts.BackColor
                    penCapture.Color = tbxCaptureInputV_Watts.BackColor

                    If cbxCaptureInputV_Watts.Checked = True And i > 1 Then 'If Watts is checked then (Dont plot the first point.)

                        tmpPointRatioForPlotting = Watts(i) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                        While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                            YAxesCaptureMax(4) = Watts(i) * 1.4
                            Refresh_Capture_Graph()

                            tmpPointRatioForPlotting = Watts(i) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)

                            Application.DoEvents()
                        End While

                        tmpPointRatioForPlottingLastPoint = Watts(i - 1) / YAxesCaptureMaxACTUAL(CaptureInputV_WattsIndex)
                        tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                        tmpPoint.Y = tmpYAxesForPlotting
                        If Label3(i - 1) <> "[STORED]" Then 'Dont join the line to a stored reading
                            Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)
                        End If

                    End If

                    lblCaptureTemp.ForeColor = tbxCaptureTemp.BackColor
                    lblCaptureTempLabel.ForeColor = tbxCaptureTemp.BackColor
                    penCapture.Color = tbxCaptureTemp.BackColor

                    If cbxCaptureTemp.Checked = True And i > 1 Then 'If Temp is checked then (Dont plot the first point.)

                        tmpPointRatioForPlotting = Temp(i) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                        While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                            YAxesCaptureMax(3) = Temp(i) * 1.1
                            Refresh_Capture_Graph()

                            tmpPointRatioForPlotting = Temp(i) / YAxesCaptureMaxACTUAL(CaptureTempIndex)

                            Application.DoEvents()
                        End While

                        tmpPointRatioForPlottingLastPoint = Temp(i - 1) / YAxesCaptureMaxACTUAL(CaptureTempIndex)
                        tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                        tmpPoint.Y = tmpYAxesForPlotting
                        If Label3(i - 1) <> "[STORED]" Then 'Dont join the line to a stored reading
                            Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X + 1, tmpPoint.Y)
                        End If

                    End If

                    lblCaptureAmps.ForeColor = tbxCaptureAmps.BackColor
                    lblCaptureAmpsLabel.ForeColor = tbxCaptureAmps.BackColor
                    penCapture.Color = tbxCaptureAmps.BackColor

                    If cbxCaptureAmps.Checked = True And i > 1 Then 'If Amps is checked then (Dont plot the first point.)

                        tmpPointRatioForPlotting = AccumulatedCurrent(i) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                        While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                            YAxesCaptureMax(2) = AccumulatedCurrent(i) * 1.5
                            Refresh_Capture_Graph()

                            tmpPointRatioForPlotting = AccumulatedCurrent(i) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)

                            Application.DoEvents()
                        End While

                        tmpPointRatioForPlottingLastPoint = AccumulatedCurrent(i - 1) / YAxesCaptureMaxACTUAL(CaptureAmpsIndex)
                        tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                        tmpPoint.Y = tmpYAxesForPlotting
                        If Label3(i - 1) <> "[STORED]" Then 'Dont join the line to a stored reading
                            Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X, tmpPoint.Y)
                        End If

                    End If  'End the IF

                    lblCapturemAh_HP.ForeColor = tbxCapturemAh_HP.BackColor
                    lblCapturemAh_HPLabel.ForeColor = tbxCapturemAh_HP.BackColor
                    penCapture.Color = tbxCapturemAh_HP.BackColor

                    If cbxCapturemAh_HP.Checked = True And i > 1 Then 'If HP is checked then (Dont plot the first point.)

                        tmpPointRatioForPlotting = HP(i) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                        While tmpPointRatioForPlotting > 1 ' Loop through and set the maxValue to the first current point found
                            YAxesCaptureMax(5) = HP(i) * 2
                            Refresh_Capture_Graph()

                            tmpPointRatioForPlotting = HP(i) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)

                            Application.DoEvents()
                        End While

                        tmpPointRatioForPlottingLastPoint = HP(i - 1) / YAxesCaptureMaxACTUAL(CapturemAh_HPIndex)
                        tmpYAxesForPlottingLastPoint = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlottingLastPoint)) + (CaptureGraphOffset(0))
                        tmpPointLastPoint.Y = tmpYAxesForPlottingLastPoint

                        tmpYAxesForPlotting = (Passed_Graphics_Object.VisibleClipBounds.Height - (CaptureGraphOffset(0) * 2)) * (1 - (tmpPointRatioForPlotting)) + (CaptureGraphOffset(0))
                        tmpPoint.Y = tmpYAxesForPlotting
                        If Label3(i - 1) <> "[STORED]" Then 'Dont join the line to a stored reading
                            Passed_Graphics_Object.DrawLine(penCapture, tmpPointLastPoint.X, tmpPointLastPoint.Y, tmpPoint.X, tmpPoint.Y)
                        End If

                    End If  'End the IF

                End If

            End If  'Else If for W point

        Next  'End the loop(i)

    End Sub

End Class
