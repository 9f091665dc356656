' Draws the Analyze tab graph and handles form startup and tab switching. Draw_Analyze_Graph
' builds an ordered list of y axes from the checked Base and Compare checkboxes, with base axes at
' the left and compare axes at the right. It draws each axis with ten scaled ticks in its series
' color, and after the last axis it draws the time x axis. Form1_Load sets default checkbox and
' visibility states, starts the port-check timer and loads the welcome file. The tab handler moves
' shared controls between tab pages and redraws the capture or analyze graph for the chosen tab.
#Region " Imports and #define(s)  "

Imports System.IO

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Analyze  "

#Region " Refresh Analyze Graph "

    ''' <summary>
    ''' Shared fields hold the layout: AnalyzeGraphOffset(0) is the top and bottom margin, slots 1
    ''' to 12 hold the x position of each axis, and slots 13 and 14 hold the left and right ends of
    ''' the x axis. Up to six base and six compare axes fit in slots 1 to 12. Every size comes from
    ''' VisibleClipBounds of the passed graphics.
    ''' </summary>
    Private Sub Draw_Analyze_Graph(ByVal Passed_Graphics_Object As Graphics)

        ' These fonts and the brush are created on each call and disposed at the end. penAnalyze
        ' is a shared field; its color is changed here and left black.
        Dim fntFont As System.Drawing.Font = New System.Drawing.Font("Arial", 8)
        Dim fntFont_Bold As System.Drawing.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)
        Dim fntBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(Color.Black)
        Dim TickY As Integer
        Dim LabelText As String = "Graph Title"
        Dim i As Integer = 0
        Dim PercentOfRange As Double
        Dim TickMinutes As Double
        Dim PercentOfTimeRange As Double
        Dim TickPosition As Double
        Dim LineIndicator As Integer
        Dim YAxesLabel As String
        Dim TimeText As String
        Dim TickX As Integer


        '============================================================================
        'Draw the heavy black vertical lines of the y axes, and
        '        their labels above each  
        '============================================================================

        NumberOfAnalyzeAxes = 0
        ' The counters are reset on every call, so axis slots are rebuilt from the current
        ' checkbox state each time the graph is drawn.
        NumberOfAnalyzeBaseAxes = 0

#Region " Base Axes "

        ' Each checked base series takes the next axis slot in a fixed order: Volts, Amps, Temp,
        ' Input_Watts, mAh_HP, Misc. The Index fields record which slot each series got. The axis
        ' maximum is the larger of the base and compare maxima, so both runs share one scale. For
        ' example, a base max of 12.6 and a compare max of 14.2 give 14.2.
        If cbxAnalyzeBaseVolts.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeBaseAxes += 1
            AnalyzeVoltsIndexBase = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseLabel(1)
            If YAxesAnalyzeBaseMax(1) > YAxesAnalyzeCompareMax(1) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(1)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(1)
            End If
        End If

        If cbxAnalyzeBaseAmps.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeBaseAxes += 1
            AnalyzeAmpsIndexBase = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseLabel(2)
            If YAxesAnalyzeBaseMax(2) > YAxesAnalyzeCompareMax(2) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(2)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(2)
            End If
        End If


        If cbxAnalyzeBaseTemp.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeBaseAxes += 1
            AnalyzeTempIndexBase = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseLabel(3)
            If YAxesAnalyzeBaseMax(3) > YAxesAnalyzeCompareMax(3) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(3)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(3)
            End If
        End If

        If cbxAnalyzeBaseInput_Watts.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeBaseAxes += 1
            AnalyzeInputV_WattsIndexBase = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseLabel(4)
            If YAxesAnalyzeBaseMax(4) > YAxesAnalyzeCompareMax(4) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(4)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(4)
            End If
        End If

        If cbxAnalyzeBasemAh_HP.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeBaseAxes += 1
            AnalyzemAh_HPIndexBase = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseLabel(5)
            If YAxesAnalyzeBaseMax(5) > YAxesAnalyzeCompareMax(5) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(5)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(5)
            End If
        End If

        If cbxAnalyzeBaseMisc.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeBaseAxes += 1
            AnalyzeMISCIndexBase = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseLabel(6)
            If YAxesAnalyzeBaseMax(6) > YAxesAnalyzeCompareMax(6) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(6)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(6)
            End If
        End If


        ' Base axes sit 25 px apart from the left edge. With three base axes they land at x = 25,
        ' 50 and 75.
        For i = 1 To NumberOfAnalyzeAxes
            AnalyzeGraphOffset(i) = 25 * i
        Next

        ' The x axis starts at the last axis placed so far. If no base axis is checked, the count
        ' is 0, and slot 13 copies the margin in slot 0.
        AnalyzeGraphOffset(13) = AnalyzeGraphOffset(NumberOfAnalyzeAxes)
        ' This is the default right end of the x axis, used when no compare axis is checked.
        AnalyzeGraphOffset(14) = Passed_Graphics_Object.VisibleClipBounds.Width - 100

#End Region

#Region " Compare Axes "

        '============================================================================

        NumberOfAnalyzeCompareAxes = 0

        ' Compare axes continue numbering after the base axes, in the same series order. They use
        ' the same larger-of-both maximum, so a base axis and a compare axis for one series show
        ' identical scales.
        If cbxAnalyzeCompareVolts.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeCompareAxes += 1
            AnalyzeVoltsIndexCompare = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareLabel(1)
            YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(1)
            If YAxesAnalyzeBaseMax(1) > YAxesAnalyzeCompareMax(1) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(1)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(1)
            End If
        End If

        If cbxAnalyzeCompareAmps.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeCompareAxes += 1
            AnalyzeAmpsIndexCompare = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareLabel(2)
            If YAxesAnalyzeBaseMax(2) > YAxesAnalyzeCompareMax(2) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(2)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(2)
            End If
        End If

        If cbxAnalyzeCompareTemp.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeCompareAxes += 1
            AnalyzeTempIndexCompare = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareLabel(3)
            If YAxesAnalyzeBaseMax(3) > YAxesAnalyzeCompareMax(3) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(3)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(3)
            End If
        End If

        If cbxAnalyzeCompareInput_Watts.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeCompareAxes += 1
            AnalyzeInputV_WattsIndexCompare = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareLabel(4)
            If YAxesAnalyzeBaseMax(4) > YAxesAnalyzeCompareMax(4) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(4)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(4)
            End If
        End If

        If cbxAnalyzeCompareMiscmAh_HP.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeCompareAxes += 1
            AnalyzemAh_HPIndexCompare = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareLabel(5)
            If YAxesAnalyzeBaseMax(5) > YAxesAnalyzeCompareMax(5) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(5)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(5)
            End If
        End If

        If cbxAnalyzeCompareMisc.Checked = True Then
            NumberOfAnalyzeAxes += 1
            NumberOfAnalyzeCompareAxes += 1
            AnalyzeMISCIndexCompare = NumberOfAnalyzeAxes
            YAxesAnalyzeLabelACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareLabel(6)
            If YAxesAnalyzeBaseMax(6) > YAxesAnalyzeCompareMax(6) Then
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeBaseMax(6)
            Else
                YAxesAnalyzeMaxACTUAL(NumberOfAnalyzeAxes) = YAxesAnalyzeCompareMax(6)
            End If
        End If

        ' When compare axes exist, they are packed near the right edge. With a width of 800, the
        ' first is at 800 - 160 + 25 = 665 and the second is at 690. The x axis then ends at the
        ' first compare axis.
        If NumberOfAnalyzeCompareAxes <= 0 Then
        Else
            For i = (NumberOfAnalyzeBaseAxes + 1) To NumberOfAnalyzeAxes
                AnalyzeGraphOffset(i) = Passed_Graphics_Object.VisibleClipBounds.Width - 160 + 25 * (i - NumberOfAnalyzeBaseAxes)
            Next
            AnalyzeGraphOffset(14) = AnalyzeGraphOffset(NumberOfAnalyzeBaseAxes + 1)
        End If

#End Region

        '============================================================================


        For i = 1 To NumberOfAnalyzeAxes

            ' The color is chosen by matching the axis label text against the label arrays. If two
            ' labels are equal, the first matching case wins. A label that matches nothing is
            ' drawn in black.
            If (i > NumberOfAnalyzeBaseAxes) Then
                YAxesLabel = YAxesAnalyzeLabelACTUAL(i)
                Select Case YAxesLabel
                    Case YAxesAnalyzeCompareLabel(1)
                        penAnalyze.Color = tbxAnalyzeCompareVolts.BackColor
                        fntBrush.Color = tbxAnalyzeCompareVolts.BackColor
                    Case YAxesAnalyzeCompareLabel(2)
                        penAnalyze.Color = tbxAnalyzeCompareAmps.BackColor
                        fntBrush.Color = tbxAnalyzeCompareAmps.BackColor
                    Case YAxesAnalyzeCompareLabel(3)
                        penAnalyze.Color = tbxAnalyzeCompareTemp.BackColor
                        fntBrush.Color = tbxAnalyzeCompareTemp.BackColor
                    Case YAxesAnalyzeCompareLabel(4)
                        penAnalyze.Color = tbxAnalyzeCompareInput_Watts.BackColor
                        fntBrush.Color = tbxAnalyzeCompareInput_Watts.BackColor
                    Case YAxesAnalyzeCompareLabel(5)
                        penAnalyze.Color = tbxAnalyzeComparemAh_HP.BackColor
                        fntBrush.Color = tbxAnalyzeComparemAh_HP.BackColor
                    Case YAxesAnalyzeCompareLabel(6)
                        penAnalyze.Color = tbxAnalyzeCompareMisc.BackColor
                        fntBrush.Color = tbxAnalyzeCompareMisc.BackColor
                    Case Else
                        penAnalyze.Color = Color.Black
                        fntBrush.Color = Color.Black
                End Select
                ' LineIndicator staggers the axis titles vertically so neighbouring titles do not
                ' overlap. The title y is -5 + LineIndicator * 9, so axis 1 gets 40 and axis 2
                ' gets 31. Compare axes restart the pattern from their first slot.
                LineIndicator = 6 - (i - NumberOfAnalyzeBaseAxes)
            Else
                YAxesLabel = YAxesAnalyzeLabelACTUAL(i)
                Select Case YAxesLabel
                    Case YAxesAnalyzeBaseLabel(1)
                        penAnalyze.Color = tbxAnalyzeBaseVolts.BackColor
                        fntBrush.Color = tbxAnalyzeBaseVolts.BackColor
                    Case YAxesAnalyzeBaseLabel(2)
                        penAnalyze.Color = tbxAnalyzeBaseAmps.BackColor
                        fntBrush.Color = tbxAnalyzeBaseAmps.BackColor
                    Case YAxesAnalyzeBaseLabel(3)
                        penAnalyze.Color = tbxAnalyzeBaseTemp.BackColor
                        fntBrush.Color = tbxAnalyzeBaseTemp.BackColor
                    Case YAxesAnalyzeBaseLabel(4)
                        penAnalyze.Color = tbxAnalyzeBaseInput_Watts.BackColor
                        fntBrush.Color = tbxAnalyzeBaseInput_Watts.BackColor
                    Case YAxesAnalyzeBaseLabel(5)
                        penAnalyze.Color = tbxAnalyzeBasemAh_HP.BackColor
                        fntBrush.Color = tbxAnalyzeBasemAh_HP.BackColor
                    Case YAxesAnalyzeBaseLabel(6)
                        penAnalyze.Color = tbxAnalyzeBaseMisc.BackColor
                        fntBrush.Color = tbxAnalyzeBaseMisc.BackColor
                    Case Else
                        penAnalyze.Color = Color.Black
                        fntBrush.Color = Color.Black
                End Select
                LineIndicator = 6 - i
            End If

            ' The vertical axis runs from the top margin down to 10 px below the x axis line.
            Passed_Graphics_Object.DrawLine(penAnalyze, AnalyzeGraphOffset(i), AnalyzeGraphOffset(0), AnalyzeGraphOffset(i), Passed_Graphics_Object.VisibleClipBounds.Height - AnalyzeGraphOffset(0) + 10)
            LabelText = YAxesAnalyzeLabelACTUAL(i)
            Passed_Graphics_Object.DrawString(LabelText, fntFont_Bold, fntBrush, AnalyzeGraphOffset(i) - 20, -5 + LineIndicator * 9)

            ' Ten ticks are drawn at 10% to 100% of the axis maximum; zero gets no label. Maxima
            ' above 100 are shown with no decimals, others with one decimal. For example, a max of
            ' 14.2 at j = 5 gives "7.1".
            For j As Integer = 1 To 10
                PercentOfRange = j / 10
                If YAxesAnalyzeMaxACTUAL(i) > 100 Then
                    LabelText = Format(YAxesAnalyzeMaxACTUAL(i) * PercentOfRange, "###")
                Else
                    LabelText = Format(YAxesAnalyzeMaxACTUAL(i) * PercentOfRange, "#0.#")
                End If


                ' The plot height is the clip height minus both margins, and 100% maps to the top
                ' margin. For example, with height 400 and margin 30, j = 10 gives 30 and j = 5
                ' gives 340 * 0.5 + 30 = 200. Assigning the result to an Integer rounds it to the
                ' nearest pixel.
                TickPosition = (Passed_Graphics_Object.VisibleClipBounds.Height - (AnalyzeGraphOffset(0) * 2)) * (1 - PercentOfRange) + AnalyzeGraphOffset(0)
                TickY = TickPosition
                Passed_Graphics_Object.DrawLine(penAnalyze, AnalyzeGraphOffset(i) - 5, TickY, AnalyzeGraphOffset(i) + 5, TickY)
                Passed_Graphics_Object.DrawString(LabelText, fntFont, fntBrush, AnalyzeGraphOffset(i) - 23, TickY)
            Next j

            ' The pen and brush go back to black so the x axis and time labels are drawn in black.
            penAnalyze.Color = Color.Black
            fntBrush.Color = Color.Black

            ' The x axis is drawn only once, on the last axis iteration. If no checkbox is
            ' checked, the loop never runs and neither the y axes nor the x axis appear.
            If i = NumberOfAnalyzeAxes Then
                Passed_Graphics_Object.DrawLine(penAnalyze, AnalyzeGraphOffset(13) - 10, Passed_Graphics_Object.VisibleClipBounds.Height - AnalyzeGraphOffset(0), AnalyzeGraphOffset(14) + 10, Passed_Graphics_Object.VisibleClipBounds.Height - AnalyzeGraphOffset(0))


                ' PercentOfTimeRange runs from 0.9 down to 0. The j = 10 tick falls on slot 13 at
                ' the left end, while the 100% point at the right end gets no tick.
                For j As Integer = 1 To 10
                    PercentOfTimeRange = 1 - j / 10
                    TickMinutes = XAxesAnalyzeMax * PercentOfTimeRange
                    ' The tick value is treated as minutes and shown as hours:minutes:seconds,
                    ' with Int truncating each part. For example, 75.5 minutes gives hours 1,
                    ' minutes (1.2583 - 1) * 60 = 15 and seconds 0.5 * 60 = 30, so "01:15:30".
                    TimeText = Format(Int(TickMinutes / 60), "00") & ":" & Format(Int((TickMinutes / 60 - Int(TickMinutes / 60)) * 60), "00") & ":" & Format(Int((TickMinutes - Int(TickMinutes)) * 60), "00")


                    ' The time value is placed linearly between the x axis ends held in slots 13
                    ' and 14.
                    TickPosition = (AnalyzeGraphOffset(14) - AnalyzeGraphOffset(13)) * PercentOfTimeRange + AnalyzeGraphOffset(13)
                    TickX = TickPosition
                    Passed_Graphics_Object.DrawLine(penAnalyze, TickX, Passed_Graphics_Object.VisibleClipBounds.Height - AnalyzeGraphOffset(0) - 5, TickX, Passed_Graphics_Object.VisibleClipBounds.Height - AnalyzeGraphOffset(0) + 5)
                    Passed_Graphics_Object.DrawString(TimeText, fntFont, fntBrush, TickX, Passed_Graphics_Object.VisibleClipBounds.Height - AnalyzeGraphOffset(0))

                Next
            End If
        Next
        ' Only the objects created in this call are disposed. The shared penAnalyze stays alive
        ' for later draws.
        fntFont.Dispose()
        fntFont_Bold.Dispose()
        fntBrush.Dispose()

    End Sub

#End Region


#End Region

#Region " Custom Subroutines "

    ''' <summary>
    ''' Sets the startup state before the form is shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '============================================================================

        cbxCaptureVolts.Checked = True
        cbxCaptureAmps.Checked = True
        cbxCaptureTemp.Checked = True
        cbxCaptureInputV_Watts.Checked = True
        cbxCapturemAh_HP.Checked = True
        ' The Misc capture series is unchecked, and its checkbox, labels and textbox are hidden.
        cbxCapturemMISC.Checked = False
        cbxCapturemMISC.Visible = False
        lblCaptureMisc.Visible = False
        lblCaptureMiscLabel.Visible = False
        tbxCapturemMISC.Visible = False

        ' Five base analyze series start checked. Base Misc and all compare boxes are not set
        ' here.
        cbxAnalyzeBaseAmps.Checked = True
        cbxAnalyzeBaseInput_Watts.Checked = True
        cbxAnalyzeBasemAh_HP.Checked = True
        cbxAnalyzeBaseTemp.Checked = True
        cbxAnalyzeBaseVolts.Checked = True

        TabControlMain.SelectedIndex = 0

        '============================================================================

        cbxCOMM1.Visible = False
        cbxCOMM2.Visible = False
        cbxCOMM3.Visible = False
        cbxCOMM4.Visible = False

        lblCompletionStatus.Visible = False
        ProgressBarUpdate.Visible = False
        tbxReceived.Visible = False
        btnNext.Visible = False
        btnPrev.Visible = False
        SubtractArray = 8

        ProgressBarCOMPort.Visible = False
        btnCheckCOMPort.Visible = True
        btnCheckCOMPort.Enabled = True
        lblCheckingPorts.Visible = False
        ' Enabling this timer lets the COM port check run after loading finishes instead of
        ' blocking the load.
        tmrCheckPortsOnLoad.Enabled = True

        '============================================================================

        Dim WelcomeFileName As String

        ' The welcome file lies in the program's folder.
        WelcomeFileName = Path.Combine(Application.StartupPath, "emoclew.rtf")

        ' If the file is missing, the message is written into rtbWelcome, but the panel and the
        ' box are hidden, so the message is not shown on this tab.
        If File.Exists(WelcomeFileName) Then
            rtbWelcome.LoadFile(WelcomeFileName)
            pnlWelcome.Visible = True
            rtbWelcome.Visible = True
        Else
            rtbWelcome.Text = "  The File: [" & WelcomeFileName & "] does not exist.     "
            pnlWelcome.Visible = False
            rtbWelcome.Visible = False
        End If

        '============================================================================

    End Sub

    ''' <summary>
    ''' Builds a StatusBar with eight panels and adds it to the form. Each call adds another bar.
    ''' </summary>
    Private Sub CreateStatusBar()
        ' Create and initialize a StatusBar control.
        Dim statusBar1 As New StatusBar

        ' Create the StatusBarPanel objects to display in the StatusBar.
        Dim statusBarPanel1 As New StatusBarPanel()
        Dim statusBarPanel2 As New StatusBarPanel()
        Dim statusBarPanel3 As New StatusBarPanel()
        Dim statusBarPanel4 As New StatusBarPanel()
        Dim statusBarPanel5 As New StatusBarPanel()
        Dim statusBarPanel6 As New StatusBarPanel()
        Dim statusBarPanel7 As New StatusBarPanel()
        Dim statusBarPanel8 As New StatusBarPanel()
        Dim PanelWidth As Integer

        PanelWidth = 50
        ' Initialize statusBarPanel1.
        statusBarPanel1.BorderStyle = StatusBarPanelBorderStyle.Sunken
        statusBarPanel1.Text = "Ready..."
        ' Spring makes this panel take up whatever width the other panels leave.
        statusBarPanel1.AutoSize = StatusBarPanelAutoSize.Spring

        ' Initialize statusBarPanel2.
        statusBarPanel2.BorderStyle = StatusBarPanelBorderStyle.Raised
        ' The time tooltip and the date are captured once, when the bar is built, and are not
        ' refreshed afterwards.
        statusBarPanel2.ToolTipText = System.DateTime.Now.ToShortTimeString()
        statusBarPanel2.Text = System.DateTime.Today.ToLongDateString
        statusBarPanel2.AutoSize = StatusBarPanelAutoSize.Contents

        ' Panels 3 to 8 get a fixed width of 50 px and no text here.
        statusBarPanel3.Width = PanelWidth
        statusBarPanel4.Width = PanelWidth
        statusBarPanel5.Width = PanelWidth
        statusBarPanel6.Width = PanelWidth
        statusBarPanel7.Width = PanelWidth
        statusBarPanel8.Width = PanelWidth

        ' Set ShowPanels to true to display the panels in the status bar.
        statusBar1.ShowPanels = True

        ' Add the status bar panels to the StatusBar using the Add() method.
        statusBar1.Panels.Add(statusBarPanel1)
        statusBar1.Panels.Add(statusBarPanel2)
        statusBar1.Panels.Add(statusBarPanel3)
        statusBar1.Panels.Add(statusBarPanel4)
        statusBar1.Panels.Add(statusBarPanel5)
        statusBar1.Panels.Add(statusBarPanel6)
        statusBar1.Panels.Add(statusBarPanel7)
        statusBar1.Panels.Add(statusBarPanel8)

        ' Add the StatusBar to the Form controls array.
        Controls.Add(statusBar1)

    End Sub

#End Region

#Region " Tab Control "


    ''' <summary>
    ''' Some controls are shown on more than one tab. A WinForms control has only one parent, so the
    ''' handler moves them to the selected tab page. Each Contains check skips the move when the
    ''' control is already on the wrong page or already on the target page.
    ''' </summary>
    Private Sub TabControlMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlMain.SelectedIndexChanged

        Select Case TabControlMain.SelectedIndex

            Case 0 'User Clicked on the Welcome Screen Tab

                ' Returns the welcome pictures to the Welcome tab if the Update tab had taken
                ' them.
                If (tabUpdate.Controls.Contains(pbxWelcomeXtrema) = True) Then
                    tabUpdate.Controls.Remove(pbxWelcomeXtrema)
                    tabWelcome.Controls.Add(pbxWelcomeXtrema)
                End If
                If (tabUpdate.Controls.Contains(pbxWelcomeXtremaText) = True) Then
                    tabUpdate.Controls.Remove(pbxWelcomeXtremaText)
                    tabWelcome.Controls.Add(pbxWelcomeXtremaText)
                End If

            Case 1 'User Clicked on the Configure Communication Tab

                ' The welcome picture and its text are reused on the Update tab.
                If (tabWelcome.Controls.Contains(pbxWelcomeXtrema) = True) Then
                    tabWelcome.Controls.Remove(pbxWelcomeXtrema)
                    tabUpdate.Controls.Add(pbxWelcomeXtrema)
                End If
                If (tabWelcome.Controls.Contains(pbxWelcomeXtremaText) = True) Then
                    tabWelcome.Controls.Remove(pbxWelcomeXtremaText)
                    tabUpdate.Controls.Add(pbxWelcomeXtremaText)
                    ' A newly added control goes to the back of the z-order. Bringing the text to
                    ' the front keeps it above the picture added just before it.
                    pbxWelcomeXtremaText.BringToFront()
                End If

                ' The port configuration panel is moved from the Capture tab and shown here.
                If (tabCapture.Controls.Contains(pnlConfigPorts) = True) Then
                    tabCapture.Controls.Remove(pnlConfigPorts)
                    tabUpdate.Controls.Add(pnlConfigPorts)
                    pnlConfigPorts.Visible = True
                End If
                ' tmpPoint is a shared Point reused to place the panel at a fixed position on this
                ' tab.
                tmpPoint.X = 8
                tmpPoint.Y = 24
                pnlConfigPorts.Location = tmpPoint
                pnlConfigPorts.Visible = True
                ' The Analyze-specific border, the OK button and the request label are hidden, so
                ' the panel appears as a plain port selector.
                pnlAnalyzePortsBorder.Visible = False
                pnlConfigPorts.BackColor = Color.White
                btnOKtoSelectPort.Visible = False
                lblRequestACOMPort.Visible = False

                ' Clearing this flag means switching to this tab does not leave anything waiting
                ' for a port choice.
                WaitForPortSelection = False
            Case 2 'User Clicked on the Capture Tab

                ' The capture graph is redrawn on entry. RefreshPoints is set so that points are
                ' redrawn as well.
                Draw_Capture_Graph(objGraphicsCapture)
                RefreshPoints = True

                ' The port panel goes back to the Capture tab but stays hidden until something
                ' there shows it.
                If (tabUpdate.Controls.Contains(pnlConfigPorts) = True) Then
                    tabUpdate.Controls.Remove(pnlConfigPorts)
                    tabCapture.Controls.Add(pnlConfigPorts)
                    pnlConfigPorts.Visible = False
                    pnlConfigPorts.BringToFront()
                End If

            Case 3 'User Clicked on the Analyze Graph Tab

                ' Rebuilds the analyze graph, and with it the axis layout, from the current
                ' checkbox states.
                Refresh_Analyze_Graph()

                ' The outer analyze panel is placed at a fixed point and raised above the graph
                ' area.
                pnlAnalyzeBoxOuter.Location = New Point(160, 200)
                pnlAnalyzeBoxOuter.BringToFront()

        End Select

    End Sub

#End Region

End Class
