' Handles the form's graph, colour and port-selection controls, routing each toggle or click to a
' redraw of either the capture graph or the analyze graph. Both graphs draw onto the stored
' surfaces objGraphicsCapture and objGraphicsAnalyze, not onto the Graphics supplied with the
' Paint event, and every redraw starts by clearing the surface to white. For the analyze graph,
' the horizontal scale XAxesAnalyzeMax is recomputed from the checkboxes before the axes and
' points are drawn. The four COM checkboxes each run the same check, which allows at most one
' ticked port. The Prev and Next buttons refresh the checkboxes after ArrayPointer is adjusted.
Imports System.Threading


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Redraws the capture graph on request, doing the same steps as Refresh_Capture_Graph.
    ''' </summary>
    Private Sub btnRefreshCaptureGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefreshCaptureGraph.Click

        ' The clear erases everything on the surface, points included, so the frame is redrawn
        ' first and RefreshPoints is raised afterwards to flag that the points are gone.
        objGraphicsCapture.Clear(Color.White)
        Draw_Capture_Graph(objGraphicsCapture)
        RefreshPoints = True

    End Sub

    ''' <summary>
    ''' Shared by all the capture checkboxes, so that any change of which series is shown redraws
    ''' the graph from a blank surface.
    ''' </summary>
    Private Sub Refresh_Capture_Graph()
        objGraphicsCapture.Clear(Color.White)
        Draw_Capture_Graph(objGraphicsCapture)
        RefreshPoints = True

    End Sub

    ''' <summary>
    ''' Order matters: the surface is cleared, then the axis maximum is recalculated so that
    ''' Draw_Analyze_Graph and Graph_Analyze_Points both read the current XAxesAnalyzeMax, then the
    ''' frame is drawn and the points are drawn over it.
    ''' </summary>
    Private Sub Refresh_Analyze_Graph()
        objGraphicsAnalyze.Clear(Color.White)
        ReCalculate_X_Axes_Based_On_Checkboxes()
        Draw_Analyze_Graph(objGraphicsAnalyze)
        Graph_Analyze_Points(objGraphicsAnalyze)
    End Sub
    ''' <summary>
    ''' Picks the horizontal range for the analyze graph from the base and compare series that are
    ''' ticked, using the stored maxima tmpXAxesAnalyzeBaseMax and tmpXAxesAnalyzeCompareMax.
    ''' </summary>
    Private Sub ReCalculate_X_Axes_Based_On_Checkboxes()
        ' Each counter ends between 0 and 5. Only the five boxes tested below count toward it, so
        ' ticking cbxAnalyzeBaseMisc or cbxAnalyzeCompareMisc does not change the result.
        Dim iCounterBase As Integer = 0
        Dim iCounterCompare As Integer = 0
        If cbxAnalyzeBaseAmps.Checked = True Then
            iCounterBase = iCounterBase + 1
        End If
        If cbxAnalyzeBaseInput_Watts.Checked = True Then
            iCounterBase = iCounterBase + 1
        End If
        If cbxAnalyzeBasemAh_HP.Checked = True Then
            iCounterBase = iCounterBase + 1
        End If
        If cbxAnalyzeBaseTemp.Checked = True Then
            iCounterBase = iCounterBase + 1
        End If
        If cbxAnalyzeBaseVolts.Checked = True Then
            iCounterBase = iCounterBase + 1
        End If


        If cbxAnalyzeCompareAmps.Checked = True Then
            iCounterCompare = iCounterCompare + 1
        End If
        If cbxAnalyzeCompareInput_Watts.Checked = True Then
            iCounterCompare = iCounterCompare + 1
        End If
        If cbxAnalyzeCompareMiscmAh_HP.Checked = True Then
            iCounterCompare = iCounterCompare + 1
        End If
        If cbxAnalyzeCompareTemp.Checked = True Then
            iCounterCompare = iCounterCompare + 1
        End If
        If cbxAnalyzeCompareVolts.Checked = True Then
            iCounterCompare = iCounterCompare + 1
        End If

        ' The branches cover every case because neither counter can be negative, so
        ' XAxesAnalyzeMax is always assigned. For example, with no base boxes and only compare
        ' Amps ticked, the compare maximum is used. With both sets ticked, a compare maximum of
        ' 120 against a base maximum of 80 gives 120.
        If iCounterBase = 0 And iCounterCompare = 0 Then
            ' With nothing ticked, the range falls back to a fixed 1 instead of either stored
            ' maximum.
            XAxesAnalyzeMax = 1
        ElseIf iCounterBase = 0 And iCounterCompare > 0 Then
            XAxesAnalyzeMax = tmpXAxesAnalyzeCompareMax
        ElseIf iCounterCompare = 0 And iCounterBase > 0 Then
            XAxesAnalyzeMax = tmpXAxesAnalyzeBaseMax
        ElseIf iCounterBase > 0 And iCounterCompare > 0 Then
            ' A tie takes the Else branch and uses the base maximum, which is the same value.
            If tmpXAxesAnalyzeCompareMax > tmpXAxesAnalyzeBaseMax Then
                XAxesAnalyzeMax = tmpXAxesAnalyzeCompareMax
            Else
                XAxesAnalyzeMax = tmpXAxesAnalyzeBaseMax
            End If
        End If


    End Sub

    ''' <summary>
    ''' Steps ArrayPointer back by SubtractArray and then refreshes the checkboxes to match the new
    ''' position.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ArrayPointer = ArrayPointer - SubtractArray
        ' Clamps at 1, so a step back never goes below the first position. For example, with
        ' ArrayPointer 3 and SubtractArray 5 the result is -2, which becomes 1.
        If ArrayPointer < 1 Then
            ArrayPointer = 1
        End If

        UpdateCheckboxes()

    End Sub

    ''' <summary>
    ''' Only refreshes the checkboxes; ArrayPointer is left as it is here.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        UpdateCheckboxes()
    End Sub

    Private Sub btnCheckCOMPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckCOMPort.Click

        'Call "Check COM Ports"

        lblCheckingPorts.Visible = True
        ' Lets the form paint the now-visible label before CheckCOMPorts runs on the UI thread;
        ' without this the label might not appear until the check has finished.
        Application.DoEvents()

        CheckCOMPorts()

        ' Turns off the on-load port-check timer once a manual check has been run.
        tmrCheckPortsOnLoad.Enabled = False

        Application.DoEvents()
        ' Keeps the label on screen for one second. The form does not respond to input during this
        ' pause, because it sleeps on the UI thread.
        Thread.Sleep(1000)

        lblCheckingPorts.Visible = False
        ProgressBarCOMPort.Visible = False

    End Sub

    ''' <summary>
    ''' Allows at most one COM port to be ticked. Any change also clears the previous update status
    ''' by hiding the status label and the update progress bar, and resetting the label text.
    ''' </summary>
    Private Sub cbxCOMM1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCOMM1.CheckedChanged

        ' Declared As Object, so the additions and the comparison below are late-bound; the count
        ' runs from 0 to 4.
        Dim NumberOfPortsSelected As Object = 0

        lblCompletionStatus.Visible = False
        lblCompletionStatus.Text = "Device Update Successful"
        ProgressBarUpdate.Visible = False

        If cbxCOMM1.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM2.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM3.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM4.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        ' When a second port is ticked, all four boxes are cleared rather than only the new one.
        ' Each cleared box raises its own CheckedChanged, which recounts. For example, with COMM1
        ' ticked, ticking COMM2 gives 2 and shows the message. Clearing COMM1 then recounts to 1
        ' and clearing COMM2 recounts to 0, so the message appears once.
        If (NumberOfPortsSelected > 1) Then
            MessageBox.Show("Only one COM Port can be selected")
            cbxCOMM1.Checked = False
            cbxCOMM2.Checked = False
            cbxCOMM3.Checked = False
            cbxCOMM4.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the COMM1 handler, run when COMM2 changes.
    ''' </summary>
    Private Sub cbxCOMM2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCOMM2.CheckedChanged

        Dim NumberOfPortsSelected As Object = 0

        lblCompletionStatus.Visible = False
        lblCompletionStatus.Text = "Device Update Successful"
        ProgressBarUpdate.Visible = False

        If cbxCOMM1.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM2.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM3.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM4.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If (NumberOfPortsSelected > 1) Then
            MessageBox.Show("Only one COM Port can be selected")
            cbxCOMM1.Checked = False
            cbxCOMM2.Checked = False
            cbxCOMM3.Checked = False
            cbxCOMM4.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the COMM1 handler, run when COMM3 changes.
    ''' </summary>
    Private Sub cbxCOMM3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCOMM3.CheckedChanged

        Dim NumberOfPortsSelected As Object = 0

        lblCompletionStatus.Visible = False
        lblCompletionStatus.Text = "Device Update Successful"
        ProgressBarUpdate.Visible = False

        If cbxCOMM1.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM2.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM3.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM4.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If (NumberOfPortsSelected > 1) Then
            MessageBox.Show("Only one COM Port can be selected")
            cbxCOMM1.Checked = False
            cbxCOMM2.Checked = False
            cbxCOMM3.Checked = False
            cbxCOMM4.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the COMM1 handler, run when COMM4 changes.
    ''' </summary>
    Private Sub cbxCOMM4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCOMM4.CheckedChanged

        Dim NumberOfPortsSelected As Object = 0

        lblCompletionStatus.Visible = False
        lblCompletionStatus.Text = "Device Update Successful"
        ProgressBarUpdate.Visible = False

        If cbxCOMM1.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM2.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM3.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If cbxCOMM4.Checked = True Then
            NumberOfPortsSelected = NumberOfPortsSelected + 1
        End If

        If (NumberOfPortsSelected > 1) Then
            MessageBox.Show("Only one COM Port can be selected")
            cbxCOMM1.Checked = False
            cbxCOMM2.Checked = False
            cbxCOMM3.Checked = False
            cbxCOMM4.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Each capture series checkbox redraws the whole capture graph, so that series which were just
    ''' hidden are wiped with the clear.
    ''' </summary>
    Private Sub cbxCaptureVolts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCaptureVolts.CheckedChanged
        Refresh_Capture_Graph()
    End Sub

    Private Sub cbxCaptureAmps_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCaptureAmps.CheckedChanged
        Refresh_Capture_Graph()
    End Sub

    Private Sub cbxCaptureTemp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCaptureTemp.CheckedChanged
        Refresh_Capture_Graph()
    End Sub

    Private Sub cbxCaptureInputV_Watts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCaptureInputV_Watts.CheckedChanged
        Refresh_Capture_Graph()
    End Sub

    Private Sub cbxCapturemAh_HP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCapturemAh_HP.CheckedChanged
        Refresh_Capture_Graph()
    End Sub

    ''' <summary>
    ''' Like the other capture series boxes, the misc series box redraws the whole capture graph.
    ''' </summary>
    Private Sub cbxCapturemMISC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCapturemMISC.CheckedChanged
        Refresh_Capture_Graph()
    End Sub

    ''' <summary>
    ''' Repaints by drawing onto objGraphicsCapture rather than e.Graphics, repeating the capture
    ''' refresh so the panel is restored after it has been covered or resized.
    ''' </summary>
    Private Sub pnlCaptureGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlCaptureGraph.Paint
        objGraphicsCapture.Clear(Color.White)
        Draw_Capture_Graph(objGraphicsCapture)
        RefreshPoints = True
    End Sub

    ''' <summary>
    ''' Clears and draws the frame, then Refresh_Analyze_Graph clears and draws again with a
    ''' recalculated axis, so the panel ends in the state that method leaves.
    ''' </summary>
    Private Sub pnlAnalyzeGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlAnalyzeGraph.Paint
        objGraphicsAnalyze.Clear(Color.White)
        Draw_Analyze_Graph(objGraphicsAnalyze)
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Lets the user pick the colour for this series. The box's BackColor acts as the colour
    ''' setting, and the graph is redrawn after the dialog closes. The dialog opens on the current
    ''' colour and its result is not checked, so the box simply takes whatever Color the dialog
    ''' holds when it closes.
    ''' </summary>
    Private Sub tbxAnalyzeBaseAmps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeBaseAmps.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeBaseAmps.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeBaseAmps.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern as the base Amps box, for the base input watts series.
    ''' </summary>
    Private Sub tbxAnalyzeBaseInput_Watts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeBaseInput_Watts.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeBaseInput_Watts.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeBaseInput_Watts.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the base mAh/HP series.
    ''' </summary>
    Private Sub tbxAnalyzeBasemAh_HP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeBasemAh_HP.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeBasemAh_HP.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeBasemAh_HP.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the base misc series.
    ''' </summary>
    Private Sub tbxAnalyzeBaseMisc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeBaseMisc.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeBaseMisc.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeBaseMisc.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the base temperature series.
    ''' </summary>
    Private Sub tbxAnalyzeBaseTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeBaseTemp.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeBaseTemp.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeBaseTemp.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the base volts series.
    ''' </summary>
    Private Sub tbxAnalyzeBaseVolts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeBaseVolts.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeBaseVolts.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeBaseVolts.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the compare Amps series.
    ''' </summary>
    Private Sub tbxAnalyzeCompareAmps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeCompareAmps.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeCompareAmps.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeCompareAmps.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the compare input watts series.
    ''' </summary>
    Private Sub tbxAnalyzeCompareInput_Watts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeCompareInput_Watts.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeCompareInput_Watts.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeCompareInput_Watts.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the compare mAh/HP series.
    ''' </summary>
    Private Sub tbxAnalyzeComparemAh_HP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeComparemAh_HP.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeComparemAh_HP.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeComparemAh_HP.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the compare misc series.
    ''' </summary>
    Private Sub tbxAnalyzeCompareMisc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeCompareMisc.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeCompareMisc.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeCompareMisc.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the compare temperature series.
    ''' </summary>
    Private Sub tbxAnalyzeCompareTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeCompareTemp.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeCompareTemp.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeCompareTemp.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Same colour-picking pattern, for the compare volts series.
    ''' </summary>
    Private Sub tbxAnalyzeCompareVolts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxAnalyzeCompareVolts.Click
        Dim ColorDialogObject As New ColorDialog()
        ColorDialogObject.Color = tbxAnalyzeCompareVolts.BackColor
        ColorDialogObject.ShowDialog()
        tbxAnalyzeCompareVolts.BackColor = ColorDialogObject.Color
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Shows or hides the compare settings panel and sets five compare series boxes to match. Each
    ''' box whose state changes raises its own handler, so the analyze graph can be redrawn up to
    ''' five times in one toggle. cbxAnalyzeCompareMisc is not set here.
    ''' </summary>
    Private Sub cbxAnalyzeCompareGraphs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareGraphs.CheckedChanged
        If cbxAnalyzeCompareGraphs.Checked = True Then
            pnlAnalyzeConfigCompare.Visible = True
            cbxAnalyzeCompareAmps.Checked = True
            cbxAnalyzeCompareInput_Watts.Checked = True
            cbxAnalyzeCompareMiscmAh_HP.Checked = True
            cbxAnalyzeCompareTemp.Checked = True
            cbxAnalyzeCompareVolts.Checked = True
        Else
            pnlAnalyzeConfigCompare.Visible = False
            cbxAnalyzeCompareAmps.Checked = False
            cbxAnalyzeCompareInput_Watts.Checked = False
            cbxAnalyzeCompareMiscmAh_HP.Checked = False
            cbxAnalyzeCompareTemp.Checked = False
            cbxAnalyzeCompareVolts.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Every base and compare series checkbox redraws the analyze graph, which also recalculates
    ''' the horizontal range from the new set of ticked boxes.
    ''' </summary>
    Private Sub cbxAnalyzeBaseAmps_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeBaseAmps.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeBaseInput_Watts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeBaseInput_Watts.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeBasemAh_HP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeBasemAh_HP.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeBaseMisc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeBaseMisc.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeBaseTemp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeBaseTemp.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeBaseVolts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeBaseVolts.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeCompareAmps_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareAmps.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeCompareInput_Watts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareInput_Watts.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Redraws even though this box is not among those counted in
    ''' ReCalculate_X_Axes_Based_On_Checkboxes, so it leaves the axis range unchanged.
    ''' </summary>
    Private Sub cbxAnalyzeCompareMisc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareMisc.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' This box is the one counted as the compare misc/mAh series when the axis range is chosen.
    ''' </summary>
    Private Sub cbxAnalyzeCompareMiscmAh_HP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareMiscmAh_HP.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    Private Sub cbxAnalyzeCompareTemp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareTemp.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

    ''' <summary>
    ''' Like the other compare series boxes, the volts box redraws the analyze graph and
    ''' recalculates its range.
    ''' </summary>
    Private Sub cbxAnalyzeCompareVolts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAnalyzeCompareVolts.CheckedChanged
        Refresh_Analyze_Graph()
    End Sub

End Class
