Imports System.IO
Imports System.Net
Imports System.Reflection

''' <summary>
''' Checks the MDI main window: that the application starts on it, that each menu item opens its
''' window, the Edit and Window menus, About, and the update check against a local server.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub TheProgramStartsOnMainAndEveryMenuItemOpensItsWindow()
        OnUi(Sub()
                 Dim App As New Global.SyriZa.My.MyApplication
                 ' OnCreateMainForm is non-public, so it is called through reflection to make the
                 ' application pick its start form as it would at launch.
                 App.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
                 Dim StartForm As Form = CType(GetMember(App, "MainForm"), Form)
                 ' The start form must be the same instance as MainParent, which every other test
                 ' drives.
                 Assert.Same(MainParent, StartForm)
                 Assert.True(StartForm.IsMdiContainer)

                 ' Each menu item is paired with text that must appear in the caption of the
                 ' window it opens.
                 Dim Expected As New Dictionary(Of ToolStripMenuItem, String) From {
                     {MainParent.DataEntryAndGapToolStripMenuItem, "Data Entry"},
                     {MainParent.AddMissingDatesToolStripMenuItem, "Missing Dates"},
                     {MainParent.TransformMonthlyPrecipDataToolStripMenuItem, "Transform"},
                     {MainParent.ExtractGHCNDailyStationDataToolStripMenuItem, "GHCN Daily"},
                     {MainParent.ExtractGHCNMonthlyStationDataToolStripMenuItem, "GHCN Monthly"},
                     {MainParent.ExtractIGRADataToolStripMenuItem, "IGRA"},
                     {MainParent.ExtractUSHCNMonthlyStationDataToolStripMenuItem, "USHCN"},
                     {MainParent.DoubleMassAnalysisToolStripMenuItem, "Double Mass"},
                     {MainParent.DifferenceSeriesPlotToolStripMenuItem, "Difference"},
                     {MainParent.SpaghettiPlotToolStripMenuItem, "Spaghetti"},
                     {MainParent.ScreenInterhoulyTempRangesToolStripMenuItem, "Interhourly"},
                     {MainParent.AdjustStationSegmentsToolStripMenuItem, "Segments"},
                     {MainParent.ComputeDailyMeanTemperaturesToolStripMenuItem, "Daily Mean"},
                     {MainParent.ReconstructTemperatureToolStripMenuItem, "Reconstruct Temperature"},
                     {MainParent.AdjustDailyTemperatureDataToolStripMenuItem, "Adjust Daily"},
                     {MainParent.ConvertTemperatureUnitsToolStripMenuItem, "Temperature Units"},
                     {MainParent.TemperatureAnalysisToolStripMenuItem, "Temperature Analysis"},
                     {MainParent.ScreenPrecipitationDataToolStripMenuItem, "Screen Precipitation"},
                     {MainParent.ComputePrecipitationTotalsToolStripMenuItem, "Totals"},
                     {MainParent.ComputePrecipitationPercentagesToolStripMenuItem, "Percent"},
                     {MainParent.EstimatePrecipitationToolStripMenuItem, "Estimate Precipitation"},
                     {MainParent.ReconstructPrecipitationToolStripMenuItem, "Reconstruct Precipitation"},
                     {MainParent.ConvertPrecipitationUnitsToolStripMenuItem, "Precipitation Units"},
                     {MainParent.ColdWaveAnalysisToolStripMenuItem, "Cold Wave"},
                     {MainParent.ReturnTimeAnalysisToolStripMenuItem, "Return Time"},
                     {MainParent.ThresholdAnalysisToolStripMenuItem, "Threshold"},
                     {MainParent.TimeSeriesPlotToolStripMenuItem, "Time Series"},
                     {MainParent.CheckForUpdatesToolStripMenuItem, "Update"},
                     {MainParent.AboutToolStripMenuItem, "About"}}
                 For Each Item As KeyValuePair(Of ToolStripMenuItem, String) In Expected
                     ' Counting before and after proves each click adds exactly one child window.
                     Dim Before As Integer = MainParent.MdiChildren.Length
                     Item.Key.PerformClick()
                     ' Pump lets the new window finish opening before the count.
                     Pump(50)
                     Assert.Equal(Before + 1, MainParent.MdiChildren.Length)
                     ' The newest child is taken as the one just opened.
                     Dim Opened As Form = MainParent.MdiChildren.Last()
                     Assert.Contains(Item.Value, Opened.Text)
                     Opened.Close()
                     ' The window is closed and pumped before the next count, so it no longer
                     ' counts as a child.
                     Pump(20)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub EditCopiesAndPastesTheFocusedControlsText()
        OnUi(Sub()
                 Dim Tool As TempUnits = Open(Of TempUnits)(MainParent.ConvertTemperatureUnitsToolStripMenuItem)
                 ' The tool is given its active control, so Copy and Paste from the main menu act
                 ' on HeaderInfo.
                 Tool.ActiveControl = Tool.HeaderInfo
                 Tool.HeaderInfo.Text = "Station 1"
                 MainParent.CopyToolStripMenuItem.PerformClick()
                 Assert.Equal("Station 1", Clipboard.GetText())
                 Tool.HeaderInfo.Text = "other"
                 ' Paste replaces the text rather than adding to it, so "other" becomes "Station
                 ' 1" again.
                 MainParent.PasteToolStripMenuItem.PerformClick()
                 Assert.Equal("Station 1", Tool.HeaderInfo.Text)

                 ' As in a fresh session, the clipboard holds nothing.
                 Clipboard.Clear()
                 MainParent.PasteToolStripMenuItem.PerformClick()
                 ' Pasting from an empty clipboard leaves the box empty.
                 Assert.Equal("", Tool.HeaderInfo.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub WindowMenuListsTheOpenToolWindows()
        OnUi(Sub()
                 Open(Of TempUnits)(MainParent.ConvertTemperatureUnitsToolStripMenuItem)
                 Open(Of ColdWaves)(MainParent.ColdWaveAnalysisToolStripMenuItem)
                 ' The drop-down is opened and pumped so its list of windows is filled before it
                 ' is read.
                 MainParent.WindowToolStripMenuItem.ShowDropDown()
                 Pump()
                 Dim Listed() As String = MainParent.WindowToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(Item) Item.Text).ToArray()
                 ' Hidden before the asserts, so it closes even if one fails.
                 MainParent.WindowToolStripMenuItem.HideDropDown()
                 Assert.Contains(Listed, Function(Text) Text.Contains("Convert Temperature Units"))
                 Assert.Contains(Listed, Function(Text) Text.Contains("Cold Wave"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndCopyrightOfTheAssembly()
        OnUi(Sub()
                 Dim Window As About = Open(Of About)(MainParent.AboutToolStripMenuItem)
                 Assert.Equal("Version 1.0.0", Window.ProgramVersion.Text)
                 Assert.Equal("Copyright © Example State University", Window.ProgramCopyright.Text)
                 Assert.StartsWith("This program is free software", Window.License1.Text)
             End Sub)
    End Sub

    ' Opens Help > Check for Updates and waits for the check that its timer starts.
    Private Shared Function CheckForUpdates() As Update
        Dim Window As Update = Open(Of Update)(MainParent.CheckForUpdatesToolStripMenuItem)
        ' Waits until the label shows one of three outcomes: no updates, an update available, or a
        ' failure. 30 is passed to WaitUntil as the limit.
        WaitUntil(Function() Window.UpdateInfo_Label.Text.Contains("no updates") OrElse Window.UpdateInfo_Label.Text.Contains("is available") OrElse Window.UpdateInfo_Label.Text.Contains("failed"), 30)
        Return Window
    End Function

    <Fact>
    Public Sub CheckForUpdatesComparesTheServersVersionWithTheInstalledOne()
        ' DataFile() with no rows is used only for its folder.
        Dim Folder As String = Path.GetDirectoryName(DataFile())
        ' version.dat goes under programs/syriza in the same folder that is handed to the server.
        Directory.CreateDirectory(Path.Combine(Folder, "programs", "syriza"))
        Dim VersionFile As String = Path.Combine(Folder, "programs", "syriza", "version.dat")
        ' Port 0 lets the system choose a free port, which the next line reads back from
        ' LocalEndpoint.
        Dim Server As Sockets.TcpListener = Global.UpdateServer.UpdateServer.Start(Folder, 0)
        ' Pointing http_proxy at the local server routes the window's web requests there.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & CType(Server.LocalEndpoint, IPEndPoint).Port)
        ' The default proxy is read again after the variable is set, so the new setting takes
        ' effect.
        WebRequest.DefaultWebProxy = WebRequest.GetSystemWebProxy()
        ' Mono keeps a timer for each idle service point, by default for 100 s; one still pending when
        ' the runner unloads the tests' domain can hang that unload, so they end at once.
        ServicePointManager.MaxServicePointIdleTime = 0
        Try
            OnUi(Sub()
                     ' The server's version equals the installed 1.0.0, so no update is reported.
                     File.WriteAllText(VersionFile, "1.0.0" & vbCrLf)
                     Dim Window As Update = CheckForUpdates()
                     Assert.Equal("There are no updates available.  You are running the latest version of ZALVEBEX Tools.", Window.UpdateInfo_Label.Text)
                     Assert.Equal("Installed Version:  1.0.0", Window.InstalledVersion_Label.Text)
                     Window.Close()

                     ' A higher version on the server gives "An update is available".
                     File.WriteAllText(VersionFile, "1.1.0" & vbCrLf)
                     Window = CheckForUpdates()
                     Assert.StartsWith("An update is available.", Window.UpdateInfo_Label.Text)
                     Assert.Equal("Latest Version:  1.1.0", Window.LatestVersion_Label.Text)
                     Window.Close()
                 End Sub)
        Finally
            ' Stopped in Finally, so the listener closes even when an assert fails.
            Server.Stop()
        End Try
        ' The proxy still points at the stopped port, so this check fails and reports one message.
        OnUi(Sub()
                 Dim Window As Update = CheckForUpdates()
                 Assert.Equal("ZALVEBEX Tools failed to check for an update.", Window.UpdateInfo_Label.Text)
                 Assert.Single(Messages)
             End Sub)
    End Sub

End Class
