Partial Class FormSpecTSA
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRange As System.Windows.Forms.Button
    Friend WithEvents txtRangeto As System.Windows.Forms.TextBox
    Friend WithEvents txtRangefrom As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents txtNumberData As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtSinusFehlerPeriod As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSinusMCLoop As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmdStopSinusMC As System.Windows.Forms.Button
    Friend WithEvents cmdRunSinusMC As System.Windows.Forms.Button
    Friend WithEvents txtSinusFehlerGamma As System.Windows.Forms.TextBox
    Friend WithEvents txtSinusFehlerT0 As System.Windows.Forms.TextBox
    Friend WithEvents txtSinusFehlerAmplitude As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtBinaryFehlerGamma As System.Windows.Forms.TextBox
    Friend WithEvents txtBinaryFehlerT0 As System.Windows.Forms.TextBox
    Friend WithEvents txtBinaryFehlerOmega As System.Windows.Forms.TextBox
    Friend WithEvents txtBinaryFehlerE As System.Windows.Forms.TextBox
    Friend WithEvents txtBinaryFehlerAmplitude As System.Windows.Forms.TextBox
    Friend WithEvents txtBinaryFehlerPeriod As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBinaryMCLoop As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmdStopBinaryMC As System.Windows.Forms.Button
    Friend WithEvents cmdRunBinaryMC As System.Windows.Forms.Button
End Class
