' The jobs of the program, through the real Form_RICE0011CHSAMPLE. The licence check refuses every
' key, so all but the licence test begin behind it: they detach the Shown handler and do what it
' does after the check. Modal dialogs are answered from a timer.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class MainFormTests

    ''' <summary>
    ''' The ini file beside the assembly that holds the main form;
    ''' IniFileSetsImageSizeChannelAndOffset expects it to give 640x480, channel 1 and offset 16.
    ''' </summary>
    Private ReadOnly SampleIni As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form_RICE0011CHSAMPLE).Assembly.Location), "RICE001.ini")
    Private m_dir As String

    <SetUp>
    Public Sub CreateFolder()
        ' Each test gets its own random folder, so ini files written or frames saved by one test
        ' can't be read by another.
        m_dir = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(m_dir)
    End Sub

    <TearDown>
    Public Sub CloseForms()
        ' ToList snapshots OpenForms first, because closing a form removes it from that collection
        ' and would break the loop's enumeration.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' Recursive, because saved frames and other.ini are left inside; it runs after the forms
        ' are closed.
        IO.Directory.Delete(m_dir, True)
    End Sub

    '--- helpers ---------------------------------------------------------
    Private Shared Function Member(ByVal obj As Object, ByVal name As String) As Object
        ' Reads a private instance field by reflection. GetField only finds private fields
        ' declared on the runtime type itself, and it gives Nothing for a wrong name, which makes
        ' GetValue throw.
        Return obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(10)
        ' DoEvents pumps the message loop on this STA thread, so timer ticks and form events keep
        ' running while the test waits, polling every 10 ms for at most 10 s.
        While Not condition() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' Checks once more, so a timeout fails the test instead of letting it go on.
        Assert.That(condition(), "timed out")
    End Sub

    ' Runs answer on the first open form whose type is named typeName, from a timer tick.
    Private Shared Sub Answer(ByVal typeName As String, ByVal answer As Action(Of Form))
        ' A Windows Forms timer ticks on this thread's message loop, which keeps running inside a
        ' modal ShowDialog or MessageBox.Show. Call Answer before the call that opens the dialog,
        ' because that call won't return until the dialog closes.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The Visible check makes a form count only once it is on screen.
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType().Name = typeName AndAlso o.Visible)
                               If f Is Nothing Then Return
                               ' Stopped before answer runs, because answer may open another modal
                               ' box whose message loop would tick this timer again and answer
                               ' twice.
                               t.Stop()
                               answer(f)
                           End Sub
        t.Start()
    End Sub

    ' Answers the next message box: keeps its text in the list and closes it.
    Private Shared Sub AnswerMessage(ByVal texts As List(Of String))
        Answer("MessageBoxForm", Sub(m)
                                     ' Relies on the private field that holds the message box's
                                     ' text in the Windows Forms implementation in use.
                                     texts.Add(CStr(Member(m, "msgbox_text")))
                                     m.Close()
                                 End Sub)
    End Sub

    Private Shared Sub AnswerBrowse(ByVal path As String)
        Answer("Form_BROWSEINI", Sub(b)
                                     ' The same path that Form_BROWSEINI's OK handler copies into
                                     ' strIniFilePath. No Open dialog is shown and the file need
                                     ' not exist; BadIniFilesShowTheirErrorCode passes
                                     ' missing.ini.
                                     CType(b, Form_BROWSEINI).TextBoxPath.Text = path
                                     CType(b, Form_BROWSEINI).ButtonOK.PerformClick()
                                 End Sub)
    End Sub

    Private Shared Sub AnswerSave(ByVal path As String)
        Answer("DialogForm", Sub(d)
                                 Dim dialog = Member(d, "owner")
                                 ' The fields are looked up on FileDialog itself, since its
                                 ' private fields can't be found through the SaveFileDialog
                                 ' runtime type.
                                 Dim fields = GetType(FileDialog)
                                 CType(fields.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = path
                                 CType(fields.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
                             End Sub)
    End Sub

    ' The main form, shown without its Shown handler.
    Private Shared Function NewForm() As Form_RICE0011CHSAMPLE
        Dim f As New Form_RICE0011CHSAMPLE
        ' RemoveHandler drops a delegate only when it is equal to the one added, meaning the same
        ' target and method. A delegate built on f for the private formMain_Shown therefore undoes
        ' the Handles subscription. This has to happen before Show.
        RemoveHandler f.Shown, CType([Delegate].CreateDelegate(GetType(EventHandler), f, GetType(Form_RICE0011CHSAMPLE).GetMethod("formMain_Shown", BindingFlags.NonPublic Or BindingFlags.Instance)), EventHandler)
        f.Show()
        Return f
    End Function

    Private Shared Sub SetIniFile(ByVal f As Form_RICE0011CHSAMPLE)
        ' Invoked synchronously, so any dialog it opens needs an answer queued before this call.
        GetType(Form_RICE0011CHSAMPLE).GetMethod("fnSetIniFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
    End Sub

    ' Does what the Shown handler does after the licence check, with the given ini file.
    Private Shared Function Start(ByVal ini As String) As Form_RICE0011CHSAMPLE
        Dim f = NewForm()
        ' Queued before SetIniFile, which blocks while the browse dialog is open.
        AnswerBrowse(ini)
        SetIniFile(f)
        ' Gives the view the form's private image, which the ini file sized.
        f.CFviImageView1.Image = CType(Member(f, "m_image"), FVIL.Data.CFviImage)
        Return f
    End Function

    Private Function WriteIni(ByVal width As Integer, ByVal height As Integer, ByVal channel As Integer, ByVal offset As Integer) As String
        Dim path = IO.Path.Combine(m_dir, "other.ini")
        ' Every call overwrites the same other.ini, with {4} as the CRLF between lines. The stub
        ' loader splits each line at "=", so the [RICE001] line is skipped. WriteIni(640, 480, 4,
        ' 0) gives InputChannel=4, outside 0..3, so the load fails with ErrOutOfRange.
        IO.File.WriteAllText(path, String.Format("[RICE001]{4}Width={0}{4}Height={1}{4}InputChannel={2}{4}VideoOffset={3}{4}", width, height, channel, offset, vbCrLf))
        Return path
    End Function

    Private Shared Function Video(ByVal f As Form_RICE0011CHSAMPLE) As FVIL.Video.CFviVideoRICE001
        Return CType(Member(f, "m_video"), FVIL.Video.CFviVideoRICE001)
    End Function

    '--- job 1: start -----------------------------------------------------
    <Test>
    Public Sub LoadFillsInputChannel()
        Dim f = NewForm()
        ' Checked before any ini file is read.
        Assert.That(f.ComboBoxChannel.Items.Cast(Of String), [Is].EqualTo({"0CH", "1CH", "2CH", "3CH"}))
        Assert.That(f.ComboBoxChannel.SelectedIndex, [Is].EqualTo(0))
        Assert.That(f.TextBoxTime.Text, [Is].EqualTo("0"))
    End Sub

    '--- job 2: licence ---------------------------------------------------
    <Test>
    Public Sub LicenceKeyIsRefusedAndCancelClosesTheProgram()
        Dim texts As New List(Of String)
        Dim openAfterRefusal As Boolean
        ' The key is typed and a message answer is queued before OK, because OK's MessageBox.Show
        ' blocks. The stub refuses every key, so exactly one message should appear.
        Answer("dialogLicence", Sub(d)
                                    CType(d, dialogLicence).TextBoxKey.Text = "ABCD-1234"
                                    AnswerMessage(texts)
                                    CType(d, dialogLicence).ButtonOK.PerformClick()
                                    ' Read after PerformClick returns, by which time the nested
                                    ' timer has closed the message box. The dialog is still
                                    ' expected to be visible.
                                    openAfterRefusal = d.Visible
                                    CType(d, dialogLicence).ButtonCancel.PerformClick()
                                End Sub)
        ' The Shown handler is left attached here, so showing the form runs the licence check.
        Dim f As New Form_RICE0011CHSAMPLE
        f.Show()
        ' Cancel is expected to close the program, which WaitFor lets happen by pumping messages.
        WaitFor(Function() f.IsDisposed)
        Assert.That(texts.Count, [Is].EqualTo(1))
        Assert.That(openAfterRefusal)
    End Sub

    '--- jobs 3, 6, 7, 8, 12: ini file and board settings -----------------
    <Test>
    Public Sub IniFileSetsImageSizeChannelAndOffset()
        Dim f = Start(SampleIni)
        Dim image = f.CFviImageView1.Image
        Assert.That({image.Width, image.Height}, [Is].EqualTo({640, 480}))
        Assert.That(f.ComboBoxChannel.SelectedIndex, [Is].EqualTo(1))
        Assert.That(f.NumericUpDownOffset.Value, [Is].EqualTo(16D))
    End Sub

    <Test>
    Public Sub CancelledIniFileClosesTheProgram()
        Dim f = NewForm()
        ' Cancelling the browse dialog is expected to dispose the main form before SetIniFile
        ' returns.
        Answer("Form_BROWSEINI", Sub(b) CType(b, Form_BROWSEINI).ButtonCancel.PerformClick())
        SetIniFile(f)
        Assert.That(f.IsDisposed)
    End Sub

    <Test>
    Public Sub BadIniFilesShowTheirErrorCode()
        Dim texts As New List(Of String)
        Dim f = NewForm()
        ' Each message answer and browse answer pair is queued before its own SetIniFile call. The
        ' message timer keeps ticking idle until its box appears.
        AnswerMessage(texts)
        ' The stub checks File.Exists before anything else, so this fails with ErrFileNotFound.
        AnswerBrowse(IO.Path.Combine(m_dir, "missing.ini"))
        SetIniFile(f)
        AnswerMessage(texts)
        AnswerBrowse(WriteIni(640, 480, 4, 0))
        SetIniFile(f)
        Assert.That(texts, [Is].EqualTo({"ErrorCode= " & FVIL.Video.CFviVideoRICE001.ErrFileNotFound, "ErrorCode= " & FVIL.Video.CFviVideoRICE001.ErrOutOfRange}))
        ' A refused file is expected to leave the channel box at index 0.
        Assert.That(f.ComboBoxChannel.SelectedIndex, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub ChannelAndOffsetReachTheBoard()
        Dim f = Start(SampleIni)
        ' Both values lie inside the stub's ranges (channel 0..3, offset -128..127), so the
        ' setters accept them.
        f.ComboBoxChannel.SelectedIndex = 3
        f.NumericUpDownOffset.Value = -20
        Assert.That(Video(f).InputChannel, [Is].EqualTo(3UI))
        Assert.That(Video(f).VideoOffset, [Is].EqualTo(-20))
    End Sub

    <Test>
    Public Sub ReloadStopsGrabbingAndTakesTheNewFile()
        Dim f = Start(SampleIni)
        ' Starts continuous grabbing, so the reload below must end it.
        f.ButtonGrabContinue.PerformClick()
        AnswerBrowse(WriteIni(320, 240, 2, -5))
        f.ButtonReLoadIni.PerformClick()
        Assert.That(f.Timer1.Enabled, [Is].False)
        Assert.That(f.ButtonGrabOne.Enabled)
        ' The image is expected to be reallocated to the new file's 320x240.
        Assert.That({f.CFviImageView1.Image.Width, f.CFviImageView1.Image.Height}, [Is].EqualTo({320, 240}))
        Assert.That(Video(f).InputChannel, [Is].EqualTo(2UI))
        Assert.That(f.NumericUpDownOffset.Value, [Is].EqualTo(-5D))
    End Sub

    <Test>
    Public Sub ClosingClosesTheBoard()
        Dim f = Start(SampleIni)
        ' The board is taken before Close, so it can still be checked after the form is gone.
        Dim board = Video(f)
        Assert.That(board.IsOpen)
        f.Close()
        Assert.That(board.IsOpen, [Is].False)
    End Sub

    '--- jobs 4, 5: grabbing ----------------------------------------------
    <Test>
    Public Sub GrabOneShowsAFrameAndItsTime()
        Dim f = Start(SampleIni)
        f.ButtonGrabOne.PerformClick()
        ' With channel 1 and offset 16, the stub's first frame at x=0, y=0 is ((0*2 + 0 + 1*8) And
        ' 255) + 16 = 24. Any nonzero pixel shows the grab filled the image.
        Assert.That(f.CFviImageView1.Image.Pixels.Any(Function(p) p <> 0))
        ' Expects the measured time with exactly three decimals.
        Assert.That(f.TextBoxTime.Text, Does.Match("^\d+\.\d{3}$"))
    End Sub

    <Test>
    Public Sub GrabContinueGrabsUntilStop()
        Dim f = Start(SampleIni)
        ' Keeps the array itself, because the stub grab fills image.Pixels in place.
        Dim pixels = f.CFviImageView1.Image.Pixels
        f.ButtonGrabContinue.PerformClick()
        Assert.That(f.ButtonGrabOne.Enabled, [Is].False)
        Assert.That(f.ButtonGrabContinue.Text, [Is].EqualTo("Stop"))
        WaitFor(Function() f.TextBoxTime.Text <> "0")
        ' A copy. Each stub frame moves the stripes by 8 pixels, so the next frame must differ
        ' from it.
        Dim first = pixels.ToArray()
        WaitFor(Function() Not pixels.SequenceEqual(first))
        f.ButtonGrabContinue.PerformClick()
        Assert.That(f.Timer1.Enabled, [Is].False)
        Assert.That(f.ButtonGrabOne.Enabled)
        Assert.That(f.ButtonGrabContinue.Text, [Is].EqualTo("Grab Continue"))
    End Sub

    <Test>
    Public Sub FailingGrabEndsGrabContinue()
        Dim texts As New List(Of String)
        Dim f = Start(SampleIni)
        ' With the board closed, the stub's GrabImageSync throws ErrNotOpen on the first timer
        ' tick.
        Video(f).Close()
        AnswerMessage(texts)
        f.ButtonGrabContinue.PerformClick()
        WaitFor(Function() texts.Count = 1)
        Assert.That(texts(0), [Is].EqualTo("ErrorCode= " & FVIL.Video.CFviVideoRICE001.ErrNotOpen))
        Assert.That(f.Timer1.Enabled, [Is].False)
        Assert.That(f.ButtonGrabOne.Enabled)
        Assert.That(f.ButtonGrabContinue.Text, [Is].EqualTo("Grab Continue"))
    End Sub

    '--- jobs 10, 11: display size and A-scope -----------------------------
    <Test>
    Public Sub DisplaySizeButtonsSetTheMagnification()
        Dim f = Start(SampleIni)
        Dim display = f.CFviImageView1.Display
        f.ButtonPlus.PerformClick()
        Assert.That(display.Magnification, [Is].EqualTo(1.5))
        ' From 1.5 the steps go to 1.0, then 0.5. Another 0.5 would give 0, so the third press
        ' expects a floor of 0.1 and the fourth expects it to hold there. The tolerance covers
        ' floating-point subtraction.
        For Each expected In {1.0, 0.5, 0.1, 0.1}
            f.ButtonMinus.PerformClick()
            Assert.That(display.Magnification, [Is].EqualTo(expected).Within(0.000001))
        Next
        f.ButtonMag1.PerformClick()
        Assert.That(display.Magnification, [Is].EqualTo(1.0))
        f.ButtonFit.PerformClick()
        Dim view = f.CFviImageView1.ClientSize
        ' The same expression as the stub's FitImageSize, so exact equality holds.
        Assert.That(display.Magnification, [Is].EqualTo(Math.Min(view.Width / 640, view.Height / 480)))
    End Sub

    <Test>
    Public Sub AscopeCheckBoxTurnsTheOverlayOnAndOff()
        Dim f = Start(SampleIni)
        Dim ascope = f.CFviImageView1.Display.OverlayAscope
        f.CheckBoxAscope.Checked = True
        ' Both flags must be set, since the stub view draws the profile only when Enable and
        ' Active are both true.
        Assert.That(ascope.Enable AndAlso ascope.Active)
        f.CheckBoxAscope.Checked = False
        Assert.That(ascope.Enable OrElse ascope.Active, [Is].False)
    End Sub

    '--- job 9: saving ----------------------------------------------------
    <Test>
    Public Sub SaveImageWritesTheFrame()
        Dim f = Start(SampleIni)
        f.ButtonGrabOne.PerformClick()
        Dim image = f.CFviImageView1.Image
        Dim png = IO.Path.Combine(m_dir, "frame.png")
        AnswerSave(png)
        f.ButtonSaveImage.PerformClick()
        Using bmp As New Bitmap(png)
            Assert.That({bmp.Width, bmp.Height}, [Is].EqualTo({640, 480}))
            ' The stub writes each grey byte into all three channels, so R equals the image byte
            ' at index 200 * 640 + 100 = 128100.
            Assert.That(bmp.GetPixel(100, 200).R, [Is].EqualTo(image.Pixels(200 * 640 + 100)))
        End Using
        Dim raw = IO.Path.Combine(m_dir, "frame.raw")
        AnswerSave(raw)
        f.ButtonSaveImage.PerformClick()
        ' The stub writes a .raw file as the pixel bytes unchanged.
        Assert.That(IO.File.ReadAllBytes(raw), [Is].EqualTo(image.Pixels))
    End Sub

    <Test>
    Public Sub SaveImageErrorsAreShown()
        Dim texts As New List(Of String)
        Dim f = Start(SampleIni)
        f.ButtonGrabOne.PerformClick()
        ' The save answer is queued before the message answer; the message box only opens after
        ' the save dialog closes.
        AnswerSave(IO.Path.Combine(m_dir, "frame.pat"))
        AnswerMessage(texts)
        f.ButtonSaveImage.PerformClick()
        ' The folder doesn't exist, so writing the file throws.
        AnswerSave(IO.Path.Combine(m_dir, "no folder", "frame.raw"))
        AnswerMessage(texts)
        f.ButtonSaveImage.PerformClick()
        ' The .pat case throws the stub's ErrNotSupported, which is 12.
        Assert.That(texts(0), Does.Contain("code=12").And.Contain("Raw"))
        Assert.That(texts(1), Does.Contain("no folder"))
    End Sub

End Class
