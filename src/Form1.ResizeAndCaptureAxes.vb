' Lays out the form's tab pages whenever the form is resized and draws the coloured axes of the
' capture graph; two link labels also start web addresses through the shell. The resize handler
' sizes the capture, analyze and welcome controls from the current size of TabControlMain and the
' form. It then rebuilds each panel's Graphics and redraws onto it. Drawing counts the ticked
' readings into NumberOfCaptureAxes, copies their labels and maxima into the ACTUAL arrays, and
' fills CaptureGraphOffset with x positions; the drawing loop then reads those slots.
' CaptureGraphOffset(0) is only read here and is used both as the margin and as the graph's top
' and bottom inset.
Option Strict On
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub lnkTME_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkZENVARO.LinkClicked
        System.Diagnostics.Process.Start("www.maker-site.example")
    End Sub

    Private Sub lnkMELVAVIK_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkXTREMA.LinkClicked
        System.Diagnostics.Process.Start("www.product-site.example")
    End Sub

    ''' <summary>
    ''' Each size is a fixed margin off TabControlMain, e.g. a 1000 x 700 tab control gives a 740 x
    ''' 540 capture graph, a 940 wide config panel and the instant panel at (770, 120), 540 high.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        'Get the new height and width of the form
        'when the form is resized
        FormHeight = Me.Height
        FormWidth = Me.Width

        'Update values for the width and height of the capture graph, to the size of the entire screen (the TabControlMain). 
        pnlCaptureGraph.Height = TabControlMain.Height - 160
        pnlCaptureGraph.Width = TabControlMain.Width - 260
        pnlCaptureConfig.Width = TabControlMain.Width - 60
        'Set up new instant reading location
        tmpPoint.X = TabControlMain.Width - 230
        tmpPoint.Y = 120
        pnlCaptureInstant.Location = tmpPoint
        pnlCaptureInstant.Height = TabControlMain.Height - 160


        'Update the axes named positions.
        Call Initialize_Capture_Graph()
        Call Draw_Capture_Graph(objGraphicsCapture)

        'Update Values for the analyze graph
        pnlAnalyzeGraph.Height = TabControlMain.Height - 225
        pnlAnalyzeGraph.Width = TabControlMain.Width - 60
        pnlAnalyzeConfigBase.Width = TabControlMain.Width - 60
        pnlAnalyzeConfigCompare.Width = TabControlMain.Width - 60

        'Clear the old graph
        Initialize_Analyze_Graph()   'declaring a new Graphics context each time erases the old image
        Draw_Analyze_Graph(objGraphicsAnalyze) 'redraw lines on cleared graph
        Refresh_Analyze_Graph()        'loads the picture box with just the axes

        'Position welcome picture on page
        tmpPoint.X = FormWidth - 496
        tmpPoint.Y = FormHeight - 434
        If tmpPoint.X < 200 Then
            tmpPoint.X = 200
        End If
        pbxWelcomeXtrema.Location = tmpPoint

        RefreshPoints = True


        ' The welcome box's width and height fall back to the full form size when the margin would
        ' make them negative; a 30 wide form keeps width 30 rather than -6.
        If FormWidth - 20 - 16 < 0 Then
            rtbWelcome.Width = FormWidth
        Else
            rtbWelcome.Width = FormWidth - 20 - 16
        End If

        If FormHeight - 20 - 74 < 0 Then
            rtbWelcome.Height = FormHeight
        Else
            rtbWelcome.Height = FormHeight - 20 - 74
        End If
        ' RightMargin sits 30 inside the box's width, or equals the width when that is under 30.
        If rtbWelcome.Width - 30 < 0 Then
            rtbWelcome.RightMargin = rtbWelcome.Width
        Else
            rtbWelcome.RightMargin = rtbWelcome.Width - 30
        End If

    End Sub

    ''' <summary>
    ''' Called from the resize handler just before Draw_Capture_Graph, so each redraw uses a context
    ''' created at the panel's current size.
    ''' </summary>
    Private Sub Initialize_Capture_Graph()
        ' Anything drawn through this Graphics is not retained; the next repaint of the panel
        ' clears it. The one it replaces is released first.
        If objGraphicsCapture IsNot Nothing Then objGraphicsCapture.Dispose()
        objGraphicsCapture = pnlCaptureGraph.CreateGraphics()
    End Sub

    Private Sub Draw_Capture_Graph(ByVal Passed_Graphics_Object As System.Drawing.Graphics)
        Dim brushText As SolidBrush
        Dim fontNormal, fontBold As Font
        Dim strText As String = "Graph Title"

        fontNormal = New Font("Arial", 8.0F)
        fontBold = New Font("Arial", 8.0F, FontStyle.Bold)
        brushText = New SolidBrush(Color.Black)

        'Collect the axes that the user has requested
        NumberOfCaptureAxes = 0
        If cbxCaptureVolts.Checked Then
            NumberOfCaptureAxes = NumberOfCaptureAxes + 1
            CaptureVoltsIndex = NumberOfCaptureAxes
            YAxesCaptureLabelACTUAL(NumberOfCaptureAxes) = YAxesCaptureLabel(1)
            YAxesCaptureMaxACTUAL(NumberOfCaptureAxes) = YAxesCaptureMax(1)
        End If
        If cbxCaptureAmps.Checked Then
            NumberOfCaptureAxes = NumberOfCaptureAxes + 1
            CaptureAmpsIndex = NumberOfCaptureAxes
            YAxesCaptureLabelACTUAL(NumberOfCaptureAxes) = YAxesCaptureLabel(2)
            YAxesCaptureMaxACTUAL(NumberOfCaptureAxes) = YAxesCaptureMax(2)
        End If
        If cbxCaptureTemp.Checked Then
            NumberOfCaptureAxes = NumberOfCaptureAxes + 1
            CaptureTempIndex = NumberOfCaptureAxes
            YAxesCaptureLabelACTUAL(NumberOfCaptureAxes) = YAxesCaptureLabel(3)
            YAxesCaptureMaxACTUAL(NumberOfCaptureAxes) = YAxesCaptureMax(3)
        End If
        If cbxCaptureInputV_Watts.Checked Then
            NumberOfCaptureAxes = NumberOfCaptureAxes + 1
            CaptureInputV_WattsIndex = NumberOfCaptureAxes
            YAxesCaptureLabelACTUAL(NumberOfCaptureAxes) = YAxesCaptureLabel(4)
            YAxesCaptureMaxACTUAL(NumberOfCaptureAxes) = YAxesCaptureMax(4)
        End If
        If cbxCapturemAh_HP.Checked Then
            NumberOfCaptureAxes = NumberOfCaptureAxes + 1
            CapturemAh_HPIndex = NumberOfCaptureAxes
            YAxesCaptureLabelACTUAL(NumberOfCaptureAxes) = YAxesCaptureLabel(5)
            YAxesCaptureMaxACTUAL(NumberOfCaptureAxes) = YAxesCaptureMax(5)
        End If
        If cbxCapturemMISC.Checked Then
            NumberOfCaptureAxes = NumberOfCaptureAxes + 1
            CaptureMISCIndex = NumberOfCaptureAxes
            YAxesCaptureLabelACTUAL(NumberOfCaptureAxes) = YAxesCaptureLabel(6)
            YAxesCaptureMaxACTUAL(NumberOfCaptureAxes) = YAxesCaptureMax(6)
        End If

        'Position the axes (7 and 8 hold the ends of the time axis)
        Select Case NumberOfCaptureAxes
            Case 1
                CaptureGraphOffset(1) = CaptureGraphOffset(0)
                CaptureGraphOffset(7) = CaptureGraphOffset(0)
                CaptureGraphOffset(8) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0))
            Case 2
                CaptureGraphOffset(1) = CaptureGraphOffset(0)
                CaptureGraphOffset(2) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0))
                CaptureGraphOffset(7) = CaptureGraphOffset(0)
                CaptureGraphOffset(8) = CaptureGraphOffset(2)
            Case 3
                CaptureGraphOffset(1) = CaptureGraphOffset(0) + 25
                CaptureGraphOffset(2) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0))
                CaptureGraphOffset(3) = CaptureGraphOffset(0)
                CaptureGraphOffset(7) = CaptureGraphOffset(1)
                CaptureGraphOffset(8) = CaptureGraphOffset(2)
            Case 4
                CaptureGraphOffset(1) = CaptureGraphOffset(0) + 25
                CaptureGraphOffset(2) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0))
                CaptureGraphOffset(3) = CaptureGraphOffset(0)
                CaptureGraphOffset(4) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0) - 25)
                CaptureGraphOffset(7) = CaptureGraphOffset(1)
                CaptureGraphOffset(8) = CaptureGraphOffset(4)
            ' The fifth axis goes 25 outside the left margin, at 15 in the example, so it is still
            ' left of the third axis.
            Case 5
                CaptureGraphOffset(1) = CaptureGraphOffset(0) + 25
                CaptureGraphOffset(2) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0))
                CaptureGraphOffset(3) = CaptureGraphOffset(0)
                CaptureGraphOffset(4) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0) - 25)
                CaptureGraphOffset(5) = CaptureGraphOffset(0) - 25
                CaptureGraphOffset(7) = CaptureGraphOffset(1)
                CaptureGraphOffset(8) = CaptureGraphOffset(4)
            Case 6
                CaptureGraphOffset(1) = CaptureGraphOffset(0) + 25
                CaptureGraphOffset(2) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0))
                CaptureGraphOffset(3) = CaptureGraphOffset(0)
                CaptureGraphOffset(4) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0) - 25)
                CaptureGraphOffset(5) = CaptureGraphOffset(0) - 25
                ' The sixth axis is 50 in from the right edge, at 650 in the example, and the time
                ' axis ends there instead of at the fourth axis.
                CaptureGraphOffset(6) = CInt(Passed_Graphics_Object.VisibleClipBounds.Width - CaptureGraphOffset(0) - 50)
                CaptureGraphOffset(7) = CaptureGraphOffset(1)
                CaptureGraphOffset(8) = CaptureGraphOffset(6)
        End Select

        Dim dblMinutes, dblFraction, dblTickX As Double
        Dim intTickX As Integer
        Dim dblTickY As Double
        Dim intTickY, intAxis, intYTick, intXTick As Integer

        For intAxis = 1 To NumberOfCaptureAxes
            'Each axis is drawn in the colour of its reading
            Select Case YAxesCaptureLabelACTUAL(intAxis)
                Case YAxesCaptureLabel(1)
                    penCapture.Color = tbxCaptureVolts.BackColor
                    brushText.Color = tbxCaptureVolts.BackColor
                Case YAxesCaptureLabel(2)
                    penCapture.Color = tbxCaptureAmps.BackColor
                    brushText.Color = tbxCaptureAmps.BackColor
                Case YAxesCaptureLabel(3)
                    penCapture.Color = tbxCaptureTemp.BackColor
                    brushText.Color = tbxCaptureTemp.BackColor
                Case YAxesCaptureLabel(4)
                    penCapture.Color = tbxCaptureInputV_Watts.BackColor
                    brushText.Color = tbxCaptureInputV_Watts.BackColor
                Case YAxesCaptureLabel(5)
                    penCapture.Color = tbxCapturemAh_HP.BackColor
                    brushText.Color = tbxCapturemAh_HP.BackColor
                Case YAxesCaptureLabel(6)
                    penCapture.Color = tbxCapturemMISC.BackColor
                    brushText.Color = tbxCapturemMISC.BackColor
                Case Else
                    penCapture.Color = Color.Black
                    brushText.Color = Color.Black
            End Select

            'Vertical axis line and its label
            Passed_Graphics_Object.DrawLine(penCapture, CaptureGraphOffset(intAxis), CaptureGraphOffset(0), CaptureGraphOffset(intAxis), Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0) + 10)
            strText = YAxesCaptureLabelACTUAL(intAxis)
            ' Each label is raised 5 pixels per step towards the first axis (axis 1 at y = 27,
            ' axis 6 at y = 2), so labels of neighbouring axes do not overlap.
            Passed_Graphics_Object.DrawString(strText, fontBold, brushText, CaptureGraphOffset(intAxis) - 20, 2 + (6 - intAxis) * 5)

            'Tick marks and values along the axis
            For intYTick = 1 To 10
                dblFraction = intYTick / 10
                ' Maxima above 100 are shown as whole numbers, e.g. 200 at the third tick gives
                ' "60". Smaller maxima keep one optional decimal.
                If YAxesCaptureMaxACTUAL(intAxis) > 100 Then
                    strText = Format(YAxesCaptureMaxACTUAL(intAxis) * dblFraction, "###")
                Else
                    strText = Format(YAxesCaptureMaxACTUAL(intAxis) * dblFraction, "#0.#")
                End If
                ' Ticks span the height minus the margin at top and bottom, with fraction 1 at the
                ' top. For a 540 high panel with margin 40, the first tick is at 460 × 0.9 + 40 =
                ' 454 and the tenth is at 40.
                dblTickY = (Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0) * 2) * (1 - dblFraction) + CaptureGraphOffset(0)
                intTickY = CInt(dblTickY)
                Passed_Graphics_Object.DrawLine(penCapture, CaptureGraphOffset(intAxis) - 5, intTickY, CaptureGraphOffset(intAxis) + 5, intTickY)
                Passed_Graphics_Object.DrawString(strText, fontNormal, brushText, CaptureGraphOffset(intAxis) - 23, intTickY)
            Next

            ' penCapture is a shared pen whose colour is changed for each axis. Resetting it to
            ' black here is what makes the time axis black.
            penCapture.Color = Color.Black
            brushText.Color = Color.Black

            'After the last axis draw the time axis
            If intAxis = NumberOfCaptureAxes Then
                Passed_Graphics_Object.DrawLine(penCapture, CaptureGraphOffset(7) - 10, Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0), CaptureGraphOffset(8) + 10, Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0))
                For intXTick = 1 To 10
                    ' The fraction runs from 0.9 down to 0, so the ten ticks cover the axis from
                    ' its left end up to one tenth short of its right end, and no tick is drawn at
                    ' the right end.
                    dblFraction = 1 - intXTick / 10
                    dblMinutes = XAxesCaptureMax * dblFraction
                    ' XAxesCaptureMax is treated as minutes and split into hh:mm:ss. At the first
                    ' tick with a maximum of 100, 90 minutes gives "01:30:00", and the last tick
                    ' reads "00:00:00" at the left end, so time grows to the right.
                    strText = Format(Int(dblMinutes / 60), "00") & ":" & Format(Int((dblMinutes / 60 - Int(dblMinutes / 60)) * 60), "00") & ":" & Format(Int((dblMinutes - Int(dblMinutes)) * 60), "00")
                    dblTickX = (CaptureGraphOffset(8) - CaptureGraphOffset(7)) * dblFraction + CaptureGraphOffset(7)
                    intTickX = CInt(dblTickX)
                    Passed_Graphics_Object.DrawLine(penCapture, intTickX, Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0) - 5, intTickX, Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0) + 5)
                    Passed_Graphics_Object.DrawString(strText, fontNormal, brushText, intTickX, Passed_Graphics_Object.VisibleClipBounds.Height - CaptureGraphOffset(0))
                Next
            End If
        Next
        ' The fonts and the brush are created on every call and released here. The pen is not
        ' created here and is left alone.
        fontNormal.Dispose()
        fontBold.Dispose()
        brushText.Dispose()
    End Sub

    Private Sub Initialize_Analyze_Graph()
        ' Same pattern as the capture graph: the old context is released, and a new one is bound
        ' to the panel's current size before the resize handler redraws.
        If objGraphicsAnalyze IsNot Nothing Then objGraphicsAnalyze.Dispose()
        objGraphicsAnalyze = pnlAnalyzeGraph.CreateGraphics()
    End Sub

End Class
