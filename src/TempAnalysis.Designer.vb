Partial Class TempAnalysis
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckApr As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFeb As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJan As System.Windows.Forms.CheckBox
    Friend WithEvents ComputeMonth As System.Windows.Forms.RadioButton
    Friend WithEvents ComputeRange As System.Windows.Forms.RadioButton
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents StdDevButton As System.Windows.Forms.RadioButton
    Friend WithEvents ComputeJulian As System.Windows.Forms.RadioButton
    Friend WithEvents IncludeLeapDays As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
End Class
