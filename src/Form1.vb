' Declares a Windows Forms window whose controls sit on welcome, capture and update tab pages
' inside TabControlMain, together with the private drawing, plotting and buffer state that the
' form's code shares. WithEvents on each control field lets any Sub of Form1 handle that control's
' events through a Handles clause. Every private field starts at its type's default (Nothing, 0,
' False or Point (0,0)) until code assigns it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents pnlCaptureGraph As System.Windows.Forms.Panel
    Friend WithEvents ProgressBarUpdate As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrReadTimeout As System.Windows.Forms.Timer
    Friend WithEvents lblCompletionStatus As System.Windows.Forms.Label
    Friend WithEvents btnLoadMelvavik As System.Windows.Forms.Button
    Friend WithEvents btnMelvavikLoadFile As System.Windows.Forms.Button
    Friend WithEvents tbxFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptureMiscLabel As System.Windows.Forms.Label
    Friend WithEvents lblCapturemAh_HPLabel As System.Windows.Forms.Label
    Friend WithEvents lblCaptureInputV_WattsLabel As System.Windows.Forms.Label
    Friend WithEvents lblCaptureTempLabel As System.Windows.Forms.Label
    Friend WithEvents lblCaptureAmpsLabel As System.Windows.Forms.Label
    Friend WithEvents lblCaptureVoltsLabel As System.Windows.Forms.Label
    Friend WithEvents lblCaptureInstantaneousTitle As System.Windows.Forms.Label
    Friend WithEvents tmrDemoCapture As System.Windows.Forms.Timer
    Friend WithEvents lblCaptureMisc As System.Windows.Forms.Label
    Friend WithEvents lblCapturemAh_HP As System.Windows.Forms.Label
    Friend WithEvents lblCaptureInputV_Watts As System.Windows.Forms.Label
    Friend WithEvents lblCaptureTemp As System.Windows.Forms.Label
    Friend WithEvents lblCaptureAmps As System.Windows.Forms.Label
    Friend WithEvents lblCaptureVolts As System.Windows.Forms.Label
    ''' <summary>
    ''' The six capture check boxes match by name the six value labels above and the six
    ''' Capture...Index fields below: volts, amps, temperature, input volts or watts, mAh or HP, and
    ''' misc.
    ''' </summary>
    Friend WithEvents cbxCapturemMISC As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCapturemAh_HP As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCaptureInputV_Watts As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCaptureTemp As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCaptureAmps As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCaptureVolts As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCaptureConfig As System.Windows.Forms.Panel
    Friend WithEvents pnlCaptureInstant As System.Windows.Forms.Panel
    Friend WithEvents pbxWelcomeMelvavik As System.Windows.Forms.PictureBox
    Friend WithEvents lnkMELVAVIK As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTME As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents mnuAboutNorteZa As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MainMenu is the older menu class; it appears on the window only once it is assigned to the
    ''' form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lnkReadMe As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tabCapture As System.Windows.Forms.TabPage
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tabUpdate As System.Windows.Forms.TabPage
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tabWelcome As System.Windows.Forms.TabPage
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel7 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' A StatusBar shows its StatusBarPanel items only while ShowPanels is True; otherwise it shows
    ''' just its single Text.
    ''' </summary>
    Friend WithEvents SBAnalyze As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel8 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblMouseBasemAhr As System.Windows.Forms.Label
    Friend WithEvents lblMouseComparemAhr As System.Windows.Forms.Label
    Friend WithEvents rtbWelcome As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents pnlAnalyzeBoxOuter As System.Windows.Forms.Panel
    Friend WithEvents pnlAnalyzeBoxInner As System.Windows.Forms.Panel
    Friend WithEvents lblAnalyzePanelMoveable As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Graphics kept in a field stays bound to the surface it was created for, so it has to be
    ''' obtained again if that control's handle is recreated.
    ''' </summary>
    Private objGraphicsCapture As Graphics
    Private tmpPoint As Point
    ''' <summary>
    ''' Point is a value type, so assigning tmpPoint to tmpPointLastPoint copies the coordinates
    ''' rather than sharing one object.
    ''' </summary>
    Private tmpPointLastPoint As Point
    ''' <summary>
    ''' StreamWriter buffers its output, so written text reaches the file only after Flush, Close or
    ''' Dispose.
    ''' </summary>
    Private myCaptureStream As System.IO.StreamWriter
    Private PendingMouseMovePoint As Point
    Private PendingMouseMovePoint1 As Point
    Private PendingMouseMovePoint2 As Point
    Private objGraphicsAnalyze As Graphics
    ''' <summary>
    ''' Each of these plotting points stays at (0,0) until assigned, so a line drawn from one before
    ''' its first assignment starts at the control's top-left corner.
    ''' </summary>
    Private VoltsPoint As Point
    Private InputVoltagePoint As Point
    Private TempPoint As Point
    Private mAPoint As Point
    Private AccumulatedCurrentPoint As Point
    Private WattsPoint As Point
    Private HPPoint As Point
    ''' <summary>
    ''' Unassigned String fields hold Nothing; the &amp; operator treats Nothing as an empty string,
    ''' but calling a member such as Length on it throws NullReferenceException.
    ''' </summary>
    Private ProcessDataBuffer As String
    ''' <summary>
    ''' Plot positions kept as Double; turning one into a Point coordinate with CInt rounds half to
    ''' even (2.5 gives 2, 3.5 gives 4) and throws OverflowException outside the Integer range.
    ''' </summary>
    Private tmpXAxesForPlotting As Double
    Private tmpXAxesForPlottingLastPoint As Double
    Private tmpYAxesForPlotting As Double
    Private tmpYAxesForPlottingLastPoint As Double
    Private tmpPointRatioForPlotting As Double
    Private tmpPointRatioForPlottingLastPoint As Double
    ''' <summary>
    ''' The Base and Compare sets repeat the same X, Y and ratio trio, one for each of two traces.
    ''' </summary>
    Private tmpXAxesForPlottingBase As Double
    Private tmpYAxesForPlottingBase As Double
    Private tmpPointRatioForPlottingBase As Double
    Private tmpPointBase As Point
    Private tmpXAxesForPlottingCompare As Double
    Private tmpYAxesForPlottingCompare As Double
    Private tmpPointRatioForPlottingCompare As Double
    Private tmpPointCompare As Point
    Private CaptureVoltsIndex As Integer
    Private CaptureAmpsIndex As Integer
    Private CaptureTempIndex As Integer
    Private CaptureInputV_WattsIndex As Integer
    Private CapturemAh_HPIndex As Integer
    Private CaptureMISCIndex As Integer
    ''' <summary>
    ''' Base and Compare index sets mirror the six Capture...Index fields, one set for each trace.
    ''' </summary>
    Private AnalyzeVoltsIndexBase As Integer
    Private AnalyzeAmpsIndexBase As Integer
    Private AnalyzeTempIndexBase As Integer
    Private AnalyzeInputV_WattsIndexBase As Integer
    Private AnalyzemAh_HPIndexBase As Integer
    Private AnalyzeMISCIndexBase As Integer
    Private AnalyzeVoltsIndexCompare As Integer
    Private AnalyzeAmpsIndexCompare As Integer
    Private AnalyzeTempIndexCompare As Integer
    Private AnalyzeInputV_WattsIndexCompare As Integer
    Private AnalyzemAh_HPIndexCompare As Integer
    Private AnalyzeMISCIndexCompare As Integer
    Private Analyze_Cursor As Point
    Private DebugOutputBuffer As String
    Private FileReadBuffer As String
    ''' <summary>
    ''' False until assigned, so any output guarded by this flag stays off by default.
    ''' </summary>
    Private DebugOn As Boolean
    Private WaitForRead As Boolean
    ''' <summary>
    ''' All three counters start at 0.
    ''' </summary>
    Private ArrayPointer As Integer
    Private MaxArray As Integer
    Private SubtractArray As Integer
    ''' <summary>
    ''' The COM port numbers shown in cbxCOMM1 to cbxCOMM4; 0 where a box is unused.
    ''' </summary>
    Private PortNumber1 As Integer
    Private PortNumber2 As Integer
    Private PortNumber3 As Integer
    Private PortNumber4 As Integer
#End Region

End Class
