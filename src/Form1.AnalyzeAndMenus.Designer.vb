Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbxAnalyzeBaseMisc As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeBasemAh_HP As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeBaseInput_Watts As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeBaseTemp As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeBaseAmps As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeBaseVolts As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAnalyzeGraph As System.Windows.Forms.Panel
    Friend WithEvents tabAnalyze As System.Windows.Forms.TabPage
    Friend WithEvents cbxAnalyzeCompareGraphs As System.Windows.Forms.CheckBox
    Friend WithEvents tbxAnalyzeBaseFileName As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeCompareFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnAnalyzeBase As System.Windows.Forms.Button
    Friend WithEvents btnAnalyzeCompare As System.Windows.Forms.Button
    Friend WithEvents btnOKtoSelectPort As System.Windows.Forms.Button
    Friend WithEvents lblRequestACOMPort As System.Windows.Forms.Label
    Friend WithEvents lblCaptureRunTimeData As System.Windows.Forms.Label
    Friend WithEvents lblCaptureRunTimeDataLabel As System.Windows.Forms.Label
    Friend WithEvents btnAnalyxeBaseSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnAnalyxeBaseDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnAnalyxeCompareSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnAnalyxeCompareDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents pnlAnalyzePortsBorder As System.Windows.Forms.Panel
    Friend WithEvents pnlAnalyzeGraphMouseClick As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMouseBaseVolts As System.Windows.Forms.Label
    Friend WithEvents lblMouseBaseAmps As System.Windows.Forms.Label
    Friend WithEvents lblMouseBaseTemp As System.Windows.Forms.Label
    Friend WithEvents lblMouseBaseInput_Watts As System.Windows.Forms.Label
    Friend WithEvents lblMouseBasemAh_HP As System.Windows.Forms.Label
    Friend WithEvents lblMouseCompareVolts As System.Windows.Forms.Label
    Friend WithEvents lblMouseCompareAmps As System.Windows.Forms.Label
    Friend WithEvents lblMouseCompareTemp As System.Windows.Forms.Label
    Friend WithEvents lblMouseComparemAh_HP As System.Windows.Forms.Label
    Friend WithEvents lblMouseCompareInput_Watts As System.Windows.Forms.Label
    Friend WithEvents lblMouseTitle As System.Windows.Forms.Label
    Friend WithEvents lblMouseBaseTitle As System.Windows.Forms.Label
    Friend WithEvents lblMouseCompareTitle As System.Windows.Forms.Label
    Friend WithEvents PrintMelvavikDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents PrintMelvavikDocumentCapture As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintMelvavikDocumentAnalyze As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem

End Class
