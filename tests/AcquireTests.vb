Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Each test starts the program through its entry point, as a user does, in a new current folder,
' and works the form from a WinForms Timer that ticks inside the form's loop, inside Run's
' DoEvents and inside the message boxes.
Public Class AcquireTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random folder under the temp path, because xUnit creates a
    ''' new instance for every test.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' Making the folder current sends the files the program writes by relative name, such as
    ''' DEMO.HDR and the .OUT files, to the place where Header and OutFiles read them.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
    End Sub

    ''' <summary>
    ''' Moving the current directory out of the folder first lets the recursive Delete remove the
    ''' folder and everything the run wrote.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Folder, True)
    End Sub

    ' Runs the program until its entry point returns. At each tick the current step gets the form,
    ' and the next step begins once it returns True. Returns the form, which ShowDialog leaves
    ' undisposed.
    Private Function RunProgram(ParamArray Steps() As Func(Of Acquire.Acquire, Boolean)) As Acquire.Acquire
        ' Shown holds the last form a tick saw, because once the entry point returns the closed
        ' form is no longer in OpenForms.
        Dim Shown As Acquire.Acquire = Nothing
        ' Done counts the finished steps and is also the index of the step that runs next.
        Dim Done As Integer = 0
        ' A WinForms Timer ticks only while a message loop pumps on this thread, so every tick
        ' comes from inside a loop the program itself started.
        Dim Ticker As New Timer With {.Interval = 20}
        AddHandler Ticker.Tick,
            Sub()
                ' The form is looked up on each tick. Ticks that come before it exists, or after
                ' all steps are done, do nothing.
                Dim Form = Application.OpenForms.OfType(Of Acquire.Acquire)().FirstOrDefault()
                If Form Is Nothing OrElse Done = Steps.Length Then Return
                Shown = Form
                ' A step that returns False is run again on the next tick, so a step can wait for
                ' a condition, such as the file counter reaching " 1".
                If Steps(Done)(Form) Then Done += 1
            End Sub
        Ticker.Start()
        ' Invoke blocks until the program's entry point returns. Passing Nothing for both
        ' arguments fits an entry point that takes no parameters.
        GetType(Acquire.Acquire).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        Ticker.Dispose()
        ' The test fails if the program ended before every step had run, for example after closing
        ' itself on an error.
        Assert.Equal(Steps.Length, Done)
        Return Shown
    End Function

    ' A click made from the form's own message loop, so that the tick that makes it can end and
    ' the Timer goes on ticking inside what the click starts.
    Private Shared Function Click(Button As Button) As Boolean
        ' The step counts as done as soon as the click is queued, not when it runs.
        Button.BeginInvoke(New MethodInvoker(AddressOf Button.PerformClick))
        Return True
    End Function

    ''' <summary>
    ''' The indices follow the lists checked in the first test: drivers 0 to 2, and models DEFAULT,
    ''' PAR1CH, PAR4CH and PAR8CH at 0 to 3.
    ''' </summary>
    Private Shared Function Choose(Form As Acquire.Acquire, Driver As Integer, Model As Integer) As Boolean
        Form.DriverNameLst.SelectedIndex = Driver
        Form.ModelNameLst.SelectedIndex = Model
        Return Click(Form.RunBtn)
    End Function

    Private Function Header() As Byte()
        Return File.ReadAllBytes(Path.Combine(Folder, "DEMO.HDR"))
    End Function

    Private Function OutFiles() As String()
        ' The names carry eight zero-padded digits, so sorting by name gives the files in numeric
        ' order.
        Return Directory.GetFiles(Folder, "*.OUT").Select(AddressOf Path.GetFileName).OrderBy(Function(N) N).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsTheFormAndExitClosesIt()
        Dim Form = RunProgram(Function(F) Click(F.ExitBtn))

        Assert.False(Form.Visible)
        Assert.Equal("PARxCH Acquisition Demo", Form.Text)
        Assert.Equal({"SrParXch0", "SrParXch1", "SrParXch2"}, Form.DriverNameLst.Items.Cast(Of String)())
        Assert.Equal({"DEFAULT", "PAR1CH", "PAR4CH", "PAR8CH"}, Form.ModelNameLst.Items.Cast(Of String)())
        Assert.Equal(0, Form.DriverNameLst.SelectedIndex)
        Assert.Equal(0, Form.ModelNameLst.SelectedIndex)
        Assert.True(Form.PortModeOptEcpBpp.Checked)
        Assert.False(Form.StopBtn.Enabled)
        Assert.Contains("DEMO.HDR", Form.InstructTxt.Text)
    End Sub

    <Fact>
    Public Sub RunWritesTheHeaderAndTheRampFileAfterFile()
        Dim Written As String() = Nothing
        RunProgram(Function(F) Click(F.RunBtn),
                   Function(F)
                       ' This step waits until the counter shows " 1". At that moment the
                       ' assertion below expects exactly files 0 and 1 to exist.
                       If F.FileNumTxt.Text <> " 1" Then Return False
                       Written = OutFiles()
                       Return Click(F.ExitBtn)
                   End Function)

        Assert.Equal({"00000000.OUT", "00000001.OUT"}, Written)
        Dim Hdr = Header()
        Assert.Equal(256, Hdr.Length)
        Assert.Equal("SR PARxCH" & Chr(0), Text.Encoding.ASCII.GetString(Hdr, 0, 10))
        ' The 8 at offset 32 matches the eight channel entries and the eight values per row in the
        ' data; the 128 at 36 matches the rows per file, and the 4 at 40 matches the byte width of
        ' each value.
        Assert.Equal(8, BitConverter.ToInt32(Hdr, 32))
        Assert.Equal(128, BitConverter.ToInt32(Hdr, 36))
        Assert.Equal(4, BitConverter.ToInt32(Hdr, 40))
        Assert.Equal(100.0, BitConverter.ToDouble(Hdr, 48))
        For Channel = 0 To 7
            ' Channel entries are 16 bytes apart, starting at offset 80: an Int32 number and then
            ' a zero-ended name, so channel 3 at offset 128 holds 3 followed by "CH03".
            Assert.Equal(Channel, BitConverter.ToInt32(Hdr, 80 + 16 * Channel))
            Assert.Equal("CH0" & Channel & Chr(0), Text.Encoding.ASCII.GetString(Hdr, 84 + 16 * Channel, 5))
        Next
        For FileNumber = 0 To 1
            Dim Data = File.ReadAllBytes(Path.Combine(Folder, Written(FileNumber)))
            Assert.Equal(8 * 128 * 4, Data.Length)
            For Value = 0 To 8 * 128 - 1
                ' Value v is row v\8 and channel v Mod 8. For example, file 1 with v=10 gives row
                ' 1 and channel 2, so (128+1)*256+2 = 33026. The ramp carries on from one file to
                ' the next.
                Assert.Equal(((FileNumber * 128) + Value \ 8) * 256 + Value Mod 8, BitConverter.ToInt32(Data, 4 * Value))
            Next
        Next
    End Sub

    <Theory>
    <InlineData(0, 1, 1)>
    <InlineData(0, 2, 4)>
    <InlineData(0, 3, 8)>
    <InlineData(1, 0, 4)>
    Public Sub TheModelChoosesTheChannels(Driver As Integer, Model As Integer, Channels As Integer)
        ' An enabled Stop button shows that acquisition has started, and by then the header has
        ' been written.
        RunProgram(Function(F) Choose(F, Driver, Model),
                   Function(F) F.StopBtn.Enabled AndAlso Click(F.ExitBtn))

        ' Offset 32 holds the channel count, so for example model 2 (PAR4CH) gives 4, and DEFAULT
        ' under driver 1 also gives 4.
        Assert.Equal(Channels, BitConverter.ToInt32(Header(), 32))
    End Sub

    <Fact>
    Public Sub StopEnablesTheChoicesAndRunStartsAgainFromFileZero()
        Dim Stopped As Boolean() = Nothing
        Dim Again As String() = Nothing
        RunProgram(Function(F) Click(F.RunBtn),
                   Function(F) F.FileNumTxt.Text = " 0" AndAlso Click(F.StopBtn),
                   Function(F)
                       ' This step waits until the Stop button is disabled again, which shows that
                       ' the stop has taken effect.
                       If F.StopBtn.Enabled Then Return False
                       Stopped = {F.RunBtn.Enabled, F.DriverNameLst.Enabled, F.ModelNameLst.Enabled, F.PortModeFra.Enabled, F.FileNumTxt.Enabled}
                       ' Deleting the first run's output leaves only files from the second run for
                       ' the listing below.
                       For Each Name In Directory.GetFiles(Folder, "*.OUT")
                           File.Delete(Name)
                       Next
                       Return Click(F.RunBtn)
                   End Function,
                   Function(F)
                       If F.FileNumTxt.Text <> " 0" Then Return False
                       Again = OutFiles()
                       Return Click(F.ExitBtn)
                   End Function)

        ' Every choice comes back except the file number box, which stays disabled.
        Assert.Equal({True, True, True, True, False}, Stopped)
        ' The second run numbers its files from 00000000 again.
        Assert.Equal({"00000000.OUT"}, Again)
    End Sub

    <Fact>
    Public Sub ExitWhileAcquiringStopsAndClosesTheForm()
        Dim Form = RunProgram(Function(F) Click(F.RunBtn),
                              Function(F) F.StopBtn.Enabled AndAlso Click(F.ExitBtn))

        Assert.False(Form.Visible)
        ' Exit during acquisition leaves the controls in the same state that Stop gives.
        Assert.True(Form.RunBtn.Enabled)
        Assert.False(Form.StopBtn.Enabled)
        Assert.True(Form.DriverNameLst.Enabled)
    End Sub

    <Theory>
    <InlineData(0, "ERR_DEVID", "Unknown Xch Model #  0" & vbCrLf)>
    <InlineData(3, "ERR_INIT", "Could not initialize PAR8CH board" & vbCrLf & "Error is  9" & vbCrLf & "DEVICE DRIVER")>
    Public Sub AnErrorIsShownAndThenClosesTheForm(Model As Integer, Caption As String, Message As String)
        Dim Box As Form = Nothing
        Dim Words As Object = Nothing
        Dim Form = RunProgram(Function(F) Choose(F, 2, Model),
                              Function(F)
                                  ' The message box is taken to be the last open form other than
                                  ' the Acquire form, and the step is retried until such a form
                                  ' appears.
                                  Box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(O) O IsNot F)
                                  If Box Is Nothing Then Return False
                                  ' The message text is read by reflection from the module's
                                  ' shared MsgWords field while the box is still open.
                                  Words = F.GetType().Assembly.GetType("Acquire.AcquireMod").GetField("MsgWords").GetValue(Nothing)
                                  ' Closing the box lets the program go on, and the assertions
                                  ' below expect it to close the main form afterwards.
                                  Box.Close()
                                  Return True
                              End Function)

        Assert.Equal(Caption, Box.Text)
        Assert.Equal(Message, Words)
        Assert.False(Form.Visible)
    End Sub
End Class
