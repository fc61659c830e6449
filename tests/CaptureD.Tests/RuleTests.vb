''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Both frames share the module fields, so the second Start sees a SavePath and sound path that
    ''' the first one already changed. A folder that does not exist and an empty SavePath are both
    ''' expected to fall back to the desktop, and a missing sound file turns ShutterSound off even
    ''' when ShutterFlag is True.
    ''' </summary>
    <Fact>
    Public Sub StartFallsBackForMissingFolderAndSound()
        OnUi(Sub()
                 Dim desktop = My.Computer.FileSystem.SpecialDirectories.Desktop
                 Start("File/SavePath", "/no/such/folder")
                 Assert.Equal(desktop, SavePath)
                 SoundPath = "/no/such/shutter.wav"
                 Start("File/SavePath", "", "Display/ShutterFlag", "True")
                 Assert.Equal(desktop, SavePath)
                 Assert.False(ShutterSound)
             End Sub)
    End Sub

    ''' <summary>
    ''' Each spec is "pattern stamp header". It sets the module fields directly between shots on the
    ''' same frame, and the last spec has an empty header.
    ''' </summary>
    <Fact>
    Public Sub FileNamesByPatternStampAndNumbering()
        OnUi(Sub()
                 Dim f = Start("File/SaveFileHeader", "cap", "File/FilePettern", "0")
                 Dim today = Date.Now.ToString("yyyyMMdd")
                 Dim shots As New List(Of String)
                 For Each c In {"0 0 cap", "0 0 cap", "0 0 cap", "1 0 cap", "3 0 cap", "1 1 cap", "1 2 cap", "4 0 cap", "4 0 cap", "0 0 "}
                     Dim parts = c.Split(" "c)
                     SaveFilePattern = CInt(parts(0))
                     SaveFileStamp = CInt(parts(1))
                     SaveFileHeader = parts(2)
                     shots.Add(Path.GetFileName(Shoot(f.tmnPhotoFence)))
                 Next
                 ' Pattern 0 is expected to number repeats as cap, cap_1, cap_2. Pattern 1 is
                 ' expected to give the date alone, and pattern 3 the date followed by the header.
                 Assert.Equal({"cap.png", "cap_1.png", "cap_2.png", today & ".png", today & "cap.png"}, shots.Take(5))
                 ' Stamp 1 is expected to give six digits, and stamp 2 the date followed by six
                 ' digits.
                 Assert.Matches("^\d{6}\.png$", shots(5))
                 Assert.Matches("^" & today & "\d{6}\.png$", shots(6))
                 ' Pattern 4 is expected to number from 1. The empty header with pattern 0 then
                 ' gives 3.png, because 1.png and 2.png are already in the folder.
                 Assert.Equal({"1.png", "2.png", "3.png"}, shots.Skip(7))
             End Sub)
    End Sub

    <Fact>
    Public Sub JpegIsSavedWithTheQualitySetting()
        OnUi(Sub()
                 ' The same frame shoots twice, first at quality 100 and then at quality 10 set
                 ' straight in the module.
                 Dim f = Start("File/Format", "2", "File/Quality", "100")
                 Dim fine = Shoot(f.tmnPhotoFence)
                 QualityValue = 10
                 Dim coarse = Shoot(f.tmnPhotoFence)
                 Assert.EndsWith(".jpeg", fine)
                 ' A lower JPEG quality gives larger quantizer values, so the quality-100 file
                 ' must have the smaller first entry.
                 Assert.True(FirstQuantizer(fine) < FirstQuantizer(coarse))
             End Sub)
    End Sub

    ''' <summary>
    ''' The first value of a JPEG file's first quantization table, of 8 or 16 bits: 1 at quality 100.
    ''' </summary>
    Private Shared Function FirstQuantizer(ByVal jpeg As String) As Integer
        ' The file must start with the JPEG start marker FF D8 before the scan begins.
        Dim bytes = File.ReadAllBytes(jpeg)
        Assert.Equal({&HFF, &HD8}, bytes.Take(2).Select(Function(b) CInt(b)))
        ' The loop stops 6 bytes before the end, so bytes(i + 6) stays in range.
        For i = 2 To bytes.Length - 6
            If bytes(i) = &HFF AndAlso bytes(i + 1) = &HDB Then
                ' After the FF DB marker come two length bytes, then a byte whose high nibble
                ' gives the precision. Precision 0 reads one byte; any other precision reads two
                ' bytes, high byte first. For example, 0x10 followed by 00 02 gives 0 * 256 + 2 =
                ' 2.
                Return If(bytes(i + 4) >> 4 = 0, bytes(i + 5), bytes(i + 5) * 256 + bytes(i + 6))
            End If
        Next
        Throw New InvalidDataException("no quantization table")
    End Function

    ''' <summary>
    ''' The first click only copies the image, so nothing is saved. The second click saves a file
    ''' but has AppNo 0. The app must start for neither; the one-second sleep gives any wrongly
    ''' started process time to write its .out file.
    ''' </summary>
    <Fact>
    Public Sub ApplicationIsNotStartedWithoutASavedFile()
        OnUi(Sub()
                 Dim app = WriteApp()
                 Dim f = Start("Operation/AppNo", "1", "Operation/AppPath", app, "Operation/ClipboardFlag", "True", "Operation/NotSaveFlag", "True")
                 f.tmnPhotoFence.PerformClick()
                 NotSaveFlag = False
                 AppNo = 0
                 Shoot(f.tmnPhotoFence)
                 Threading.Thread.Sleep(1000)
                 Assert.False(File.Exists(app & ".out"))
             End Sub)
    End Sub

    ''' <summary>
    ''' Deleting the save folder makes the save fail. Each WhenOpen timer stops after it finds one
    ''' form, so the second capture needs a handler of its own.
    ''' </summary>
    <Fact>
    Public Sub SaveErrorIsReportedAndTheFrameShown()
        OnUi(Sub()
                 Dim f = Start()
                 Directory.Delete(Folder)
                 Dim caption As String = Nothing
                 WhenOpen("MessageBoxForm", Sub(box)
                                                caption = box.Text
                                                box.Close()
                                            End Sub)
                 f.tmnPhotoFence.PerformClick()
                 Assert.Equal("エラー発生", caption)
                 Assert.True(f.Visible)
                 WhenOpen("MessageBoxForm", Sub(box) box.Close())
                 f.tmnPhotoDesktop.PerformClick()
                 Assert.True(f.Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' seen records nine states in order. Checking NotSave leaves it enabled and keeps rdoAppNone.
    ''' Unchecking PicCopy disables and clears NotSave. Choosing rdoAppUse disables and clears
    ''' NotSave, and fills the empty app path with the value the test checks. The quality box is
    ''' hidden until the format is JPEG.
    ''' </summary>
    <Fact>
    Public Sub SettingsDialogRulesAndCancel()
        OnUi(Sub()
                 Dim f = Start("File/Format", "3", "File/SaveFileHeader", "cap", "Operation/ClipboardFlag", "True")
                 Dim seen As New List(Of Boolean)
                 Dim header As String = Nothing
                 WhenOpen("frmSetting", Sub(d)
                                            Dim s = CType(d, frmSetting)
                                            s.chkNotSave.Checked = True
                                            seen.AddRange({s.chkNotSave.Enabled, s.rdoAppNone.Checked})
                                            s.chkPicCopy.Checked = False
                                            seen.AddRange({s.chkNotSave.Enabled, s.chkNotSave.Checked})
                                            s.chkPicCopy.Checked = True
                                            s.chkNotSave.Checked = True
                                            s.txtAppPath.Text = ""
                                            s.rdoAppUse.Checked = True
                                            seen.AddRange({s.chkNotSave.Enabled, s.chkNotSave.Checked, s.txtAppPath.Text = "mspaint"})
                                            seen.Add(s.nudQuality.Visible)
                                            s.cboFormat.Text = "JPEG"
                                            seen.Add(s.nudQuality.Visible)
                                            s.txtFileName.Text = "a\b/c:d*e?f""g<h>i|j"
                                            header = s.txtFileName.Text
                                            s.btnCancel.PerformClick()
                                        End Sub)
                 f.tmnSetting.PerformClick()
                 Assert.Equal({True, True, False, False, False, False, True, False, True}, seen)
                 ' Every character that checkFileName strips is expected to be removed from the
                 ' header box as it is typed.
                 Assert.Equal("abcdefghij", header)
                 ' Cancel must leave the module unchanged: the header stays cap, the format stays
                 ' Png and AppNo stays 0.
                 Assert.Equal({"cap", "Png", "0"}, {SaveFileHeader, DefaultFormat.ToString, AppNo.ToString})
             End Sub)
    End Sub

    ''' <summary>
    ''' The path is emptied after rdoAppUse is chosen, because choosing it fills the path in. The
    ''' message-box handler is registered inside the dialog's handler so that it runs in the modal
    ''' loop that btnSet's refusal opens.
    ''' </summary>
    <Fact>
    Public Sub EmptyApplicationPathIsRefused()
        OnUi(Sub()
                 Dim f = Start()
                 Dim caption As String = Nothing
                 Dim stillOpen As Boolean
                 WhenOpen("frmSetting", Sub(d)
                                            Dim s = CType(d, frmSetting)
                                            s.rdoAppUse.Checked = True
                                            s.txtAppPath.Text = ""
                                            WhenOpen("MessageBoxForm", Sub(box)
                                                                           caption = box.Text
                                                                           box.Close()
                                                                       End Sub)
                                            s.btnSet.PerformClick()
                                            stillOpen = s.Visible
                                            s.btnCancel.PerformClick()
                                        End Sub)
                 f.tmnSetting.PerformClick()
                 Assert.Equal("注意", caption)
                 ' The refusal must keep the dialog open. Cancel then closes it, leaving AppNo at
                 ' 0.
                 Assert.True(stillOpen)
                 Assert.Equal(0, AppNo)
             End Sub)
    End Sub

    ''' <summary>
    ''' Without LocationFlag in the changes, the stored X 11 and Width 0 are expected to survive
    ''' exit, even though the frame was moved and resized.
    ''' </summary>
    <Fact>
    Public Sub ExitKeepsTheStoredPositionWithoutLocationFlag()
        OnUi(Sub()
                 Dim f = Start("Display/X", "11", "Display/Width", "0")
                 f.Location = New Point(60, 70)
                 f.Size = New Size(320, 240)
                 f.tmnClose.PerformClick()
                 Dim display = XDocument.Load(SettingsPath).Root.Element("Display")
                 Assert.Equal({"11", "0"}, {display.Element("X").Value, display.Element("Width").Value})
             End Sub)
    End Sub

End Class
