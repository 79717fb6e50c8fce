Imports System.Math
Imports System.IO
Imports ZedGraph

Partial Public Class ReconstructTemp
    Inherits System.Windows.Forms.Form

    'OnPaint and Load are for the form and its components
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base call raises the Paint event first, so the gradient is filled over anything
        ' drawn there.
        MyBase.OnPaint(e)
        'This function creates the color gradient for the background of the form
        With Me
            ' The gradient runs from the top-left to the bottom-right corner of the client area,
            ' so it is recalculated from the current size on every repaint.
            Using myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(.ClientSize.Width, .ClientSize.Height), Color.White, Color.LightSlateGray)
                e.Graphics.FillRectangle(myBrush, .ClientRectangle)
            End Using
        End With
    End Sub

    ''' <summary>
    ''' Help is wired at load time, so SyriZaUG must already hold the guide location when the form
    ''' opens.
    ''' </summary>
    Private Sub ReconstructTemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Assigns the SyriZa User Guide html file to the on-line help button
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    'Input Reconstruction data file, Select Open File Dialog and sets the file location text box
    Private Sub ReconstructionSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReconstructionSelect_Button.Click
        Dim ReconstructionSelect As New OpenFileDialog  'New OpenFileDialog

        ' Choosing a new input also clears the output error, since that error can refer to the
        ' input selection.
        EntryError.SetError(ReconstructionFileLocation, "") 'Clears any error message
        EntryError.SetError(OutputFileLocation, "") 'Clears any error message

        'Open File Dialog parameters
        With ReconstructionSelect
            .Title = "Select Station Data for Reconstruction"   'Open File Dialog Box Title
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"   'Filter for type of file that can be selected
            If Not ReconstructionFileLocation.Text = "" Then
                ' The stored value is the full file path from the last OK, not only its folder. It
                ' is reused only while the text box still holds something.
                .InitialDirectory = Path.GetDirectoryName(ReconstructTemp_ReconstructionInput) 'If there is a file location in the text box than it will be the initial directory
            End If
        End With

        'Displays the file selected in the open dialog in the file location text box
        'Also sets the initial directory point when re-opened to the last directory
        If ReconstructionSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The stored path and the text box change only on OK; cancelling keeps the previous
            ' file.
            ReconstructTemp_ReconstructionInput = ReconstructionSelect.FileName 'Sets path name to the reconstruction data file
            ReconstructionFileLocation.Text = ReconstructTemp_ReconstructionInput 'Shows the path in the TextBox
            ' Moving the caret to the end scrolls a long path so the file name stays visible.
            ReconstructionFileLocation.SelectionStart = ReconstructionFileLocation.Text.Length()    'Enables all of the file path to be visible in text box when entire path is not visible
        End If
    End Sub

    'The Reconstructiopn datafile starts on the row indicated by the user in this box
    'Unlike any of the other ZALVEBEX-Tools datafiles it is not required to start the header with a symbol (i.e. #).
    Private Sub ReconstructionDataRowStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReconstructionDataRowStart.TextChanged
        ' The error is cleared on every keystroke so that a corrected entry removes the icon. On
        ' failed input, the stored row start keeps its last valid value.
        EntryError.SetError(ReconstructionDataRowStart, "")
        Dim DataRowCheck As Exception

        ' Empty text leaves the stored value untouched rather than resetting it.
        If Not ReconstructionDataRowStart.Text = "" Then
            Try
                'If the text in the text box is nonnummerical than the string is kept where it is originally
                ReconstructTemp_ReconstructionRowStart = CInt(ReconstructionDataRowStart.Text)
            Catch DataRowCheck
                EntryError.SetError(ReconstructionDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'The total number of stations within the provided data file
    Private Sub ReconstructionStations_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReconstructionStations.TextChanged
        EntryError.SetError(ReconstructionStations, "")
        Dim StationsCheck As Exception

        If Not ReconstructionStations.Text = "" Then
            Try
                'If the text in the text box is nonnummerical than the string is kept where it is originally
                ReconstructTemp_ReconstructionStations = CInt(ReconstructionStations.Text)
            Catch StationsCheck
                EntryError.SetError(ReconstructionStations, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Input Screening data file, Select Open File Dialog and sets the file location text box
    Private Sub ScreeningSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreeningSelect_Button.Click
        Dim ScreeningSelect As New OpenFileDialog   'New OpenFileDialog

        ' The output error is cleared here as well as the screening error, for the same reason as
        ' with the reconstruction input.
        EntryError.SetError(ScreeningFileLocation, "")  'Clears any error message
        EntryError.SetError(OutputFileLocation, "") 'Clears any error message

        'Open File Dialog parameters
        With ScreeningSelect
            .Title = "Select Station Data for Inter-Station Screening"   'Open File Dialog Box Title
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"   'Filter for type of file that can be selected
            If Not ScreeningFileLocation.Text = "" Then
                .InitialDirectory = Path.GetDirectoryName(ReconstructTemp_ScreeningInput) 'If there is a file location in the text box than it will be the initial directory
            End If
        End With

        'Displays the file selected in the open dialog in the file location text box
        'Also sets the initial directory point when re-opened to the last directory
        If ScreeningSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
            ReconstructTemp_ScreeningInput = ScreeningSelect.FileName 'Sets path name to the screening data file
            ScreeningFileLocation.Text = ReconstructTemp_ScreeningInput 'Shows the path in the TextBox
            ScreeningFileLocation.SelectionStart = ScreeningFileLocation.Text.Length() 'Enables all of the file path to be visible in text box when entire path is not visible
        End If
    End Sub

    'The Screening datafile starts on the row indicated by the user in this box.
    'Unlike any of the other ZALVEBEX-Tools datafiles it is not required to start the header with a symbol (i.e. #).
    Private Sub ScreeningDataRowStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScreeningDataRowStart.TextChanged
        EntryError.SetError(ScreeningDataRowStart, "")
        Dim DataRowCheck As Exception

        If Not ScreeningDataRowStart.Text = "" Then
            Try
                'If the text in the text box is nonnummerical than the string is kept where it is originally
                ReconstructTemp_ScreeningRowStart = CInt(ScreeningDataRowStart.Text)
            Catch DataRowCheck
                EntryError.SetError(ScreeningDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'The total number of stations within the provided data file
    Private Sub ScreeningStations_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScreeningStations.TextChanged
        EntryError.SetError(ScreeningStations, "")
        Dim StationsCheck As Exception

        If Not ScreeningStations.Text = "" Then
            Try
                'If the text in the text box is nonnumerical than the string is kept where it is originally
                ReconstructTemp_ScreeningStations = CInt(ScreeningStations.Text)
            Catch StationsCheck
                EntryError.SetError(ScreeningStations, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Output file location, Select Save File Dialog and sets the file location text box
    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        Dim FileOutputPath As New SaveFileDialog    'New SaveFileDialog

        EntryError.SetError(OutputFileLocation, "")     'Clears any error message

        'Save File Dialog parameters
        With FileOutputPath
            .Title = "Select Location and Enter Name for Output File"   'Save File Dialog Box Title
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"   'Filter for type of file that can be selected
            If Not OutputFileLocation.Text = "" Then
                .InitialDirectory = Path.GetDirectoryName(ReconstructTemp_Output)    'If there is a file location in the text box than it will be the initial directory
            End If
        End With

        'Displays the file selected in the save dialog in the file location text box
        'Also sets the initial directory point when re-opened to the last directory
        If FileOutputPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The stored output path is updated only on OK, and the file itself is not created
            ' here.
            ReconstructTemp_Output = FileOutputPath.FileName     'Sets path name to the output file
            OutputFileLocation.Text = ReconstructTemp_Output     'Shows the path in the TextBox
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length()    'Enables all of the file path to be visible in text box when entire path is not visible
        End If
    End Sub

    'Output file header value
    Private Sub HeaderInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")     'Clears any error message

        ' Any text, including an empty string, is stored on every change without checks.
        ReconstructTemp_Header = HeaderInfo.Text    'Sets the value
    End Sub

#Region "Residuals Table"
    'Clears any error message on the residuals list
    Private Sub ResidualsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResidualsList.SelectedIndexChanged
        ' Any change of selection in the residual list removes an error set on the list.
        EntryError.SetError(ResidualsList, "")
    End Sub

    'Creates the residuals list for the forward reconstruction
    Private Sub Forward_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Forward.CheckedChanged
        ' CheckedChanged also fires when the button is unchecked, so the list is only rebuilt on
        ' the checked transition.
        If Forward.Checked = True Then
            ' Clearing first keeps re-selecting Forward from adding the same rows twice.
            ResidualsList.Items.Clear()
            Using residualsFile As New StreamReader(ReconstructTemp_ResidualsSet1)
            Dim residualsLine As String
            Dim residualsTab() As String
            ' Peek returns -1 only at end of file, so blank lines are still read and added.
            While residualsFile.Peek() <> -1
                residualsLine = residualsFile.ReadLine()
                residualsTab = residualsLine.Split(vbTab)
                ' Each line must hold at least six tab-separated fields; only the first, second
                ' and sixth are shown. For example, fields "A", "B" and "F" in those positions
                ' give "A Model B Residual = F".
                ResidualsList.Items.Add(residualsTab(0) & " Model " & residualsTab(1) & " Residual = " & residualsTab(5))

            End While
            residualsFile.Close()
            End Using
        End If
    End Sub
#End Region

End Class
