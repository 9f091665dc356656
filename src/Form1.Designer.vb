Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbxReceived As System.Windows.Forms.TextBox
    Friend WithEvents tmrCheckPortsOnLoad As System.Windows.Forms.Timer
    Friend WithEvents tmrReadCommPort As System.Windows.Forms.Timer
    Friend WithEvents tbxCaptureVolts As System.Windows.Forms.TextBox
    Friend WithEvents tbxCaptureAmps As System.Windows.Forms.TextBox
    Friend WithEvents tbxCaptureTemp As System.Windows.Forms.TextBox
    Friend WithEvents tbxCaptureInputV_Watts As System.Windows.Forms.TextBox
    Friend WithEvents tbxCapturemAh_HP As System.Windows.Forms.TextBox
    Friend WithEvents tbxCapturemMISC As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptureColorInstructions As System.Windows.Forms.Label
    Friend WithEvents tmrCaptureTimeout As System.Windows.Forms.Timer
    Friend WithEvents tmrCaptureReadCommPort As System.Windows.Forms.Timer
    Friend WithEvents tbxCaptureFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnMelvavikCaptureFile As System.Windows.Forms.Button
    Friend WithEvents tmrProcessCaptureData As System.Windows.Forms.Timer
    Friend WithEvents btnRefreshCaptureGraph As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents cbxCOMM4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCOMM3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCOMM2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCOMM1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents ProgressBarCOMPort As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCheckCOMPort As System.Windows.Forms.Button
    Friend WithEvents lblCheckingPorts As System.Windows.Forms.Label
    Friend WithEvents pbxWelcomeMelvavikText As System.Windows.Forms.PictureBox
    Friend WithEvents pnlConfigPorts As System.Windows.Forms.Panel
    Friend WithEvents pnlAnalyzeConfigCompare As System.Windows.Forms.Panel
    Friend WithEvents tbxAnalyzeCompareMisc As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeComparemAh_HP As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeCompareInput_Watts As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeCompareTemp As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeCompareAmps As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeCompareVolts As System.Windows.Forms.TextBox
    Friend WithEvents cbxAnalyzeCompareMisc As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeCompareMiscmAh_HP As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeCompareInput_Watts As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeCompareTemp As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeCompareAmps As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAnalyzeCompareVolts As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAnalyzeConfigBase As System.Windows.Forms.Panel
    Friend WithEvents tbxAnalyzeBaseMisc As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeBasemAh_HP As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeBaseInput_Watts As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeBaseTemp As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeBaseAmps As System.Windows.Forms.TextBox
    Friend WithEvents tbxAnalyzeBaseVolts As System.Windows.Forms.TextBox

End Class
