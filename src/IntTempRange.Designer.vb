Partial Class IntTempRange
    Inherits System.Windows.Forms.Form

    Friend WithEvents HistoricalSelect_Button As System.Windows.Forms.Button
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents TopHourCorrection As System.Windows.Forms.TextBox
    Friend WithEvents TopHourCorrection_Label As System.Windows.Forms.Label
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
End Class
