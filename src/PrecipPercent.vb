''' <summary>
''' Form that compares a historical monthly precipitation file with a modern normal file. Both are
''' tab-delimited, with year in column 1 and month (1 to 12) in column 2. The precipitation column
''' and the first data row are entered as 1-based numbers. The work runs on BackgroundRun, and one
''' output file is written per run.
''' </summary>
Public Class PrecipPercent

    ''' <summary>
    ''' The file paths come only from the Browse dialogs, because the text boxes that show them are
    ''' read-only.
    ''' </summary>
    Dim PrecipPercent_Input As String
    Dim PrecipPercent_ModernInput As String
    Dim PrecipPercent_Output As String
    ''' <summary>
    ''' Row and column values hold the last text that CInt parsed; a box whose text fails to parse
    ''' leaves the previous value here.
    ''' </summary>
    Dim PrecipPercent_RowStart As Integer
    Dim PrecipPercent_HistPrecipColumn As Integer
    Dim PrecipPercent_ModRowStart As Integer
    Dim PrecipPercent_ModPrecipColumn As Integer
    ''' <summary>
    ''' The Integer fields from here down are 0/1 flags copied from the controls. DoWork reads these
    ''' flags instead of touching the controls from the worker thread.
    ''' </summary>
    Dim PrecipPercent_Percentiles As Integer
    Dim PrecipPercent_PercentNormal As Integer
    Dim PrecipPercent_ComputeMonth As Integer
    Dim PrecipPercent_ComputeRange As Integer
    ''' <summary>
    ''' Month flags are set by each check box's CheckedChanged handler. A box never toggled keeps
    ''' the default of 0.
    ''' </summary>
    Dim PrecipPercent_CheckJan As Integer
    Dim PrecipPercent_CheckFeb As Integer
    Dim PrecipPercent_CheckMar As Integer
    Dim PrecipPercent_CheckApr As Integer
    Dim PrecipPercent_CheckMay As Integer
    Dim PrecipPercent_CheckJun As Integer
    Dim PrecipPercent_CheckJul As Integer
    Dim PrecipPercent_CheckAug As Integer
    Dim PrecipPercent_CheckSep As Integer
    Dim PrecipPercent_CheckOct As Integer
    Dim PrecipPercent_CheckNov As Integer
    Dim PrecipPercent_CheckDec As Integer
    ''' <summary>
    ''' Month selections store the combo box index. Index 0 is the placeholder item, so 1 to 12 line
    ''' up with the month numbers in the data files.
    ''' </summary>
    Dim PrecipPercent_StartMonth As Integer
    Dim PrecipPercent_EndMonth As Integer
    Dim PrecipPercent_Header As String
    ''' <summary>
    ''' Set to 1 by any Catch block in DoWork and read by RunWorkerCompleted to pick the status
    ''' text. Run_Click resets it to 0 before each run.
    ''' </summary>
    Dim PrecipPercent_Exception As Integer

    ''' <summary>
    ''' Paints a diagonal gradient from white at the top-left to slate gray at the bottom-right. The
    ''' group boxes and labels use a transparent back color, so this gradient shows behind them.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        'Paint a gradient background
        Dim GradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(GradientBrush, Me.ClientRectangle)
        GradientBrush.Dispose()

    End Sub

#Region "Load and Form Items"

    ''' <summary>
    ''' Setting both indices to 0 shows the placeholder text and fires SelectedIndexChanged, which
    ''' puts 0 in the stored start and end months.
    ''' </summary>
    Private Sub PrecipPercent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        StartMonth.SelectedIndex = 0
        EndMonth.SelectedIndex = 0
        ' The designer sets the form's help keyword to a topic; the file that holds that topic is
        ' only assigned here at load.
        SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

#End Region


#Region "File Operations"

    ''' <summary>
    ''' Clears the error on the output box as well, since Run_Click raises the "input and output
    ''' cannot be the same" error there when this path matches it.
    ''' </summary>
    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click

        EntryError.SetError(HistoricalFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim openDialog As New OpenFileDialog
        openDialog.Title = "Select Historical Input File"
        openDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If HistoricalFileLocation.Text <> "" Then
            openDialog.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipPercent_Input)
        End If

        If openDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrecipPercent_Input = openDialog.FileName
            HistoricalFileLocation.Text = PrecipPercent_Input
            ' Moving the caret to the end scrolls the read-only box so the file name at the end of
            ' a long path stays visible.
            HistoricalFileLocation.SelectionStart = HistoricalFileLocation.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' Each edit revalidates. An empty box is allowed while typing; Run_Click rejects it. CInt also
    ''' accepts decimals and rounds them, so "3.6" is stored as 4.
    ''' </summary>
    Private Sub HistDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistDataRowStart.TextChanged

        EntryError.SetError(HistDataRowStart, "")

        If HistDataRowStart.Text <> "" Then
            Try
                PrecipPercent_RowStart = CInt(HistDataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(HistDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The entered column is 1-based; DoWork subtracts 1 to index the split row.
    ''' </summary>
    Private Sub HistPrecipColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistPrecipColumn.TextChanged

        EntryError.SetError(HistPrecipColumn, "")

        If HistPrecipColumn.Text <> "" Then
            Try
                PrecipPercent_HistPrecipColumn = CInt(HistPrecipColumn.Text)
            Catch ex As Exception
                EntryError.SetError(HistPrecipColumn, "Numerical values are the only valid characters.")
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clears the output error for the same reason as the historical Browse button.
    ''' </summary>
    Private Sub ModernSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModernSelect_Button.Click

        EntryError.SetError(ModernFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim openDialog As New OpenFileDialog
        openDialog.Title = "Select Modern Input File"
        openDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If ModernFileLocation.Text <> "" Then
            openDialog.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipPercent_ModernInput)
        End If

        If openDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrecipPercent_ModernInput = openDialog.FileName
            ModernFileLocation.Text = PrecipPercent_ModernInput
            ModernFileLocation.SelectionStart = ModernFileLocation.Text.Length
        End If

    End Sub

    Private Sub ModDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModDataRowStart.TextChanged

        EntryError.SetError(ModDataRowStart, "")

        If ModDataRowStart.Text <> "" Then
            Try
                PrecipPercent_ModRowStart = CInt(ModDataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(ModDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub ModPrecipColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModPrecipColumn.TextChanged

        EntryError.SetError(ModPrecipColumn, "")

        If ModPrecipColumn.Text <> "" Then
            Try
                PrecipPercent_ModPrecipColumn = CInt(ModPrecipColumn.Text)
            Catch ex As Exception
                EntryError.SetError(ModPrecipColumn, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

#End Region


#Region "Computation Information"

    ''' <summary>
    ''' ComputeMonth and ComputeRange share the ComputationType panel, so checking one unchecks the
    ''' other. This handler and ComputeRange_CheckedChanged each enable only the inputs for the
    ''' chosen mode.
    ''' </summary>
    Private Sub ComputeMonth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComputeMonth.CheckedChanged

        Select Case ComputeMonth.Checked
            Case True
                CheckJan.Enabled = True
                CheckFeb.Enabled = True
                CheckMar.Enabled = True
                CheckApr.Enabled = True
                CheckMay.Enabled = True
                CheckJun.Enabled = True
                CheckJul.Enabled = True
                CheckAug.Enabled = True
                CheckSep.Enabled = True
                CheckOct.Enabled = True
                CheckNov.Enabled = True
                CheckDec.Enabled = True
            Case False
                CheckJan.Enabled = False
                CheckFeb.Enabled = False
                CheckMar.Enabled = False
                CheckApr.Enabled = False
                CheckMay.Enabled = False
                CheckJun.Enabled = False
                CheckJul.Enabled = False
                CheckAug.Enabled = False
                CheckSep.Enabled = False
                CheckOct.Enabled = False
                CheckNov.Enabled = False
                CheckDec.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Every month handler clears the error on CheckJun, because Run_Click places the single "no
    ''' month selected" error on that box no matter which month is missing.
    ''' </summary>
    Private Sub CheckJan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckJan.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckJan.Checked = True Then
            PrecipPercent_CheckJan = 1
        Else
            PrecipPercent_CheckJan = 0
        End If

    End Sub

    Private Sub CheckFeb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckFeb.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckFeb.Checked = True Then
            PrecipPercent_CheckFeb = 1
        Else
            PrecipPercent_CheckFeb = 0
        End If

    End Sub

    Private Sub CheckMar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckMar.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckMar.Checked = True Then
            PrecipPercent_CheckMar = 1
        Else
            PrecipPercent_CheckMar = 0
        End If

    End Sub

    Private Sub CheckApr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckApr.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckApr.Checked = True Then
            PrecipPercent_CheckApr = 1
        Else
            PrecipPercent_CheckApr = 0
        End If

    End Sub

    Private Sub CheckMay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckMay.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckMay.Checked = True Then
            PrecipPercent_CheckMay = 1
        Else
            PrecipPercent_CheckMay = 0
        End If

    End Sub

    Private Sub CheckJun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckJun.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckJun.Checked = True Then
            PrecipPercent_CheckJun = 1
        Else
            PrecipPercent_CheckJun = 0
        End If

    End Sub

    Private Sub CheckJul_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckJul.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckJul.Checked = True Then
            PrecipPercent_CheckJul = 1
        Else
            PrecipPercent_CheckJul = 0
        End If

    End Sub

    Private Sub CheckAug_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckAug.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckAug.Checked = True Then
            PrecipPercent_CheckAug = 1
        Else
            PrecipPercent_CheckAug = 0
        End If

    End Sub

    Private Sub CheckSep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckSep.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckSep.Checked = True Then
            PrecipPercent_CheckSep = 1
        Else
            PrecipPercent_CheckSep = 0
        End If

    End Sub

    Private Sub CheckOct_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckOct.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckOct.Checked = True Then
            PrecipPercent_CheckOct = 1
        Else
            PrecipPercent_CheckOct = 0
        End If

    End Sub

    Private Sub CheckNov_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckNov.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckNov.Checked = True Then
            PrecipPercent_CheckNov = 1
        Else
            PrecipPercent_CheckNov = 0
        End If

    End Sub

    Private Sub CheckDec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckDec.CheckedChanged

        EntryError.SetError(CheckJun, "")

        If CheckDec.Checked = True Then
            PrecipPercent_CheckDec = 1
        Else
            PrecipPercent_CheckDec = 0
        End If

    End Sub


    ''' <summary>
    ''' The range combo boxes start disabled in the designer and only become usable while
    ''' ComputeRange is checked.
    ''' </summary>
    Private Sub ComputeRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComputeRange.CheckedChanged

        Select Case ComputeRange.Checked
            Case True
                StartMonth.Enabled = True
                EndMonth.Enabled = True
            Case False
                StartMonth.Enabled = False
                EndMonth.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Changing either month clears the errors on both boxes, because Run_Click can place the "same
    ''' month" error on EndMonth after a change to StartMonth.
    ''' </summary>
    Private Sub StartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonth.SelectedIndexChanged

        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")

        PrecipPercent_StartMonth = StartMonth.SelectedIndex

    End Sub

    Private Sub EndMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonth.SelectedIndexChanged

        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")

        PrecipPercent_EndMonth = EndMonth.SelectedIndex

    End Sub

#End Region


#Region "Output"

    ''' <summary>
    ''' The dialog's result is only stored on OK; cancelling keeps the previous output path.
    ''' </summary>
    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        EntryError.SetError(OutputFileLocation, "")

        Dim fileSave As New SaveFileDialog
        fileSave.Title = "Select Location and Enter Name for Output File"
        fileSave.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If OutputFileLocation.Text <> "" Then
            fileSave.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipPercent_Output)
        End If

        If fileSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrecipPercent_Output = fileSave.FileName
            OutputFileLocation.Text = PrecipPercent_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If

    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        EntryError.SetError(HeaderInfo, "")

        PrecipPercent_Header = HeaderInfo.Text

    End Sub

#End Region


#Region "Run the Program"

    ''' <summary>
    ''' Validates the inputs in a fixed order and stops at the first failure, showing one error icon
    ''' at a time. Earlier icons are cleared by the handlers of the fields they sit on, not here.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Run.Click

        If PrecipPercent_Input = "" Then
            EntryError.SetError(HistoricalFileLocation, "Input historical dataset missing.")
            Exit Sub
        End If

        ' Checks the text rather than the stored integer, because the integer keeps its old value
        ' after the box is cleared.
        If HistDataRowStart.Text = "" Then
            EntryError.SetError(HistDataRowStart, "Required historical data information missing.")
            Exit Sub
        End If

        If HistPrecipColumn.Text = "" Then
            EntryError.SetError(HistPrecipColumn, "Required historical data information missing.")
            Exit Sub
        End If

        If PrecipPercent_ModernInput = "" Then
            EntryError.SetError(ModernFileLocation, "Input modern dataset missing.")
            Exit Sub
        End If

        If ModDataRowStart.Text = "" Then
            EntryError.SetError(ModDataRowStart, "Required modern data information missing.")
            Exit Sub
        End If

        If ModPrecipColumn.Text = "" Then
            EntryError.SetError(ModPrecipColumn, "Required modern data information missing.")
            Exit Sub
        End If

        If ComputeMonth.Checked = True Then
            If CheckJan.Checked = False And CheckFeb.Checked = False And CheckMar.Checked = False And CheckApr.Checked = False And CheckMay.Checked = False And CheckJun.Checked = False And CheckJul.Checked = False And CheckAug.Checked = False And CheckSep.Checked = False And CheckOct.Checked = False And CheckNov.Checked = False And CheckDec.Checked = False Then
                EntryError.SetError(CheckJun, "Required month(s) not selected.")
                Exit Sub
            End If
        End If

        If ComputeRange.Checked = True Then
            If StartMonth.SelectedIndex = 0 Then
                EntryError.SetError(StartMonth, "Required start month not selected.")
                Exit Sub
            End If
            If EndMonth.SelectedIndex = 0 Then
                EntryError.SetError(EndMonth, "Required end month not selected.")
                Exit Sub
            End If
            ' Equal start and end months would give a MonthCount of 0 in DoWork, which matches
            ' neither the positive nor the negative case there.
            If StartMonth.SelectedIndex = EndMonth.SelectedIndex Then
                EntryError.SetError(EndMonth, "Start and end months cannot be the same.")
                Exit Sub
            End If
        End If

        If PrecipPercent_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If

        ' Writing over an input would truncate it: FileOpen in Output mode opens the output file
        ' before either input is read.
        If PrecipPercent_Output = PrecipPercent_Input Or PrecipPercent_Output = PrecipPercent_ModernInput Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        For Each NumberBox As Control In New Control() {HistDataRowStart, HistPrecipColumn, ModDataRowStart, ModPrecipColumn}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' Disabling Run keeps RunWorkerAsync from being called again while the worker is busy,
        ' which would throw. RunWorkerCompleted enables it again.
        Run.Enabled = False
        Status_Label.Text = "Status:  Running..."
        PrecipPercent_Exception = 0

        'Assures that the Percentiles button is enabled into the command line
        If PercentilesButton.Checked = True Then
            ' The two radio buttons share ComputeGroup, so exactly one of these two flags is 1 and
            ' exactly one column header line is written.
            PrecipPercent_Percentiles = 1
        Else
            PrecipPercent_Percentiles = 0
        End If

        'Assures that the Percent of Normal button is enabled into the command line
        If PercentofNormalButton.Checked = True Then
            PrecipPercent_PercentNormal = 1
        Else
            PrecipPercent_PercentNormal = 0
        End If

        If ComputeMonth.Checked = True Then
            PrecipPercent_ComputeMonth = 1
        Else
            PrecipPercent_ComputeMonth = 0
        End If

        If ComputeRange.Checked = True Then
            PrecipPercent_ComputeRange = 1
        Else
            PrecipPercent_ComputeRange = 0
        End If

        ' Returns at once; DoWork runs on a thread-pool thread, and ProgressChanged and
        ' RunWorkerCompleted come back on the UI thread.
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Writes the user header, a blank line and a column header. It then counts the rows of both
    ''' files for the progress bar and rewinds them. In month mode, each historical row is ranked
    ''' against the modern values for the same month. In range mode, month windows are summed and
    ''' ranked against the modern window sums.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        ' File number 1 stays open for the whole run; every exit path must call FileClose(1) so
        ' the next run can open the same number again.
        FileOpen(1, PrecipPercent_Output, OpenMode.Output)

        'Print the header information
        PrintLine(1, PrecipPercent_Header)
        PrintLine(1, "")

        Dim ModernRecordCode As String
        Dim ModernRecord() As String
        Dim ModernPercent As Double

        Dim HistoricalRecordCode As String
        Dim HistoricalRecord() As String
        Dim HistoricalData As Double

        Dim RecordYear As Integer
        Dim RecordMonth As Integer

        Dim ReadCount As Integer

        Dim ModernRecordCount As Integer
        Dim HistoricalRecordCount As Integer
        Dim TotalRecordsToRead As Integer

        Dim ModMonth1Count As Integer
        Dim ModMonth2Count As Integer
        Dim ModMonth3Count As Integer
        Dim ModMonth4Count As Integer
        Dim ModMonth5Count As Integer
        Dim ModMonth6Count As Integer
        Dim ModMonth7Count As Integer
        Dim ModMonth8Count As Integer
        Dim ModMonth9Count As Integer
        Dim ModMonth10Count As Integer
        Dim ModMonth11Count As Integer
        Dim ModMonth12Count As Integer

        Dim ModMonth1Array() As Double
        Dim ModMonth2Array() As Double
        Dim ModMonth3Array() As Double
        Dim ModMonth4Array() As Double
        Dim ModMonth5Array() As Double
        Dim ModMonth6Array() As Double
        Dim ModMonth7Array() As Double
        Dim ModMonth8Array() As Double
        Dim ModMonth9Array() As Double
        Dim ModMonth10Array() As Double
        Dim ModMonth11Array() As Double
        Dim ModMonth12Array() As Double

        Dim SavedMonthSum As Double
        Dim Exceedance As Double
        Dim Percent As Double

        Dim MonthCount As Integer

        Dim ModernPercentArray() As Double
        Dim ModernPercentCount As Integer
        Dim ModernPercentSum As Integer
        Dim ModernComputeStart As Integer
        Dim ComputationStart As Integer

        Dim ik As Integer
        Dim im As Integer

        'If the Percentiles radio button is selected, be sure the header is correct
        If PrecipPercent_Percentiles = 1 Then
            ' Month mode writes Year, Month, Value rows; range mode writes Year, Value rows. The
            ' header must match the mode.
            If PrecipPercent_ComputeMonth = 1 Then
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Percentile")
            Else
                PrintLine(1, "Year" & vbTab & "Percentile")
            End If
        End If

        'If the Percent of Normal Button is selected, be sure the header is correct
        If PrecipPercent_PercentNormal = 1 Then
            If PrecipPercent_ComputeMonth = 1 Then
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Percent of Normal")
            Else
                PrintLine(1, "Year" & vbTab & "Percent of Normal")
            End If
        End If

        ' ModernSourceFile reads the historical input file and ModernInputFile reads the modern
        ' normal file. Every historical read below uses ModernSourceFile.
        Dim ModernSourceFile As IO.StreamReader = Nothing
        Dim ModernInputFile As IO.StreamReader
        Try
            ModernSourceFile = New IO.StreamReader(PrecipPercent_Input)
            ModernInputFile = New IO.StreamReader(PrecipPercent_ModernInput)
        Catch
            If ModernSourceFile IsNot Nothing Then ModernSourceFile.Close()
            FileClose(1)
            Throw
        End Try

        ReadCount = 0
        HistoricalRecordCount = 0
        ModernRecordCount = 0
        TotalRecordsToRead = 0

        ' First pass only counts lines, to size the progress denominator; the record contents are
        ' discarded.
        Do While ModernSourceFile.Peek <> -1
            HistoricalRecordCode = ModernSourceFile.ReadLine
            HistoricalRecordCount = HistoricalRecordCount + 1
        Loop
        Do While ModernInputFile.Peek <> -1
            ModernRecordCode = ModernInputFile.ReadLine
            ModernRecordCount = ModernRecordCount + 1
        Loop

        'Reset to the top of the modern dataset
        ModernSourceFile.DiscardBufferedData()
        ModernSourceFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        ModernInputFile.DiscardBufferedData()
        ModernInputFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)

        'Read to the row of the starting location of the historical datasetIf the specified starting row is greater than 1, then we must read to that point
        If PrecipPercent_RowStart <> 1 Then
            ' With a start row of 3 this loop runs for i = 0 and 1, skipping rows 1 and 2, and the
            ' count drops by 2.
            For i As Integer = 0 To PrecipPercent_RowStart - 2
                HistoricalRecordCode = ModernSourceFile.ReadLine
            Next
            HistoricalRecordCount = HistoricalRecordCount - (PrecipPercent_RowStart - 1)
        End If

        'Read to the row of the starting location of the modern datasetIf the specified starting row is greater than 1, then we must read to that point
        If PrecipPercent_ModRowStart <> 1 Then
            For j As Integer = 0 To PrecipPercent_ModRowStart - 2
                ModernRecordCode = ModernInputFile.ReadLine
            Next
            ModernRecordCount = ModernRecordCount - (PrecipPercent_ModRowStart - 1)
        End If

        ' Example: 120 historical rows starting at row 3 give 118, and 40 modern rows starting at
        ' row 2 give 39, so the total is 157.
        TotalRecordsToRead = HistoricalRecordCount + ModernRecordCount

        ' Each file is read one row past its start row here. The two reads count toward ReadCount,
        ' and the loops below begin at the row after. Every later line read adds 1, so ReadCount
        ' reaches exactly TotalRecordsToRead on the last line.
        HistoricalRecordCode = ModernSourceFile.ReadLine
        ReadCount = ReadCount + 1
        ModernRecordCode = ModernInputFile.ReadLine
        ReadCount = ReadCount + 1

        'If the compute by month button is selected, read the entire modern dataset (placing into an array)
        If PrecipPercent_ComputeMonth = 1 Then

            'Initialize arrays
            ReDim ModMonth1Array(0)
            ReDim ModMonth2Array(0)
            ReDim ModMonth3Array(0)
            ReDim ModMonth4Array(0)
            ReDim ModMonth5Array(0)
            ReDim ModMonth6Array(0)
            ReDim ModMonth7Array(0)
            ReDim ModMonth8Array(0)
            ReDim ModMonth9Array(0)
            ReDim ModMonth10Array(0)
            ReDim ModMonth11Array(0)
            ReDim ModMonth12Array(0)

            'Initialize counters
            ModMonth1Count = 0
            ModMonth2Count = 0
            ModMonth3Count = 0
            ModMonth4Count = 0
            ModMonth5Count = 0
            ModMonth6Count = 0
            ModMonth7Count = 0
            ModMonth8Count = 0
            ModMonth9Count = 0
            ModMonth10Count = 0
            ModMonth11Count = 0
            ModMonth12Count = 0

            'If the dataset is less than 12 months long, it is possible that the last few monthly values will not be
            'assigned to an array.  Reading of the entire dataset ends at the last lower row.  This solves that problem.
            Try
                Do While ModernInputFile.Peek <> -1
                    ModernRecordCode = ModernInputFile.ReadLine()
                    ModernRecord = ModernRecordCode.Split(vbTab)
                    ' Year and month are always columns 1 and 2. CInt throws on text, such as a
                    ' header row, and that lands in the Catch below.
                    RecordYear = CInt(ModernRecord(0))
                    RecordMonth = CInt(ModernRecord(1))

                    'Begin assigning the modern values to the monthly arrays for easier processing
                    If CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1)) <> -99 Then
                        ' Each month array is kept one element longer than its count. The value
                        ' goes in at index Count, then the array grows. The last slot is always
                        ' unused, which is why the later loops stop at Count - 1.
                        Select Case RecordMonth
                            Case Is = 1

                                'Assign the first months data to the correct array
                                ModMonth1Array(ModMonth1Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth1Count = ModMonth1Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth1Array(ModMonth1Count)
                            Case Is = 2

                                'Assign the second months data to the correct array
                                ModMonth2Array(ModMonth2Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth2Count = ModMonth2Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth2Array(ModMonth2Count)
                            Case Is = 3

                                'Assign the third months data to the correct array
                                ModMonth3Array(ModMonth3Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth3Count = ModMonth3Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth3Array(ModMonth3Count)
                            Case Is = 4

                                'Assign the fourth months data to the correct array
                                ModMonth4Array(ModMonth4Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth4Count = ModMonth4Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth4Array(ModMonth4Count)
                            Case Is = 5

                                'Assign the fifth months data to the correct array
                                ModMonth5Array(ModMonth5Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth5Count = ModMonth5Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth5Array(ModMonth5Count)
                            Case Is = 6

                                'Assign the sixth months data to the correct array
                                ModMonth6Array(ModMonth6Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth6Count = ModMonth6Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth6Array(ModMonth6Count)
                            Case Is = 7

                                'Assign the seventh months data to the correct array
                                ModMonth7Array(ModMonth7Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth7Count = ModMonth7Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth7Array(ModMonth7Count)
                            Case Is = 8

                                'Assign the eighth months data to the correct array
                                ModMonth8Array(ModMonth8Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth8Count = ModMonth8Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth8Array(ModMonth8Count)
                            Case Is = 9

                                'Assign the ninth months data to the correct array
                                ModMonth9Array(ModMonth9Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth9Count = ModMonth9Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth9Array(ModMonth9Count)
                            Case Is = 10

                                'Assign the tenth months data to the correct array
                                ModMonth10Array(ModMonth10Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth10Count = ModMonth10Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth10Array(ModMonth10Count)
                            Case Is = 11

                                'Assign the eleventh months data to the correct array
                                ModMonth11Array(ModMonth11Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth11Count = ModMonth11Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth11Array(ModMonth11Count)
                            Case Is = 12

                                'Assign the twelfth months data to the correct array
                                ModMonth12Array(ModMonth12Count) = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                                'Increase the month's record counter by one
                                ModMonth12Count = ModMonth12Count + 1

                                'Redefine the array
                                ReDim Preserve ModMonth12Array(ModMonth12Count)
                        End Select
                    End If

                    ' Progress covers both files. Example: after 79 of 157 rows, CInt(50.3)
                    ' reports 50.
                    ReadCount = ReadCount + 1

                    'Update the progress bar with what percentage of the file has been read
                    im = CInt(ReadCount / TotalRecordsToRead * 100)
                    BackgroundRun.ReportProgress(im)

                Loop
            Catch ex As Exception
                ' RecordYear stays 0 until a year parses in this loop, so 0 means the failure came
                ' before any data row, most likely at a header row.
                If RecordYear <> 0 Then
                    MsgBox("Error reading the modern data file at or near the following Year/Month:  " & RecordYear & "/" & RecordMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                Else
                    MsgBox("Error reading the modern data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                End If
                ' All three files are closed and the flag is set before leaving, so
                ' RunWorkerCompleted reports a failure and handle 1 is free for the next run.
                ModernSourceFile.Close()
                ModernInputFile.Close()
                FileClose(1)
                PrecipPercent_Exception = 1
                Exit Sub
            End Try

            'Read the historical dataset
            Try
                ' Each historical row produces exactly one output row, whatever its month. A row
                ' of an unchecked month gets -99.
                Do While ModernSourceFile.Peek <> -1
                    HistoricalRecordCode = ModernSourceFile.ReadLine()
                    HistoricalRecord = HistoricalRecordCode.Split(vbTab)
                    RecordYear = CInt(HistoricalRecord(0))
                    RecordMonth = CInt(HistoricalRecord(1))
                    ' The value is parsed before the month check, so a bad value in an unchecked
                    ' month still stops the run.
                    HistoricalData = CDbl(HistoricalRecord(PrecipPercent_HistPrecipColumn - 1))
                    Percent = -99

                    'Only process data if the data month is January and the button in the command line is selected
                    If RecordMonth = 1 And PrecipPercent_CheckJan = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                ' Counts modern values strictly greater than the historical value.
                                ' Ties count as not exceeding, so an equal value raises the
                                ' percentile.
                                For ik = 0 To ModMonth1Count - 1

                                    If ModMonth1Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If

                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth1Count - Exceedance) / ModMonth1Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            ' Percent of normal is the historical value divided by the mean of the
                            ' modern values for that month, times 100. Example: modern 2, 4 and 6
                            ' give a sum of 12 and a mean of 4, so a historical 5 gives 125.
                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth1Count - 1
                                    Exceedance = Exceedance + ModMonth1Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth1Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is February and the button in the command line is selected
                    If RecordMonth = 2 And PrecipPercent_CheckFeb = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                ' Percentile example: 10 modern February values with 3 above the
                                ' historical value give (10 - 3) / 10 * 100 = 70. With no modern
                                ' February values the result is 0/0, which is NaN for a Double and
                                ' is written as such.
                                For ik = 0 To ModMonth2Count - 1
                                    If ModMonth2Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth2Count - Exceedance) / ModMonth2Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            ' If the modern mean is zero, the Double division gives Infinity or
                            ' NaN instead of throwing.
                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth2Count - 1
                                    Exceedance = Exceedance + ModMonth2Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth2Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is March and the button in the command line is selected
                    If RecordMonth = 3 And PrecipPercent_CheckMar = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth3Count - 1
                                    If ModMonth3Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth3Count - Exceedance) / ModMonth3Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth3Count - 1
                                    Exceedance = Exceedance + ModMonth3Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth3Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is April and the button in the command line is selected
                    If RecordMonth = 4 And PrecipPercent_CheckApr = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth4Count - 1
                                    If ModMonth4Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth4Count - Exceedance) / ModMonth4Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth4Count - 1
                                    Exceedance = Exceedance + ModMonth4Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth4Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is May and the button in the command line is selected
                    If RecordMonth = 5 And PrecipPercent_CheckMay = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth5Count - 1
                                    If ModMonth5Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth5Count - Exceedance) / ModMonth5Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth5Count - 1
                                    Exceedance = Exceedance + ModMonth5Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth5Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is June and the button in the command line is selected
                    If RecordMonth = 6 And PrecipPercent_CheckJun = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth6Count - 1
                                    If ModMonth6Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth6Count - Exceedance) / ModMonth6Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth6Count - 1
                                    Exceedance = Exceedance + ModMonth6Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth6Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is July and the button in the command line is selected
                    If RecordMonth = 7 And PrecipPercent_CheckJul = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth7Count - 1
                                    If ModMonth7Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth7Count - Exceedance) / ModMonth7Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth7Count - 1
                                    Exceedance = Exceedance + ModMonth7Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth7Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is August and the button in the command line is selected
                    If RecordMonth = 8 And PrecipPercent_CheckAug = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth8Count - 1
                                    If ModMonth8Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth8Count - Exceedance) / ModMonth8Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth8Count - 1
                                    Exceedance = Exceedance + ModMonth8Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth8Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is September and the button in the command line is selected
                    If RecordMonth = 9 And PrecipPercent_CheckSep = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth9Count - 1
                                    If ModMonth9Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth9Count - Exceedance) / ModMonth9Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth9Count - 1
                                    Exceedance = Exceedance + ModMonth9Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth9Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is October and the button in the command line is selected
                    If RecordMonth = 10 And PrecipPercent_CheckOct = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth10Count - 1
                                    If ModMonth10Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth10Count - Exceedance) / ModMonth10Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth10Count - 1
                                    Exceedance = Exceedance + ModMonth10Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth10Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is November and the button in the command line is selected
                    If RecordMonth = 11 And PrecipPercent_CheckNov = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth11Count - 1
                                    If ModMonth11Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth11Count - Exceedance) / ModMonth11Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth11Count - 1
                                    Exceedance = Exceedance + ModMonth11Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth11Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    'Only process data if the data month is Decemeber and the button in the command line is selected
                    If RecordMonth = 12 And PrecipPercent_CheckDec = 1 Then

                        'If the historical data is missing, do not calculate a value for the modern record
                        If HistoricalData <> -99 Then

                            'Only process based on given computation directions if the appropriate button is selected in the command line
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                For ik = 0 To ModMonth12Count - 1
                                    If ModMonth12Array(ik) > HistoricalData Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModMonth12Count - Exceedance) / ModMonth12Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                For ik = 0 To ModMonth12Count - 1
                                    Exceedance = Exceedance + ModMonth12Array(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = HistoricalData / (Exceedance / ModMonth12Count) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                            End If

                        End If

                    End If

                    ' A missing historical value is carried to the output as -99 instead of a
                    ' computed value.
                    If HistoricalData <> -99 Then
                        PrintLine(1, RecordYear & vbTab & RecordMonth & vbTab & Percent)
                    Else
                        PrintLine(1, RecordYear & vbTab & RecordMonth & vbTab & "-99")
                    End If

                    ' Counted once per historical row so the bar ends at 100 after the last line.
                    ReadCount = ReadCount + 1

                    'Update the progress bar with what percentage of the file has been read
                    im = CInt(ReadCount / TotalRecordsToRead * 100)
                    BackgroundRun.ReportProgress(im)

                Loop
            Catch ex As Exception
                If RecordYear <> 0 Then
                    MsgBox("Error reading the historical data file at or near the following Year/Month:  " & RecordYear & "/" & RecordMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                Else
                    MsgBox("Error reading the historical data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                End If
                ModernSourceFile.Close()
                ModernInputFile.Close()
                FileClose(1)
                PrecipPercent_Exception = 1
                Exit Sub
            End Try

        End If

        ' Range mode treats each run of months from StartMonth to EndMonth as one window. A window
        ' is summed and kept only if none of its months is -99.
        If PrecipPercent_ComputeRange = 1 Then

            'Initialize arrays
            ReDim ModernPercentArray(0)

            'Initialize counters
            ModernComputeStart = 0
            ' ModernPercentCount is a 0/1 flag here, not a count: 1 means the current window has
            ' missing data or began before the file did. ModernPercentSum is the number of window
            ' sums stored so far.
            ModernPercentCount = 0
            ModernPercentSum = 0
            ComputationStart = 0

            'Read through the modern dataset, placing the desired months into an array
            Try
                Do While ModernInputFile.Peek <> -1
                    ModernRecordCode = ModernInputFile.ReadLine()
                    ModernRecord = ModernRecordCode.Split(vbTab)
                    RecordYear = CInt(ModernRecord(0))
                    RecordMonth = CInt(ModernRecord(1))
                    ModernPercent = CDbl(ModernRecord(PrecipPercent_ModPrecipColumn - 1))

                    'If the user selected start and end months, then check to see if the start month is after the end month
                    If ComputationStart = 0 Then

                        ComputationStart = 1
                        ' A positive MonthCount is a window inside one calendar year, for example
                        ' March to June. A negative MonthCount crosses the year end, for example
                        ' October to March.
                        MonthCount = PrecipPercent_EndMonth - PrecipPercent_StartMonth

                        Select Case MonthCount

                            Case Is > 0
                                If RecordMonth > PrecipPercent_StartMonth And RecordMonth <= PrecipPercent_EndMonth Then
                                    ModernComputeStart = 1
                                    ModernPercentCount = 1
                                End If

                            Case Is < 0
                                ' Example: start 10, end 3, first row in month 12. Since 12 > 10,
                                ' the first window is partial and is flagged.
                                If RecordMonth > PrecipPercent_StartMonth And RecordMonth <= 12 Then
                                    ModernComputeStart = 1
                                    ModernPercentCount = 1
                                End If
                                If RecordMonth >= 1 And RecordMonth <= PrecipPercent_EndMonth Then
                                    ModernComputeStart = 1
                                    ModernPercentCount = 1
                                End If
                        End Select
                    End If

                    'Only start summing and placing into an array once the given months have been hit
                    If RecordMonth = PrecipPercent_StartMonth Then
                        ModernComputeStart = 1
                        SavedMonthSum = 0
                    End If

                    'If between the start and end months, then sum it up if it is not equal to -99
                    If ModernComputeStart = 1 Then
                        If ModernPercent <> -99 Then
                            SavedMonthSum = SavedMonthSum + ModernPercent
                        Else
                            ModernPercentCount = 1
                        End If
                    End If

                    'Once the end month is read, then place the saved normals into an array for processing
                    If RecordMonth = PrecipPercent_EndMonth Then

                        'Reset end of computation label; the end month's value was summed above
                        ModernComputeStart = 0

                        'Make sure that there are no missing data
                        If ModernPercentCount <> 1 Then

                            'Place the sum of the values into the correct mean array location
                            ModernPercentArray(ModernPercentSum) = SavedMonthSum

                            'Increase the overall record counter
                            ModernPercentSum = ModernPercentSum + 1

                            'Redefine the array
                            ReDim Preserve ModernPercentArray(ModernPercentSum)
                        Else

                            'Reset the counter
                            ModernPercentCount = 0

                        End If
                    End If

                    ReadCount = ReadCount + 1

                    'Update the progress bar with what percentage of the file has been read
                    im = CInt(ReadCount / TotalRecordsToRead * 100)
                    BackgroundRun.ReportProgress(im)
                Loop

                'Reset counters
                ModernComputeStart = 0
                ModernPercentCount = 0
            Catch ex As Exception
                If RecordYear <> 0 Then
                    MsgBox("Error reading the modern data file at or near the following Year/Month:  " & RecordYear & "/" & RecordMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                Else
                    MsgBox("Error reading the modern data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                End If
                ModernSourceFile.Close()
                ModernInputFile.Close()
                FileClose(1)
                PrecipPercent_Exception = 1
                Exit Sub
            End Try

            ' Resetting this makes the first-row partial-window check run again for the historical
            ' file.
            ComputationStart = 0

            'Read the historical dataset
            Try
                Do While ModernSourceFile.Peek <> -1
                    HistoricalRecordCode = ModernSourceFile.ReadLine()
                    HistoricalRecord = HistoricalRecordCode.Split(vbTab)
                    RecordYear = CInt(HistoricalRecord(0))
                    RecordMonth = CInt(HistoricalRecord(1))
                    ' From here the historical pass repeats the window logic of the modern pass,
                    ' so a historical window lines up with the modern windows it is compared
                    ' against.
                    HistoricalData = CDbl(HistoricalRecord(PrecipPercent_HistPrecipColumn - 1))

                    'If the user selected start and end months, then check to see if the start month is after the end month
                    If ComputationStart = 0 Then

                        ComputationStart = 1
                        MonthCount = PrecipPercent_EndMonth - PrecipPercent_StartMonth

                        Select Case MonthCount

                            Case Is > 0
                                If RecordMonth > PrecipPercent_StartMonth And RecordMonth <= PrecipPercent_EndMonth Then
                                    ModernComputeStart = 1
                                    ModernPercentCount = 1
                                End If

                            Case Is < 0
                                If RecordMonth > PrecipPercent_StartMonth And RecordMonth <= 12 Then
                                    ModernComputeStart = 1
                                    ModernPercentCount = 1
                                End If
                                If RecordMonth >= 1 And RecordMonth <= PrecipPercent_EndMonth Then
                                    ModernComputeStart = 1
                                    ModernPercentCount = 1
                                End If
                        End Select
                    End If

                    'Only start summing and placing into an array once the given months have been hit
                    If RecordMonth = PrecipPercent_StartMonth Then
                        ModernComputeStart = 1
                        SavedMonthSum = 0
                    End If

                    'If between the start and end months, then sum it up if it is not equal to -99
                    If ModernComputeStart = 1 Then
                        If HistoricalData <> -99 Then
                            SavedMonthSum = SavedMonthSum + HistoricalData
                        Else
                            ModernPercentCount = 1
                        End If
                    End If

                    'Print the historical computation when the end month is hit
                    If RecordMonth = PrecipPercent_EndMonth Then

                        'Reset end of computation label; the end month's value was summed above
                        ModernComputeStart = 0

                        ' A complete historical window gets a value; a flagged one is printed as
                        ' -99 under the year of its end month.
                        If ModernPercentCount <> 1 Then

                            'Make the computations for percentiles and percents of normal
                            If PrecipPercent_Percentiles = 1 Then

                                'Counter to determine the exceedance level
                                Exceedance = 0

                                ' Ranks the historical window sum against the stored modern window
                                ' sums. Example: 5 modern sums with 1 above gives (5 - 1) / 5 *
                                ' 100 = 80. With no stored sums the result is NaN.
                                For ik = 0 To ModernPercentSum - 1
                                    If ModernPercentArray(ik) > SavedMonthSum Then
                                        Exceedance = Exceedance + 1
                                    End If
                                Next

                                'Equation for determining exceedance percentile
                                Percent = ((ModernPercentSum - Exceedance) / ModernPercentSum) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                                PrintLine(1, RecordYear & vbTab & Percent)

                            End If

                            If PrecipPercent_PercentNormal = 1 Then

                                'Accumulator to determine the sum of the dataset
                                Exceedance = 0

                                ' The normal here is the mean of the modern window sums. Example:
                                ' sums of 10, 20 and 30 give a mean of 20, so a historical sum of
                                ' 25 gives 125.
                                For ik = 0 To ModernPercentSum - 1
                                    Exceedance = Exceedance + ModernPercentArray(ik)
                                Next

                                'Compute the percent of normal precipitation
                                Percent = SavedMonthSum / (Exceedance / ModernPercentSum) * 100

                                'Round the percent to two decimal places
                                Percent = Math.Round(Percent, 2)

                                PrintLine(1, RecordYear & vbTab & Percent)

                            End If
                        Else
                            PrintLine(1, RecordYear & vbTab & "-99")
                            ' Reset so a single missing month marks only its own window.
                            ModernPercentCount = 0

                        End If
                    End If

                    ReadCount = ReadCount + 1

                    'Update the progress bar with what percentage of the file has been read
                    im = CInt(ReadCount / TotalRecordsToRead * 100)
                    BackgroundRun.ReportProgress(im)

                Loop
            Catch ex As Exception
                If RecordYear <> 0 Then
                    MsgBox("Error reading the historical data file at or near the following Year/Month:  " & RecordYear & "/" & RecordMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                Else
                    MsgBox("Error reading the historical data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Percentages")
                End If
                ModernSourceFile.Close()
                ModernInputFile.Close()
                FileClose(1)
                PrecipPercent_Exception = 1
                Exit Sub
            End Try

            'Print missing data line if historical file ends with data for a non-flagged month
            If ModernComputeStart = 1 Then
                ' Steps forward month by month, wrapping December to January of the next year,
                ' until the end month. Example: end month 3 and a last row of 11/2000 step through
                ' 12/2000, 1/2001 and 2/2001 to 3/2001, so the row is labeled 2001.
                Do
                    If RecordMonth = 12 Then
                        RecordMonth = 1
                        RecordYear = RecordYear + 1
                    Else
                        RecordMonth = RecordMonth + 1
                    End If
                    If RecordMonth = PrecipPercent_EndMonth Then Exit Do
                Loop
                ' Print writes no line terminator, so this row ends the file without a trailing
                ' newline.
                Print(1, RecordYear & vbTab & "-99")
            End If

        End If

        ModernSourceFile.Close()
        ModernInputFile.Close()
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The value stays within the bar's default range of 0 to 100 because
    ''' ReadCount never exceeds TotalRecordsToRead.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        'Update the progress bar
        ProgressBar.Value = e.ProgressPercentage

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns, including the early returns from the Catch
    ''' blocks, which set PrecipPercent_Exception to 1 first.
    ''' </summary>
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        If e.Error IsNot Nothing Then PrecipPercent_Exception = 1
        Select Case PrecipPercent_Exception
            Case Is = 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case Is = 1
                Status_Label.Text = "Status:  Run Failed"
        End Select

        Run.Enabled = True
        ' Resetting the bar after each run lets the next run start visibly from zero.
        ProgressBar.Value = 0

    End Sub

#End Region


    Private Sub PrecipPercent_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        PrecipPercentDisp = 0

    End Sub

End Class
