Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' window work on one thread with a Windows Forms message loop, as the program runs
''' all its windows on one, opens the tools through Main's menus and answers their message boxes.
''' </summary>
Friend Module Harness
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button that the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>The file name that the next Save dialogs are answered with.</summary>
    Public SaveAs As String
    Private Const Everything As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Public Sub OnUi(ByVal Action As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf UiLoop)
            UiThread.IsBackground = True
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEvent(False)
        Work.Add(Sub()
                     Try
                         For Each Child As Form In MainParent.MdiChildren
                             Child.Close()
                         Next
                         Messages.Clear()
                         Answer = DialogResult.OK
                         SaveAs = Nothing
                         Action()
                     Catch Ex As Exception
                         Failure = Ex
                     End Try
                     Done.Set()
                 End Sub)
        Done.WaitOne()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Private Sub UiLoop()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Dim Closer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Closer.Tick, AddressOf AnswerMessageBoxes
        Closer.Start()
        MainParent.Show()
        For Each Action As Action In Work.GetConsumingEnumerable()
            Action()
        Next
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            ' A Save dialog gets the file name typed in and its Save button clicked.
            If Box.GetType().Name = "DialogForm" AndAlso Box.Visible AndAlso SaveAs IsNot Nothing Then
                Box.Controls.OfType(Of ComboBox).Last(Function(Field) Field.GetType() Is GetType(ComboBox)).Text = SaveAs
                Box.Controls.OfType(Of Button).Single(Function(Button) Button.Text = "Save").PerformClick()
            End If
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible Then
                SyncLock Messages
                    Messages.Add(CStr(Box.GetType().GetField("msgbox_text", Everything).GetValue(Box)))
                End SyncLock
                Dim Reply As DialogResult = Answer
                If Box.InvokeRequired Then
                    Box.BeginInvoke(New Action(Sub() Box.DialogResult = Reply))
                Else
                    Box.DialogResult = Reply
                End If
            End If
        Next
    End Sub

    Public Sub WaitUntil(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 60)
        Dim Limit As Date = Date.Now.AddSeconds(Seconds)
        Do Until Condition()
            If Date.Now > Limit Then Throw New TimeoutException("The window did not reach the awaited state.")
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    Public Sub Pump(Optional ByVal Milliseconds As Integer = 100)
        Dim Limit As Date = Date.Now.AddMilliseconds(Milliseconds)
        Do While Date.Now < Limit
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Clicks a menu item of the main window and returns the window that it opened.</summary>
    Public Function Open(Of T As Form)(ByVal Item As ToolStripMenuItem) As T
        Item.PerformClick()
        Pump()
        Return MainParent.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>Clicks Run (or the named button) and waits until the tool's worker has finished.</summary>
    Public Sub RunTool(ByVal Tool As Form, Optional ByVal ButtonName As String = "Run")
        Dim Worker As BackgroundWorker = CType(GetMember(Tool, "BackgroundRun"), BackgroundWorker)
        Dim Failure As Exception = Nothing
        Dim Completed As RunWorkerCompletedEventHandler = Sub(Sender, e) Failure = e.Error
        AddHandler Worker.RunWorkerCompleted, Completed
        CType(GetMember(Tool, ButtonName), Button).PerformClick()
        WaitUntil(Function() Not Worker.IsBusy)
        Pump(50)
        RemoveHandler Worker.RunWorkerCompleted, Completed
        If Failure IsNot Nothing Then Throw New InvalidOperationException("The tool's worker failed.", Failure)
    End Sub

    ''' <summary>Reads a field or property of a window, whatever its access.</summary>
    Public Function GetMember(ByVal Target As Object, ByVal Name As String) As Object
        Dim Prop As PropertyInfo = Target.GetType().GetProperty(Name, Everything)
        If Prop IsNot Nothing Then Return Prop.GetValue(Target, Nothing)
        Return FindField(Target.GetType(), Name).GetValue(Target)
    End Function

    ''' <summary>Sets a field of a window, as a Browse dialog's OK sets the chosen path.</summary>
    Public Sub SetMember(ByVal Target As Object, ByVal Name As String, ByVal Value As Object)
        FindField(Target.GetType(), Name).SetValue(Target, Value)
    End Sub

    Private Function FindField(ByVal Type As Type, ByVal Name As String) As FieldInfo
        Do Until Type Is Nothing
            Dim Field As FieldInfo = Type.GetField(Name, Everything)
            If Field IsNot Nothing Then Return Field
            Type = Type.BaseType
        Loop
        Throw New MissingFieldException(Name)
    End Function

    ''' <summary>Writes the lines to a new file in a fresh folder and returns its path.</summary>
    Public Function DataFile(ByVal ParamArray Lines() As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "SyriZaTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim FilePath As String = Path.Combine(Folder, "input.txt")
        File.WriteAllLines(FilePath, Lines)
        Return FilePath
    End Function

    ''' <summary>A path for an output file beside the given input.</summary>
    Public Function OutputBeside(ByVal InputPath As String, Optional ByVal Name As String = "output.txt") As String
        Return Path.Combine(Path.GetDirectoryName(InputPath), Name)
    End Function

    ''' <summary>Joins the values with tabs, as the tools' input files are laid out.</summary>
    Public Function Row(ByVal ParamArray Values() As Object) As String
        Return String.Join(vbTab, Values.Select(Function(V) Convert.ToString(V, Globalization.CultureInfo.InvariantCulture)))
    End Function
    ''' <summary>The share of a control's area that shows white on the screen, as a chart's pane does.</summary>
    Public Function WhiteOnScreen(ByVal Target As Control) As Double
        Pump(300)
        Dim Area As Rectangle = Target.RectangleToScreen(Target.ClientRectangle)
        Using Shot As New Bitmap(Area.Width, Area.Height)
            Using Canvas As Graphics = Graphics.FromImage(Shot)
                Canvas.CopyFromScreen(Area.Location, Point.Empty, Area.Size)
            End Using
            Dim White As Integer = 0
            For X As Integer = 0 To Area.Width - 1 Step 8
                For Y As Integer = 0 To Area.Height - 1 Step 8
                    If Shot.GetPixel(X, Y).ToArgb() = Color.White.ToArgb() Then White += 1
                Next
            Next
            Return White / (Math.Ceiling(Area.Width / 8) * Math.Ceiling(Area.Height / 8))
        End Using
    End Function
End Module
