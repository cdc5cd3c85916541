Partial Class frmEditRule
    Inherits System.Windows.Forms.Form

    Public WithEvents txtPortfolioSettingsPassword As System.Windows.Forms.TextBox
    Public WithEvents lblPortfolioSettingsPassword As System.Windows.Forms.Label
    Public WithEvents lblPortfolioSettingsPDFPortfolioLayout As System.Windows.Forms.Label
    Public WithEvents txtPortfolioSettingsPDFPortfolioFileName As System.Windows.Forms.TextBox
    Public WithEvents lblPortfolioSettingsPDFPortfolioFilename As System.Windows.Forms.Label
End Class
