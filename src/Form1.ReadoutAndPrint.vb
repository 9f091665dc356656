' Handles mouse use of the analyze graph and its readout box, plus the print and preview menu
' commands. A left click on the graph turns the pointer's X position into an elapsed time by
' scanning whole seconds up to 10:59:59. It then finds the base and compare samples logged at
' exactly that second and fills a floating readout box with their ticked channels; a right click
' hides everything again. The box can be dragged by its border and closed with a right press on
' any part of it. Printing picks the capture or analyze document by the selected tab and sets it
' to landscape, and each document's page handler draws the graph frame and then its points onto
' the printer's Graphics, clipped to the page.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' One preview dialog is shared by both documents; the preview handler repoints its Document at
    ''' the selected tab's document before showing it.
    ''' </summary>
    Friend WithEvents PrintXtremaDialog As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' Used when tab index 2 is selected; its PrintPage handler draws the capture graph.
    ''' </summary>
    Friend WithEvents PrintXtremaDocumentCapture As Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Used when tab index 3 is selected; its PrintPage handler draws the analyze graph.
    ''' </summary>
    Friend WithEvents PrintXtremaDocumentAnalyze As Drawing.Printing.PrintDocument
#End Region

    ''' <summary>
    ''' Left click finds the leftmost whole second whose plotted X reaches the pointer, then looks
    ''' up the base and compare samples logged at exactly that second and fills the readout labels.
    ''' Right click hides the readout box and every label on it.
    ''' </summary>
    Private Sub pnlAnalyzeGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlAnalyzeGraph.MouseDown
        Dim ThisMidPoint As Point
        Dim PointLocationRatio As Double
        Dim PointLocationInSeconds, PointInSecondsBase, PointInSecondsCompare As Double
        Dim PointLocationArrayBase, PointLocationArrayCompare As Double
        Dim ContinueLooking As Boolean
        Dim CurrentPositionHour, CurrentPositionMin, CurrentPositionSec As Double
        Dim NumbPoints As Double
        Dim ErrorCheck, ErrorCheck2 As Exception
        TextBox1.Text = ""

        ContinueLooking = False
        NumbPoints = 0

        Select Case e.Button
            ' The nested loops walk every second from 00:00:00 to 10:59:59 in time order, so the
            ' first match is the earliest second drawn at or right of the click. NumbPoints counts
            ' the seconds tried.
            Case MouseButtons.Left
                'should look for values
                For CurrentPositionHour = 0 To 10 Step 1
                    For CurrentPositionMin = 0 To 59 Step 1
                        For CurrentPositionSec = 0 To 59 Step 1
                            'when press left button find time shown and then pull data

                            NumbPoints = NumbPoints + 1

                            PointLocationInSeconds = CurrentPositionHour * 60 * 60 + CurrentPositionMin * 60 + CurrentPositionSec
                            ' XAxesAnalyzeMax is taken in minutes here, hence the * 60. Seconds
                            ' past the axis end clamp to ratio 1 and all land on the right edge,
                            ' so a click right of that edge never matches.
                            PointLocationRatio = PointLocationInSeconds / (XAxesAnalyzeMax * 60)
                            If PointLocationRatio > 1 Then PointLocationRatio = 1
                            ' Maps the ratio linearly from the left edge AnalyzeGraphOffset(13) to
                            ' the right edge AnalyzeGraphOffset(14), and storing the Double in the
                            ' Integer X rounds it to the nearest pixel. Example: XAxesAnalyzeMax
                            ' 10 with offsets 50 and 650 gives 1 pixel per second, so a click at X
                            ' 110 first matches at 60 s, which is 00:01:00 (59 s gives X 109). A
                            ' click left of offset 13 matches at 00:00:00.
                            ThisMidPoint.X = (AnalyzeGraphOffset(14) - AnalyzeGraphOffset(13)) * PointLocationRatio + AnalyzeGraphOffset(13)

                            ' The first crossing ends all three loops, leaving CurrentPositionHour,
                            ' Min and Sec holding the matched time.
                            If ThisMidPoint.X >= e.X Then
                                ContinueLooking = True
                            End If
                            If ContinueLooking = True Then Exit For

                        Next
                        If ContinueLooking = True Then Exit For
                    Next
                    If ContinueLooking = True Then Exit For
                Next
                ' The readout labels are blanked before any lookup, so a click that finds nothing
                ' leaves them empty rather than showing the previous point's values.
                lblMouseBaseVolts.Text = " "
                lblMouseBaseInput_Watts.Text = " "
                lblMouseBaseTemp.Text = " "
                lblMouseBaseAmps.Text = " "
                lblMouseBasemAh_HP.Text = " "
                lblMouseCompareVolts.Text = " "
                lblMouseCompareInput_Watts.Text = " "
                lblMouseCompareTemp.Text = " "
                lblMouseCompareAmps.Text = " "
                lblMouseComparemAh_HP.Text = " "

                lblMouseTitle.Text = ""
                lblMouseBaseTitle.Text = " "
                lblMouseCompareTitle.Text = " "
                lblMouseBasemAhr.Text = " "
                lblMouseComparemAhr.Text = " "

                ' NumbPoints reaches 39600 (11 × 60 × 60) only when the scan ran through 10:59:59,
                ' as happens when no second reached the click. The readout then stays blank and
                ' its box is not shown.
                If NumbPoints = 39600 Then Exit Sub


                ' Linear search for the first base sample whose hour, minute and second add up to
                ' the chosen second. If none matches, the For counter ends at
                ' PointIndexToArrayBase + 1, and that index is what the lookups below use.
                For PointLocationArrayBase = 1 To PointIndexToArrayBase Step 1
                    PointInSecondsBase = HoursBase(PointLocationArrayBase) * 60 * 60 + MinutesBase(PointLocationArrayBase) * 60 + SecondsBase(PointLocationArrayBase)

                    If PointLocationInSeconds = PointInSecondsBase Then
                        Exit For
                    End If
                Next

                ' Same search over the compare arrays, independent of the base result, so one side
                ' can match while the other does not.
                For PointLocationArrayCompare = 1 To PointIndexToArrayCompare Step 1
                    PointInSecondsCompare = HoursCompare(PointLocationArrayCompare) * 60 * 60 + MinutesCompare(PointLocationArrayCompare) * 60 + SecondsCompare(PointLocationArrayCompare)

                    If PointLocationInSeconds = PointInSecondsCompare Then
                        Exit For
                    End If
                Next

                ' The Watt HR labels are left out here; they are shown only by the "W" branches
                ' below.
                lblMouseBaseAmps.Visible = True
                lblMouseBaseInput_Watts.Visible = True
                lblMouseBasemAh_HP.Visible = True
                lblMouseBaseTemp.Visible = True
                lblMouseBaseVolts.Visible = True
                lblMouseCompareAmps.Visible = True
                lblMouseCompareInput_Watts.Visible = True
                lblMouseComparemAh_HP.Visible = True
                lblMouseCompareTemp.Visible = True
                lblMouseCompareVolts.Visible = True
                lblMouseTitle.Visible = True
                lblMouseBaseTitle.Visible = True
                lblMouseCompareTitle.Visible = True

                lblMouseBaseTitle.Text = "Base:"
                lblMouseCompareTitle.Text = "Compare:"
                ' Shows the readout box at its current location, so a box the user has dragged
                ' stays where it was put.
                pnlAnalyzeBoxOuter.Visible = True


                With lblMouseTitle
                    ' lblMouseTitle was just cleared, so this sets it to the matched time alone,
                    ' zero-padded as HH:MM:SS.
                    .Text = lblMouseTitle.Text & "Time: " & Format(CurrentPositionHour, "00") & ":" & Format(CurrentPositionMin, "00") & ":" & Format(CurrentPositionSec, "00") & vbNewLine
                End With


                ' Any exception while reading the base arrays is caught and dropped, leaving the
                ' remaining base labels blank while the compare side is still filled below.
                Try

                    ' CorWBase picks which arrays feed the same five labels. "C" shows volts,
                    ' input voltage, temp, mA and accumulated current; "W" shows volts, watts,
                    ' temp, accumulated current and HP, plus watt hours. A label is written only
                    ' when its channel checkbox is ticked, in that channel's swatch BackColor,
                    ' with captions from YAxesAnalyzeBaseLabel 1 to 5. Any other value leaves the
                    ' base side blank.
                    If CorWBase(PointLocationArrayBase) = "C" Then
                        If cbxAnalyzeBaseVolts.Checked = True Then
                            lblMouseBaseVolts.ForeColor = tbxAnalyzeBaseVolts.BackColor
                            lblMouseBaseVolts.Text = YAxesAnalyzeBaseLabel(1) & ": " & Format(VoltsBase(PointLocationArrayBase), "##.00")
                        End If

                        If cbxAnalyzeBaseInput_Watts.Checked = True Then
                            lblMouseBaseInput_Watts.ForeColor = tbxAnalyzeBaseInput_Watts.BackColor
                            lblMouseBaseInput_Watts.Text = YAxesAnalyzeBaseLabel(4) & ": " & Format(InputVoltageBase(PointLocationArrayBase), "##.00")
                        End If

                        If cbxAnalyzeBaseTemp.Checked = True Then
                            lblMouseBaseTemp.ForeColor = tbxAnalyzeBaseTemp.BackColor
                            lblMouseBaseTemp.Text = YAxesAnalyzeBaseLabel(3) & ": " & TempBase(PointLocationArrayBase).ToString
                        End If
                        If cbxAnalyzeBaseAmps.Checked = True Then
                            lblMouseBaseAmps.ForeColor = tbxAnalyzeBaseAmps.BackColor
                            lblMouseBaseAmps.Text = YAxesAnalyzeBaseLabel(2) & ": " & mABase(PointLocationArrayBase).ToString
                        End If
                        If cbxAnalyzeBasemAh_HP.Checked = True Then
                            lblMouseBasemAh_HP.ForeColor = tbxAnalyzeBasemAh_HP.BackColor
                            lblMouseBasemAh_HP.Text = YAxesAnalyzeBaseLabel(5) & ": " & AccumulatedCurrentBase(PointLocationArrayBase).ToString
                        End If

                    ElseIf CorWBase(PointLocationArrayBase) = "W" Then

                        ' "W" samples marked "[STORED]" show nothing on the base side, not even
                        ' watt hours.
                        If Label3Base(PointLocationArrayBase) <> "[STORED]" Then

                            If cbxAnalyzeBaseVolts.Checked = True Then
                                lblMouseBaseVolts.ForeColor = tbxAnalyzeBaseVolts.BackColor
                                lblMouseBaseVolts.Text = YAxesAnalyzeBaseLabel(1) & ": " & Format(VoltsBase(PointLocationArrayBase), "##.00")
                            End If
                            If cbxAnalyzeBaseInput_Watts.Checked = True Then
                                lblMouseBaseInput_Watts.ForeColor = tbxAnalyzeBaseInput_Watts.BackColor
                                lblMouseBaseInput_Watts.Text = YAxesAnalyzeBaseLabel(4) & ": " & Format(WattsBase(PointLocationArrayBase), "###0.0")
                            End If
                            If cbxAnalyzeBaseTemp.Checked = True Then
                                lblMouseBaseTemp.ForeColor = tbxAnalyzeBaseTemp.BackColor
                                lblMouseBaseTemp.Text = YAxesAnalyzeBaseLabel(3) & ": " & TempBase(PointLocationArrayBase).ToString
                            End If
                            If cbxAnalyzeBaseAmps.Checked = True Then
                                lblMouseBaseAmps.ForeColor = tbxAnalyzeBaseAmps.BackColor
                                lblMouseBaseAmps.Text = YAxesAnalyzeBaseLabel(2) & ": " & AccumulatedCurrentBase(PointLocationArrayBase).ToString
                            End If
                            If cbxAnalyzeBasemAh_HP.Checked = True Then
                                lblMouseBasemAh_HP.ForeColor = tbxAnalyzeBasemAh_HP.BackColor
                                lblMouseBasemAh_HP.Text = YAxesAnalyzeBaseLabel(5) & ": " & HPBase(PointLocationArrayBase).ToString
                            End If

                            ' This "W" path is the only one that fills and unhides the Watt HR
                            ' label; the graph's right click hides it again.
                            With lblMouseBasemAhr
                                .Visible = True
                                .Text = "Watt HR: " & Format(WattHoursBase(PointLocationArrayBase), "###0.000")
                            End With
                        End If

                    End If
                Catch ErrorCheck
                End Try

                ' Mirrors the base side using the compare checkboxes, swatches, caption array and
                ' sample arrays. Errors here are likewise caught and dropped.
                Try

                    If CorWCompare(PointLocationArrayCompare) = "C" Then
                        If cbxAnalyzeCompareVolts.Checked = True Then
                            lblMouseCompareVolts.ForeColor = tbxAnalyzeCompareVolts.BackColor
                            lblMouseCompareVolts.Text = YAxesAnalyzeCompareLabel(1) & ": " & Format(VoltsCompare(PointLocationArrayCompare), "##.00")
                        End If
                        If cbxAnalyzeCompareInput_Watts.Checked = True Then
                            lblMouseCompareInput_Watts.ForeColor = tbxAnalyzeCompareInput_Watts.BackColor
                            lblMouseCompareInput_Watts.Text = YAxesAnalyzeCompareLabel(4) & ": " & Format(InputVoltageCompare(PointLocationArrayCompare), "##.00")
                        End If
                        If cbxAnalyzeCompareTemp.Checked = True Then
                            lblMouseCompareTemp.ForeColor = tbxAnalyzeCompareTemp.BackColor
                            lblMouseCompareTemp.Text = YAxesAnalyzeCompareLabel(3) & ": " & TempCompare(PointLocationArrayCompare).ToString
                        End If
                        If cbxAnalyzeCompareAmps.Checked = True Then
                            lblMouseCompareAmps.ForeColor = tbxAnalyzeCompareAmps.BackColor
                            lblMouseCompareAmps.Text = YAxesAnalyzeCompareLabel(2) & ": " & mACompare(PointLocationArrayCompare).ToString
                        End If
                        If cbxAnalyzeCompareMiscmAh_HP.Checked = True Then
                            lblMouseComparemAh_HP.ForeColor = tbxAnalyzeComparemAh_HP.BackColor
                            lblMouseComparemAh_HP.Text = YAxesAnalyzeCompareLabel(5) & ": " & AccumulatedCurrentCompare(PointLocationArrayCompare).ToString
                        End If


                    ElseIf CorWCompare(PointLocationArrayCompare) = "W" Then

                        ' "[STORED]" compare entries likewise leave every compare label blank.
                        If Label3Compare(PointLocationArrayCompare) <> "[STORED]" Then
                            If cbxAnalyzeCompareVolts.Checked = True Then
                                lblMouseCompareVolts.ForeColor = tbxAnalyzeCompareVolts.BackColor
                                lblMouseCompareVolts.Text = YAxesAnalyzeCompareLabel(1) & ": " & Format(VoltsCompare(PointLocationArrayCompare), "##.00")
                            End If
                            If cbxAnalyzeCompareInput_Watts.Checked = True Then
                                lblMouseCompareInput_Watts.ForeColor = tbxAnalyzeCompareInput_Watts.BackColor
                                lblMouseCompareInput_Watts.Text = YAxesAnalyzeCompareLabel(4) & ": " & Format(WattsCompare(PointLocationArrayCompare), "###0.0")
                            End If
                            If cbxAnalyzeCompareTemp.Checked = True Then
                                lblMouseCompareTemp.ForeColor = tbxAnalyzeCompareTemp.BackColor
                                lblMouseCompareTemp.Text = YAxesAnalyzeCompareLabel(3) & ": " & TempCompare(PointLocationArrayCompare).ToString
                            End If
                            If cbxAnalyzeCompareAmps.Checked = True Then
                                lblMouseCompareAmps.ForeColor = tbxAnalyzeCompareAmps.BackColor
                                lblMouseCompareAmps.Text = YAxesAnalyzeCompareLabel(2) & ": " & AccumulatedCurrentCompare(PointLocationArrayCompare).ToString
                            End If
                            If cbxAnalyzeCompareMiscmAh_HP.Checked = True Then
                                lblMouseComparemAh_HP.ForeColor = tbxAnalyzeComparemAh_HP.BackColor
                                lblMouseComparemAh_HP.Text = YAxesAnalyzeCompareLabel(5) & ": " & HPCompare(PointLocationArrayCompare).ToString
                            End If
                            With lblMouseComparemAhr
                                .Visible = True
                                .Text = "Watt HR: " & Format(WattHoursCompare(PointLocationArrayCompare), "###0.000")
                            End With
                        End If

                    End If
                Catch ErrorCheck2
                End Try

            ' Also hides pnlAnalyzeGraphMouseClick and both Watt HR labels, which the left click
            ' does not touch.
            Case MouseButtons.Right

                pnlAnalyzeGraphMouseClick.Visible = False
                ' All labels are hidden along with the box, so the next left click, which unhides
                ' them, starts from the same state.
                lblMouseBaseAmps.Visible = False
                lblMouseBaseInput_Watts.Visible = False
                lblMouseBasemAh_HP.Visible = False
                lblMouseBaseTemp.Visible = False
                lblMouseBaseVolts.Visible = False
                lblMouseCompareAmps.Visible = False
                lblMouseCompareInput_Watts.Visible = False
                lblMouseComparemAh_HP.Visible = False
                lblMouseCompareTemp.Visible = False
                lblMouseCompareVolts.Visible = False
                lblMouseTitle.Visible = False
                lblMouseBaseTitle.Visible = False
                lblMouseCompareTitle.Visible = False
                lblMouseBasemAhr.Visible = False
                lblMouseComparemAhr.Visible = False

                pnlAnalyzeBoxOuter.Visible = False
            ' Middle, extra buttons and None have no effect.
            Case MouseButtons.Middle
            Case MouseButtons.XButton1
            Case MouseButtons.XButton2
            Case MouseButtons.None
        End Select

    End Sub

    ''' <summary>
    ''' The readout box and everything on it: a left press on its blue border drags the box until the
    ''' button is let go, and a right press anywhere on it closes it.
    ''' </summary>
    Private Sub pnlAnalyzeBoxOuter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlAnalyzeBoxOuter.MouseDown, pnlAnalyzeBoxInner.MouseDown, lblAnalyzePanelMoveable.MouseDown, lblMouseTitle.MouseDown, lblMouseBaseTitle.MouseDown, lblMouseCompareTitle.MouseDown, lblMouseBaseVolts.MouseDown, lblMouseBaseAmps.MouseDown, lblMouseBaseTemp.MouseDown, lblMouseBaseInput_Watts.MouseDown, lblMouseBasemAh_HP.MouseDown, lblMouseBasemAhr.MouseDown, lblMouseCompareVolts.MouseDown, lblMouseCompareAmps.MouseDown, lblMouseCompareTemp.MouseDown, lblMouseCompareInput_Watts.MouseDown, lblMouseComparemAh_HP.MouseDown, lblMouseComparemAhr.MouseDown

        ' A right press on any of the handled controls hides the box, whichever one was clicked.
        Select Case e.Button
            Case MouseButtons.Left
                If sender Is pnlAnalyzeBoxOuter Then
                    ' The box keeps its offset from the pointer while the button is held.
                    PendingMouseMovePoint = Control.MousePosition
                    PendingMouseMovePoint1 = pnlAnalyzeBoxOuter.Location
                    ' The drag is a polling loop inside this handler that reads the live button
                    ' state on each pass and ends only when the left button is released. No move
                    ' or release handler takes part.
                    While (Control.MouseButtons And MouseButtons.Left) = MouseButtons.Left
                        PendingMouseMovePoint2 = Control.MousePosition
                        ' New location is the start location plus the pointer's travel. Example:
                        ' box at (100, 50), pressed at screen (300, 200), pointer now at (340,
                        ' 180) gives (140, 30). Both pointer readings are screen coordinates, so
                        ' their difference is a plain offset that can be added to the box's
                        ' location.
                        pnlAnalyzeBoxOuter.Location = New Point(PendingMouseMovePoint1.X + PendingMouseMovePoint2.X - PendingMouseMovePoint.X, PendingMouseMovePoint1.Y + PendingMouseMovePoint2.Y - PendingMouseMovePoint.Y)

                        ' Lets the form process pending messages, such as repainting the moved
                        ' box, while this loop keeps the handler running.
                        Application.DoEvents()

                    End While
                End If
            Case MouseButtons.Right
                ' Only the outer box is hidden here; the labels keep their Visible state, unlike
                ' after a right click on the graph.
                pnlAnalyzeBoxOuter.Visible = False
        End Select

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        ' The tab index picks the document: 2 is capture, 3 is analyze. Indices 0 and 1 only show
        ' a message, and any other index does nothing.
        Select Case TabControlMain.SelectedIndex
            Case 0
                MsgBox("     Print Preview ONLY works on the CAPTURE or ANALYZE Tab     ")
            Case 1
                MsgBox("     Print Preview ONLY works on the CAPTURE or ANALYZE Tab     ")
            Case 2
                ' Landscape is set before every preview, matching what the print command sets
                ' before printing.
                PrintXtremaDocumentCapture.DefaultPageSettings.Landscape = True
                ' The shared dialog is repointed at the chosen document each time, so it always
                ' previews the current tab's graph.
                PrintXtremaDialog.Document = PrintXtremaDocumentCapture
                PrintXtremaDialog.ShowDialog()
            Case 3
                PrintXtremaDocumentAnalyze.DefaultPageSettings.Landscape = True
                PrintXtremaDialog.Document = PrintXtremaDocumentAnalyze
                PrintXtremaDialog.ShowDialog()
        End Select

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click


        ' Same tab mapping as the preview command.
        Select Case TabControlMain.SelectedIndex
            Case 0

                MsgBox("     Print ONLY works on the CAPTURE or ANALYZE Tab     ")

            Case 1
                MsgBox("     Print ONLY works on the CAPTURE or ANALYZE Tab     ")
            Case 2

                PrintXtremaDocumentCapture.DefaultPageSettings.Landscape = True
                ' A new PrintDialog is made on each call and bound to the document, so the user's
                ' printer choice is applied to that document. Printing happens only on OK, so
                ' Cancel prints nothing.
                Dim PrintDialogSelectCapture As New PrintDialog
                PrintDialogSelectCapture.Document = PrintXtremaDocumentCapture

                If PrintDialogSelectCapture.ShowDialog = Windows.Forms.DialogResult.OK Then

                    PrintXtremaDocumentCapture.Print()

                End If
            Case 3
                PrintXtremaDocumentAnalyze.DefaultPageSettings.Landscape = True
                Dim PrintDialogSelectAnalyze As New PrintDialog
                PrintDialogSelectAnalyze.Document = PrintXtremaDocumentAnalyze

                If PrintDialogSelectAnalyze.ShowDialog = Windows.Forms.DialogResult.OK Then

                    PrintXtremaDocumentAnalyze.Print()

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Draws one analyze page. HasMorePages is left at its default False, so each job is a single
    ''' page. Drawing is clipped to the paper bounds, and the frame is drawn before the points so
    ''' the points end up on top.
    ''' </summary>
    Private Sub PrintXtremaDocumentAnalyze_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintXtremaDocumentAnalyze.PrintPage
        Dim InBounds As Rectangle = e.PageBounds
        e.Graphics.SetClip(InBounds)
        Draw_Analyze_Graph(e.Graphics)
        Graph_Analyze_Points(e.Graphics)
    End Sub
    ''' <summary>
    ''' Capture counterpart, with the same clip and the same frame-then-points order.
    ''' </summary>
    Private Sub PrintXtremaDocumentCapture_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintXtremaDocumentCapture.PrintPage
        Dim InBounds As Rectangle = e.PageBounds
        e.Graphics.SetClip(InBounds)
        Draw_Capture_Graph(e.Graphics)
        Graph_Capture_Points(e.Graphics)
    End Sub
End Class
