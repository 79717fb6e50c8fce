Imports System.ComponentModel
Partial Public Class EstimatePrecip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The gradient is drawn after the base call, so it covers anything Paint handlers drew. It
    ''' runs diagonally from white at the top-left corner to light slate gray at the bottom-right,
    ''' sized from the current client area on each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e) ' raise paint
        ' add some "color"
        Dim g As New Drawing2D.LinearGradientBrush( _
              New Point(0, 0), _
              New Point(ClientSize.Width, ClientSize.Height), _
              Color.White, Color.LightSlateGray)
        ' paint background
        e.Graphics.FillRectangle(g, Me.ClientRectangle)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Point the form's help at the user guide before any help request can be made.
    ''' </summary>
    Private Sub EstimatePrecip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set help location
        SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

    Private Sub AllInputSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllInputSelect_Button.Click
        ' Clear the error flags on both the path and the output fields before the new selection.
        EntryError.SetError(AllFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        'Allow the user to find the input file location from the computer
        Dim AllPrecipFileOpen As New OpenFileDialog
        AllPrecipFileOpen.Title = "Select the All Precipitation Data File"
        AllPrecipFileOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog only starts from the stored file's folder once a file has already been chosen.
        If Not AllFileLocation.Text = "" Then
            AllPrecipFileOpen.InitialDirectory = System.IO.Path.GetDirectoryName(EstimatePrecip_AllPrecipInput)
        End If
        ' Both the stored path and the text box change only on OK. Cancelling keeps the earlier
        ' choice.
        If AllPrecipFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            EstimatePrecip_AllPrecipInput = AllPrecipFileOpen.FileName
            AllFileLocation.Text = EstimatePrecip_AllPrecipInput
            ' Move the caret to the end so the file name stays visible in a narrow box.
            AllFileLocation.SelectionStart = AllFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Parses the row the all-precipitation data starts on. The stored value changes only when the
    ''' text parses, so empty or invalid text leaves the previous row start in place.
    ''' </summary>
    Private Sub AllDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllDataRowStart.TextChanged
        ' Clear the flag first so that correcting an entry removes the old error.
        EntryError.SetError(AllDataRowStart, "")
        If Not AllDataRowStart.Text = "" Then
            Try 'Check to see if the entry is a number
                ' CInt rounds fractions to the nearest even integer ("3.5" gives 4, "2.5" gives
                ' 2). Text beyond the Integer range throws and is flagged like any other
                ' non-number. Zero and negative values are accepted.
                EstimatePrecip_AllPrecipRowStart = CInt(AllDataRowStart.Text)
            Catch ex As Exception 'If not a number inform the user.
                EntryError.SetError(AllDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the all-precipitation selection for the threshold file, with the same clearing and
    ''' cancel rules.
    ''' </summary>
    Private Sub ThresholdInputSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThresholdInputSelect_Button.Click
        EntryError.SetError(ThresholdFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        'Allow the user to find the input file location from the computer
        Dim ThresholdPrecipFileOpen As New OpenFileDialog
        ThresholdPrecipFileOpen.Title = "Select the Threshold Precipitation Data File"
        ThresholdPrecipFileOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If Not ThresholdFileLocation.Text = "" Then
            ThresholdPrecipFileOpen.InitialDirectory = System.IO.Path.GetDirectoryName(EstimatePrecip_ThresholdPrecipInput)
        End If
        If ThresholdPrecipFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            EstimatePrecip_ThresholdPrecipInput = ThresholdPrecipFileOpen.FileName
            ThresholdFileLocation.Text = EstimatePrecip_ThresholdPrecipInput
            ThresholdFileLocation.SelectionStart = ThresholdFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the all-precipitation row start, applied to the threshold file.
    ''' </summary>
    Private Sub ThresholdDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThresholdDataRowStart.TextChanged
        EntryError.SetError(ThresholdDataRowStart, "")
        If Not ThresholdDataRowStart.Text = "" Then
            Try 'Check to see if the entry is a number
                ' "7.5" is stored as 8, and "6.5" as 6.
                EstimatePrecip_ThresholdPrecipRowStart = CInt(ThresholdDataRowStart.Text)
            Catch ex As Exception 'If not a number inform the user.
                EntryError.SetError(ThresholdDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

End Class
