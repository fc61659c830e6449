''' <summary>One test for each job of the program, from the frame window the start builds.</summary>
Public Class JobTests

    ''' <summary>
    ''' SoundPath is module state shared by every test, and other tests point it at a temp copy or a
    ''' missing file. It is reset to the Shutter.wav beside the exe before Start, because a missing
    ''' sound file turns ShutterSound off (see RuleTests) and this test expects it to stay True.
    ''' </summary>
    <Fact>
    Public Sub StartAppliesEverySetting()
        OnUi(Sub()
                 SoundPath = Path.Combine(ExeFolder, "Shutter.wav")
                 Dim f = Start("Display/Opacity", "70", "Display/OpacityFlag", "False", "Display/TopMostFlag", "False",
                               "Display/X", "40", "Display/Y", "50", "Display/Width", "300", "Display/Height", "200",
                               "File/Format", "2", "File/Quality", "55", "File/SaveFileHeader", "hd", "File/FilePettern", "3",
                               "File/FileStamp", "1", "Operation/ClipboardFlag", "True", "Operation/NotSaveFlag", "True",
                               "Operation/OneShotEndFlag", "True", "Operation/AppNo", "1", "Operation/AppPath", "/bin/true",
                               "Operation/TimerLimit", "7", "Display/ShutterFlag", "True", "Display/LocationFlag", "True")
                 ' The stored Opacity is a percentage, so 70 is expected to become 0.7, compared
                 ' to 2 decimal places.
                 Assert.Equal(0.7, f.Opacity, 2)
                 Assert.True(f.SP.Panel1Collapsed)
                 Assert.False(f.btnExecute.Visible)
                 Assert.True(f.nudWidth.Visible)
                 Assert.False(f.TopMost)
                 Assert.Equal(New Point(40, 50), f.Location)
                 Assert.Equal(New Size(300, 200), f.Size)
                 ' WriteSettings puts a new empty folder into File/SavePath, and the frame is
                 ' expected to keep it as it is.
                 Assert.Equal(Folder, SavePath)
                 ' File/Format is stored as an index. This test reads 2 as Jpeg, and the dialog
                 ' tests read 3 as Png.
                 Assert.Equal(ImageFormat.Jpeg, DefaultFormat)
                 ' The arrays are compared in order: Quality 55, FilePettern 3, FileStamp 1, AppNo
                 ' 1, TimerLimit 7.
                 Assert.Equal({55, 3, 1, 1, 7}, {QualityValue, SaveFilePattern, SaveFileStamp, AppNo, TimerLimit})
                 Assert.Equal({"hd", "/bin/true"}, {SaveFileHeader, AppPath})
                 Assert.Equal({True, True, True, True, True}, {ClipBoardFlag, NotSaveFlag, OneShotEndFlag, ShutterSound, LocationFlag})
             End Sub)
    End Sub

    <Fact>
    Public Sub CaptureFrameSavesTheAreaUnderTheWindow()
        OnUi(Sub()
                 ' With no changes, Start uses the shipped settings, so the capture is expected to
                 ' be PNG.
                 Dim f = Start()
                 ' Shoot needs exactly one new file in Folder; Single throws if the click saved
                 ' none or several.
                 Dim saved = Shoot(f.tmnPhotoFence)
                 Using img = Image.FromFile(saved)
                     Assert.Equal(ImageFormat.Png, img.RawFormat)
                     ' The saved image is expected to match the window's size, not the whole
                     ' screen.
                     Assert.Equal(f.Size, img.Size)
                 End Using
                 ' The frame is expected to be visible again once the capture is done.
                 Assert.True(f.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub CaptureDesktopSavesTheWholeScreen()
        OnUi(Sub()
                 Dim f = Start()
                 Using img = Image.FromFile(Shoot(f.tmnPhotoDesktop))
                     Assert.Equal(Screen.PrimaryScreen.Bounds.Size, img.Size)
                 End Using
                 Assert.True(f.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' WhenOpen is registered before the click because the click shows a message box whose modal
    ''' loop blocks PerformClick. The timer's Tick runs inside that loop, records the time and
    ''' closes the box.
    ''' </summary>
    <Fact>
    Public Sub TimerCaptureWaitsAfterTheNotice()
        OnUi(Sub()
                 Dim f = Start("Operation/TimerLimit", "1")
                 Dim noticed As Date
                 WhenOpen("MessageBoxForm", Sub(box)
                                                noticed = Date.Now
                                                box.Close()
                                            End Sub)
                 Dim saved = Shoot(f.tmnPhotoTimer)
                 ' With TimerLimit 1, the file must be written at least one second after the
                 ' notice was seen.
                 Assert.True(File.GetLastWriteTime(saved) >= noticed.AddSeconds(1))
                 Assert.True(f.TopMost)
             End Sub)
    End Sub

    <Fact>
    Public Sub FileNameFollowsHeaderAndStamp()
        OnUi(Sub()
                 ' FilePettern 2 with FileStamp 0 is expected to give header, then yyyyMMdd date,
                 ' then the extension.
                 Dim f = Start("File/SaveFileHeader", "cap", "File/FilePettern", "2", "File/FileStamp", "0")
                 Assert.Equal("cap" & Date.Now.ToString("yyyyMMdd") & ".png", Path.GetFileName(Shoot(f.tmnPhotoFence)))
             End Sub)
    End Sub

    ''' <summary>
    ''' The clipboard is cleared first, so ContainsImage can only be true because of this click.
    ''' PerformClick is called directly, since Shoot would throw when no file is saved.
    ''' </summary>
    <Fact>
    Public Sub ClipboardCopyWithoutSaving()
        OnUi(Sub()
                 Dim f = Start("Operation/ClipboardFlag", "True", "Operation/NotSaveFlag", "True")
                 Clipboard.Clear()
                 f.tmnPhotoFence.PerformClick()
                 Assert.True(Clipboard.ContainsImage())
                 Assert.Empty(Directory.GetFiles(Folder))
                 Assert.True(f.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' WriteApp's script writes "$# $1" to a file beside itself. The folder name holds a space, so
    ''' the expected "1 &lt;path&gt;" shows the app got the saved path as one argument. WaitFor
    ''' allows up to 5 seconds because the process runs on its own.
    ''' </summary>
    <Fact>
    Public Sub SavedFileOpensInTheChosenApplication()
        OnUi(Sub()
                 Dim app = WriteApp()
                 Dim f = Start("Operation/AppNo", "1", "Operation/AppPath", app)
                 Dim saved = Shoot(f.tmnPhotoFence)
                 Assert.True(WaitFor(Function() File.Exists(app & ".out")))
                 Assert.Equal("1 " & saved, File.ReadAllText(app & ".out").Trim())
             End Sub)
    End Sub

    <Fact>
    Public Sub OneShotClosesAfterTheCapture()
        OnUi(Sub()
                 Dim f = Start("Operation/OneShotEndFlag", "True")
                 Shoot(f.tmnPhotoFence)
                 Assert.True(f.IsDisposed)
             End Sub)
    End Sub

    ''' <summary>
    ''' The shipped wav is copied to a fresh file with an old access time. An access time that moves
    ''' forward after the shot is the evidence that the sound was read.
    ''' </summary>
    <Fact>
    Public Sub ShutterSoundIsPlayedOnCapture()
        OnUi(Sub()
                 SoundPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".wav")
                 File.Copy(Path.Combine(ExeFolder, "Shutter.wav"), SoundPath)
                 File.SetLastAccessTime(SoundPath, New Date(2000, 1, 1))
                 Dim f = Start("Display/ShutterFlag", "True")
                 Shoot(f.tmnPhotoFence)
                 Assert.True(WaitFor(Function() File.GetLastAccessTime(SoundPath).Year > 2000))
             End Sub)
    End Sub

    ''' <summary>
    ''' The dialog's handler first records what it was opened with, then changes every control and
    ''' presses OK. PerformClick on btnSet ends the modal dialog, so tmnSetting.PerformClick can
    ''' return.
    ''' </summary>
    <Fact>
    Public Sub SettingsDialogStoresOnOk()
        OnUi(Sub()
                 Dim f = Start("File/Format", "3", "File/SaveFileHeader", "cap")
                 Dim shown As String = Nothing
                 WhenOpen("frmSetting", Sub(d)
                                            Dim s = CType(d, frmSetting)
                                            shown = s.txtSavePath.Text & "|" & s.cboFormat.Text & "|" & s.txtFileName.Text & "|" & s.chkTopMost.Checked
                                            s.cboFormat.Text = "JPEG"
                                            s.nudQuality.Value = 40
                                            s.txtFileName.Text = "new"
                                            s.cboFilePattern.SelectedIndex = 1
                                            s.cboStampList.SelectedIndex = 2
                                            s.chkTopMost.Checked = False
                                            s.chkVisibleOpacity.Checked = False
                                            s.chkVisibleSize.Checked = False
                                            s.chkPicCopy.Checked = True
                                            s.chkOneShotEnd.Checked = True
                                            s.chkLocationSave.Checked = True
                                            s.chkShutterSound.Checked = False
                                            s.nudTimerLimit.Value = 9
                                            s.rdoAppUse.Checked = True
                                            s.txtAppPath.Text = "/bin/true"
                                            s.btnSet.PerformClick()
                                        End Sub)
                 f.tmnSetting.PerformClick()
                 ' Format index 3 is expected to show as "PNG" in the combo box, and TopMostFlag
                 ' is expected to start checked.
                 Assert.Equal(Folder & "|PNG|cap|True", shown)
                 Assert.Equal(ImageFormat.Jpeg, DefaultFormat)
                 ' Combo box indices are stored as they are: pattern index 1 becomes 1 and stamp
                 ' index 2 becomes 2. Choosing rdoAppUse is expected to set AppNo to 1.
                 Assert.Equal({40, 1, 2, 9, 1}, {QualityValue, SaveFilePattern, SaveFileStamp, TimerLimit, AppNo})
                 Assert.Equal({"new", "/bin/true", Folder}, {SaveFileHeader, AppPath, SavePath})
                 Assert.Equal({False, False, False, True, True, True, False},
                              {TopMostFlag, OpacityFlag, SizeFlag, ClipBoardFlag, OneShotEndFlag, LocationFlag, NotSaveFlag})
                 Assert.False(f.TopMost)
                 ' Unchecking opacity and size is expected to collapse both panels of SP at once.
                 Assert.True(f.SP.Panel1Collapsed)
                 Assert.True(f.SP.Panel2Collapsed)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndCloses()
        OnUi(Sub()
                 Dim f = Start()
                 Dim shown As String = Nothing
                 WhenOpen("frmAbout", Sub(d)
                                          Dim a = CType(d, frmAbout)
                                          shown = a.lblTitle.Text & " " & a.lblVersion.Text
                                          a.btnOK.PerformClick()
                                      End Sub)
                 f.tmnAbout.PerformClick()
                 ' The label text is expected to be the title followed by the fixed prefix and the
                 ' assembly version.
                 Assert.Equal("CaptureD バージョン " & GetType(frmMain).Assembly.GetName.Version.ToString, shown)
                 ' After btnOK, no visible frmAbout may remain open.
                 Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(o) TypeOf o Is frmAbout AndAlso o.Visible))
             End Sub)
    End Sub

    <Fact>
    Public Sub OpacityBoxChangesTheWindowsOpacity()
        OnUi(Sub()
                 Dim f = Start()
                 f.nudOpacity.Value = 30
                 Assert.Equal(0.3, f.Opacity, 2)
             End Sub)
    End Sub

    ''' <summary>
    ''' A new Value alone is not what the test relies on. It then raises KeyDown with Enter for the
    ''' width box and Leave for the height box, through Control's protected methods, as a user would
    ''' commit each box. The reverse direction is checked by resizing the window and reading both
    ''' boxes as Decimals.
    ''' </summary>
    <Fact>
    Public Sub SizeBoxesAndWindowSizeFollowEachOther()
        OnUi(Sub()
                 Dim f = Start()
                 Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                 f.nudWidth.Value = 400
                 GetType(Control).GetMethod("OnKeyDown", flags).Invoke(f.nudWidth, {New KeyEventArgs(Keys.Enter)})
                 f.nudHeight.Value = 250
                 GetType(Control).GetMethod("OnLeave", flags).Invoke(f.nudHeight, {EventArgs.Empty})
                 Assert.Equal(New Size(400, 250), f.Size)
                 f.Size = New Size(350, 200)
                 Assert.Equal({350D, 200D}, {f.nudWidth.Value, f.nudHeight.Value})
             End Sub)
    End Sub

    ''' <summary>
    ''' The frame with the window system's own hit-test answer given by the test, since Mono's
    ''' default handler answers none.
    ''' </summary>
    Friend Class HitFrame
        Inherits frmMain
        ''' <summary>
        ''' Answer is the hit-test result that DefWndProc gives back in place of the window system's
        ''' own.
        ''' </summary>
        Public Answer As Integer
        Protected Overrides Sub DefWndProc(ByRef m As Message)
            ' Only message &H84 is answered from Answer; every other message goes to the base
            ' class.
            If m.Msg = &H84 Then m.Result = New IntPtr(Answer) Else MyBase.DefWndProc(m)
        End Sub
        ''' <summary>
        ''' Builds a message for this window and passes it through WndProc, so the result shows what
        ''' frmMain makes of the default answer.
        ''' </summary>
        Public Function Send(ByVal msg As Integer) As Integer
            Dim m = Message.Create(Handle, msg, IntPtr.Zero, IntPtr.Zero)
            WndProc(m)
            Return m.Result.ToInt32
        End Function
    End Class

    ''' <summary>
    ''' HitFrame is constructed directly, not through Start, but frmMain_Load still reads
    ''' Settings.xml, so the file is written first.
    ''' </summary>
    <Fact>
    Public Sub ClientAreaDragsAndRightClickShowsTheMenu()
        OnUi(Sub()
                 WriteSettings()
                 Dim f As New HitFrame
                 f.Show()
                 f.Answer = 1
                 ' A default answer of 1 is expected to come back as 2, while 17 is expected to
                 ' pass through unchanged.
                 Assert.Equal(2, f.Send(&H84))
                 f.Answer = 17
                 Assert.Equal(17, f.Send(&H84))
                 ' The test expects this message to show ContextMenuStrip1.
                 f.Send(&HA4)
                 Assert.True(f.ContextMenuStrip1.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' The three removed elements exercise the write-back of values that were never read from the
    ''' file. Each is expected to be written from the module's current value. LocationFlag True
    ''' makes the moved position and the new size expected in the file.
    ''' </summary>
    <Fact>
    Public Sub ExitWritesEverySettingBack()
        OnUi(Sub()
                 Dim f = Start("Display/LocationFlag", "True", "Operation/TimerLimit", Nothing, "Display/SizeFlag", Nothing,
                               "Display/ShutterFlag", Nothing, "File/Format", "1")
                 f.nudOpacity.Value = 40
                 f.Location = New Point(60, 70)
                 f.Size = New Size(320, 240)
                 f.tmnClose.PerformClick()
                 Dim doc = XDocument.Load(SettingsPath)
                 Dim read = Function(p As String) doc.Root.Element(p.Split("/"c)(0)).Element(p.Split("/"c)(1)).Value
                 ' Both arrays run in the same order, and read looks up each "Group/Element" path
                 ' in the rewritten file.
                 Assert.Equal({"40", "60", "70", "320", "240", "1", TimerLimit.ToString, SizeFlag.ToString, ShutterSound.ToString, Folder},
                              {"Display/Opacity", "Display/X", "Display/Y", "Display/Width", "Display/Height", "File/Format",
                               "Operation/TimerLimit", "Display/SizeFlag", "Display/ShutterFlag", "File/SavePath"}.Select(read))
             End Sub)
    End Sub

End Class
