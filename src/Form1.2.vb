Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Managed components are released only when disposing is True. On the finalizer path they are
    ''' skipped and only the base class runs.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs last so the form's own handle is released after its components.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lnkZENVARO As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkXTREMA As System.Windows.Forms.LinkLabel
    Friend WithEvents pbxWelcomeXtrema As System.Windows.Forms.PictureBox
    Friend WithEvents pbxWelcomeXtremaText As System.Windows.Forms.PictureBox
    Friend WithEvents btnXtremaCaptureFile As System.Windows.Forms.Button
    Friend WithEvents btnXtremaLoadFile As System.Windows.Forms.Button
    Friend WithEvents btnLoadXtrema As System.Windows.Forms.Button

#End Region

    ' Program entry point.
    <System.STAThread()> _
    Public Shared Sub Main()

        ' Run blocks until this form closes, and closing it ends the program.
        System.Windows.Forms.Application.Run(New Form1())

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim FormHeight As Integer = 620
    Dim FormWidth As Integer = 808

    Dim penCapture As Pen = New Pen(Color.Black, 2)

    Dim CaptureGraphOffset() As Integer = {50, 50, 50, 50, 50, 50, 50, 99, 99}  'A Graphing offset for each parameters page top, page bottom, paramter top, parameter bottom

    'Scale information
    Dim YAxesCaptureMax() As Integer = {0, 1, 2, 3, 4, 5, 6}
    ''' <summary>
    ''' Index 0 is a placeholder, so the real parameters sit at 1 to 6 and line up with the values
    ''' in YAxesCaptureMax.
    ''' </summary>
    Dim YAxesCaptureLabel() As String = {"NOT USED", "Volts", "Amps", "Temp", "Input/Watts", "mAh/HP", "MISC"}
    Dim XAxesCaptureMax As Integer = 1  'A certain point index max for Point index  'Note this can be changed based on time scale selection later
    ''' <summary>
    ''' Each entry lines up by index with YAxesCaptureLabelACTUAL. For example, index 2 is Amps with
    ''' a scale top of 1000. Index 0 pairs with "NOT USED", so its 15 does not name a parameter.
    ''' </summary>
    Dim YAxesCaptureMaxACTUAL() As Integer = {15, 15, 1000, 110, 15, 1500, 15}
    Dim YAxesCaptureLabelACTUAL() As String = {"NOT USED", "Volts", "Amps", "Temp", "Input/Watts", "mAh/HP", "MISC"}
    Dim NumberOfCaptureAxes As Integer = 5
    Dim CaptureTimeoutWait As Boolean = True   'a control variable for working caputre parms

    'Raw message to be processed from the Xtrema
    Dim ReceiveBytes(80000) As Byte 'This array holds are raw data as recieved from the RS-232 com port. I set the array to a max of 80,000 since I think we will never accumulate that many bytes
    ''' <summary>
    ''' ReceiveBytes is declared with an upper bound of 80000, so it holds 80,001 bytes at indices 0
    ''' to 80000. This counter must stay at or below 80000 before each write, or the write throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim ReceiveBytesCounter As Integer = 0  ' pretty straightforward I reset after every Labeled point (Point summary is -1) or point data
    ''' <summary>
    ''' A single dialog instance is held by the form for every save rather than being created per
    ''' save.
    ''' </summary>
    Dim mySaveFileDialog As SaveFileDialog = New SaveFileDialog()

    Dim CaptureLabelConfig As Boolean = False   'Gets set when View Capture Label Config is hit
    Dim RefreshPoints As Boolean = False  'arrays have just been changed due to resetting and port connection

    Dim FileHasBeenSelected As Boolean = False 'Holds was either Load from file or View Captured file was selected this control that Compare Point is available

    Dim CaptureInProgress As Boolean = False   'The function uses this to determine if the user selected reset (Get Configurationh) captured set, End Capture, or Cancel Capture
    Dim WaitForPortSelection As Boolean = False 'Pending  port selection after user hits Load from file or View captured point
    Dim PendingPanelMove As Boolean = False    'Pending Start Capture confirmation, 

    'Analyze Variables and Dimensions
    Dim penAnalyze As Pen = New Pen(Color.Black, 2)

    ''' <summary>
    ''' This holds 15 entries against 9 in CaptureGraphOffset, so an index valid here can be out of
    ''' range there.
    ''' </summary>
    Dim AnalyzeGraphOffset() As Integer = {60, 50, 50, 50, 50, 50, 50, 50, 50, 50, 50, 50, 50, 99, 99}  'A Graphing offset for each parameters page top, page bottom, paramter top, parameter bottom
    Dim YAxesAnalyzeBaseMax() As Integer = {0, 1, 2, 3, 4, 5, 6}    'Was YAxesAnalyzeBaseMax
    Dim YAxesAnalyzeBaseLabel() As String = {"NOT USED", "Volts", "Amps", "Temp", "Input/Watts", "mAh/HP", "MISC"}  'Was YAxesAnalzeBaseLabel
    Dim YAxesAnalyzeCompareMax() As Integer = {0, 1, 2, 3, 4, 5, 6} 'Was YAxesAnalyzeSCompareMax
    Dim YAxesAnalyzeCompareLabel() As String = {"NOT USED", "Volts", "Amps", "Temp", "Input/Watts", "mAh/HP", "MISC"}    ' Was YAxesAnalyzeCompareLabel
    Dim XAxesAnalyzeMax As Integer = 1 '  'A certian point index max for Point index  'Note this can be changed based on time scale selection later
    Dim tmpXAxesAnalyzeMax As Integer = 1
    Dim tmpXAxesAnalyzeBaseMax As Integer = 1
    Dim tmpXAxesAnalyzeCompareMax As Integer = 1
    Dim YAxesAnalyzeMaxACTUAL() As Integer = {15, 15, 1000, 110, 15, 1500, 15, 15, 1000, 110, 15, 1500} 'Was YAxesAnalyzeMax
    ''' <summary>
    ''' Entries 7 to 12 repeat the names in entries 1 to 6 in the same order, so adding 6 to an
    ''' index gives the same parameter in the second block. For example, 2 (Amps) plus 6 is 8
    ''' (Amps).
    ''' </summary>
    Dim YAxesAnalyzeLabelACTUAL() As String = {"NOT USED", "Volts", "Amps", "Temp", "Input/Watts", "mAh/HP", "MISC", "Volts", "Amps", "Temp", "Input/Watts", "mAh/HP", "MISC"}  'Was YAxesAnalyzeLabel
    Dim NumberOfAnalyzeAxes As Integer = 5  'This is just the master number of axes in assigment at the legacy fuction
    Dim NumberOfAnalyzeBaseAxes As Integer = 5  'This is just the master number of Base axes used not to be confused with the master axes in assigment at the legacy fuction
    Dim NumberOfAnalyzeCompareAxes As Integer = 5  'This is just the master number of Compare axes used in assigment at the legacy fuction
    Dim AnalyzeTimeoutWait As Boolean = True   'a control variable for working analyze parms
    Dim PointIndexToArrayBase As Double = 0  'This is the base analyze would could be a different format or from no file vs a file
    Dim AnalyzeBaseLabelConfig As Boolean = False  'Is set when user requests to Configure analyze labels
    ''' <summary>
    ''' Each Base array begins with one placeholder element at index 0, so its Length is 1, not 0,
    ''' before any point is loaded.
    ''' </summary>
    Dim CorWBase() As String = {" "}
    Dim VoltsBase() As Double = {0}
    Dim LabelBase() As String = {" "}
    Dim InputVoltageBase() As Double = {0}
    Dim TempBase() As Double = {0}
    Dim TempCharBase() As String = {"F"}
    Dim mABase() As Double = {0}
    Dim AccumulatedCurrentBase() As Double = {0}
    Dim HoursBase() As Integer = {0}
    Dim MinutesBase() As Integer = {0}
    Dim SecondsBase() As Integer = {0}    'This is to collect the time the the Xtrema was last reset
    Dim Label2Base() As String = {" "}
    Dim WattsBase() As Double = {0}
    Dim HPBase() As Double = {0}
    Dim Label3Base() As String = {" "}
    Dim WattHoursBase() As Double = {0}
    Dim PointIndexToArrayCompare As Double = 0  'This is the base analyze would could be a different format or from no file vs a file
    Dim AnalyzeCompareLabelConfig As Boolean = False  'Is set when user requests to Configure analyze labels
    ''' <summary>
    ''' Each Compare array has the same layout as its Base counterpart, and each also starts with a
    ''' single placeholder element.
    ''' </summary>
    Dim CorWCompare() As String = {" "}
    Dim VoltsCompare() As Double = {0}
    Dim LabelCompare() As String = {" "}
    Dim InputVoltageCompare() As Double = {0}
    Dim TempCompare() As Double = {0}
    Dim TempCharCompare() As String = {"F"}
    Dim mACompare() As Double = {0}
    Dim AccumulatedCurrentCompare() As Double = {0}
    Dim HoursCompare() As Integer = {0}
    Dim MinutesCompare() As Integer = {0}
    Dim SecondsCompare() As Integer = {0}    'This is to collect the time the the Xtrema was last reset
    Dim Label2Compare() As String = {" "}
    Dim WattsCompare() As Double = {0}
    Dim HPCompare() As Double = {0}
    Dim Label3Compare() As String = {" "}
    Dim WattHoursCompare() As Double = {0}

    'Variables for Raw data processing (From the serial port)
    Dim RecieveRawData() As Byte = {1}   'Once we have pointer we extract this out of raw data into the array below
    Dim ReceiveRawDataCounter As Double = 0 'as new data comes in we need to add it to what we already have
    ''' <summary>
    ''' The parsing pointer starts at 1, not 0.
    ''' </summary>
    Dim RawParsingPointer As Double = 1
    ''' <summary>
    ''' These pointers are Doubles. When one is used as an array index, VB converts it to Integer
    ''' with banker's rounding, so 2.5 selects index 2 and 3.5 selects index 4. Keep them whole
    ''' numbers.
    ''' </summary>
    Dim PointIndexToArray As Double = 0
    Dim CorW() As String = {" "}   'This is just for Charging or discharing this is for the end user not the program.
    ''' <summary>
    ''' The live arrays also start with one placeholder element each, so code that counts points
    ''' cannot rely on Length being 0 when empty.
    ''' </summary>
    Dim Volts() As Double = {0}
    Dim Label() As String = {" "}
    Dim InputVoltage() As Double = {0}
    Dim Temp() As Double = {0}
    ''' <summary>
    ''' The default "F" is what a point shows until a reading sets another unit character.
    ''' </summary>
    Dim TempChar() As String = {"F"}   'I use this char to control what we display on screen
    Dim mA() As Double = {0}
    Dim AccumulatedCurrent() As Double = {0}
    Dim Hours() As Integer = {0}
    Dim Minutes() As Integer = {0}
    Dim Seconds() As Integer = {0}    'This is to collect the time the the Xtrema was last reset
    Dim Label2() As String = {" "}
    Dim Watts() As Double = {0}
    Dim HP() As Double = {0}
    Dim Label3() As String = {" "}
    Dim Watt_Hours() As Double = {0}

    'Analyze Cursor Variables and Parameters
    Dim Analyze_Cursor_Drawn As Boolean = False   'This is set to true when it is necessary to erase the previous cursor array area from the analyze parameter inquiry boxes
    ''' <summary>
    ''' Width 1 keeps the cursor thinner than the width 2 graph pens it is drawn over.
    ''' </summary>
    Dim Analyze_Cursor_Pen As New Pen(Color.Black, 1)

    'Varaibles and Sub for serial port data collection 
    Dim m_CommPort As New Rs232
    ''' <summary>
    ''' Bounds of 257 and 2 give 258 rows by 3 columns, since VB bounds are inclusive.
    ''' </summary>
    Dim FoundPorts(257, 2) As String

    'used to detect presence of my timer in am event handling to teminate that event handling loop
    Dim IntmrCaptureReadCommPort As Boolean = False

End Class
