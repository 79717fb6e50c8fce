Partial Class DailyMean
    Inherits System.Windows.Forms.Form

    Friend WithEvents HistoricalInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Column3 As System.Windows.Forms.TextBox
    Friend WithEvents Column2 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.TextBox
    Friend WithEvents ColumnEntry_Label As System.Windows.Forms.Label
    Friend WithEvents HistDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HistDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents HistoricalDegC As System.Windows.Forms.RadioButton
    Friend WithEvents HistoricalDegF As System.Windows.Forms.RadioButton
    Friend WithEvents HistoricalUnits_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HistoricalLocation_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalBrowse As System.Windows.Forms.Button
    Friend WithEvents TempFormatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TempFormatPanel As System.Windows.Forms.Panel
    Friend WithEvents MinMax As System.Windows.Forms.RadioButton
    Friend WithEvents HourlyThree As System.Windows.Forms.RadioButton
    Friend WithEvents HourlyTwo As System.Windows.Forms.RadioButton
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents TopHourCorrection As System.Windows.Forms.TextBox
    Friend WithEvents TopHourCorrection_Label As System.Windows.Forms.Label
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider

    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker

End Class
