' Runs a borderless capture frame that saves screenshots of the area it covers, or of the whole
' display. frmMain_Load reads Settings.xml into shared settings fields and control values, and
' frmMain_FormClosing writes those fields back to the same file. Both capture paths hide the form,
' then call getCaptureD, then ImageSaveFile, and then executeAfter, which decides whether the form
' reappears or closes. getFileName builds a name that does not collide with existing files.
' WndProc makes the whole client area drag the window and open the context menu.
Imports System.IO
Imports System.Xml

Public Class frmMain


    ''' <summary>
    ''' Settings.xml must sit next to the executable and contain every non-optional node, because
    ''' each SelectSingleNode result is used without a null check. InnerText strings are converted
    ''' implicitly to Integer or Boolean, so flags must read "True" or "False" (the form ToString
    ''' writes back on closing) and numbers must be integers.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim xmlDoc As New XmlDocument

        Dim iRtn As Integer = 0
        Dim iX As Integer = 0
        Dim iY As Integer = 0

        CanFormat(0) = System.Drawing.Imaging.ImageFormat.Bmp
        CanFormat(1) = System.Drawing.Imaging.ImageFormat.Gif
        CanFormat(2) = System.Drawing.Imaging.ImageFormat.Jpeg
        CanFormat(3) = System.Drawing.Imaging.ImageFormat.Png
        CanFormat(4) = System.Drawing.Imaging.ImageFormat.Tiff

        CanFilePattern(0) = "文字列"
        CanFilePattern(1) = "スタンプ"
        CanFilePattern(2) = "文字列 + スタンプ"
        CanFilePattern(3) = "スタンプ + 文字列"
        CanFilePattern(4) = "（連番のみ）"

        CanStamp(0) = "日付"
        CanStamp(1) = "時刻"
        CanStamp(2) = "日付 + 時刻"

        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(My.Application.Info.DirectoryPath & "\Settings.xml")

        ' The stored number is an index into CanFormat, so 0 to 4 pick Bmp, Gif, Jpeg, Png or
        ' Tiff; the closing handler writes the same index back.
        iRtn = xmlDoc.SelectSingleNode("/Root/File/Format").InnerText
        DefaultFormat = CanFormat(iRtn)

        nudOpacity.Value = CInt(xmlDoc.SelectSingleNode("/Root/Display/Opacity").InnerText)
        OpacityFlag = xmlDoc.SelectSingleNode("/Root/Display/OpacityFlag").InnerText
        TopMostFlag = xmlDoc.SelectSingleNode("/Root/Display/TopMostFlag").InnerText

        ' OpacityFlag shows or hides the opacity controls together with the execute button, and
        ' collapsing Panel1 frees their space.
        nudOpacity.Visible = OpacityFlag
        lblOpacity.Visible = OpacityFlag
        btnExecute.Visible = OpacityFlag
        SP.Panel1Collapsed = Not OpacityFlag

        Me.TopMost = TopMostFlag

        ClipBoardFlag = xmlDoc.SelectSingleNode("/Root/Operation/ClipboardFlag").InnerText
        ' LocationFlag is only read here; it takes effect at closing, where it decides whether
        ' position and size are written back.
        LocationFlag = xmlDoc.SelectSingleNode("/Root/Display/LocationFlag").InnerText
        NotSaveFlag = xmlDoc.SelectSingleNode("/Root/Operation/NotSaveFlag").InnerText

        SavePath = xmlDoc.SelectSingleNode("/Root/File/SavePath").InnerText
        ' An empty or no-longer-existing folder falls back to the desktop, so later saves always
        ' have a folder that existed at startup.
        If SavePath.Length = 0 Or Not Directory.Exists(SavePath) Then
            SavePath = My.Computer.FileSystem.SpecialDirectories.Desktop
        End If

        SaveFileHeader = xmlDoc.SelectSingleNode("/Root/File/SaveFileHeader").InnerText
        SaveFilePattern = xmlDoc.SelectSingleNode("/Root/File/FilePettern").InnerText
        SaveFileStamp = xmlDoc.SelectSingleNode("/Root/File/FileStamp").InnerText
        QualityValue = xmlDoc.SelectSingleNode("/Root/File/Quality").InnerText

        OneShotEndFlag = xmlDoc.SelectSingleNode("/Root/Operation/OneShotEndFlag").InnerText

        AppNo = xmlDoc.SelectSingleNode("/Root/Operation/AppNo").InnerText
        AppPath = xmlDoc.SelectSingleNode("/Root/Operation/AppPath").InnerText

        iX = xmlDoc.SelectSingleNode("/Root/Display/X").InnerText
        iY = xmlDoc.SelectSingleNode("/Root/Display/Y").InnerText
        ' A stored position is applied only when both coordinates are positive, so a 0 from a file
        ' that never saved a position leaves the default placement.
        If iX > 0 And iY > 0 Then
            Me.Left = iX
            Me.Top = iY
        End If

        iX = xmlDoc.SelectSingleNode("/Root/Display/Width").InnerText
        iY = xmlDoc.SelectSingleNode("/Root/Display/Height").InnerText
        If iX > 0 And iY > 0 Then
            Me.Width = iX
            Me.Height = iY

            ' The size boxes are filled directly because they mirror the window size; the
            ' SizeChanged handler does the same on later resizes.
            nudHeight.Value = iY
            nudWidth.Value = iX
        End If

        ' TimerLimit, SizeFlag and ShutterFlag are optional nodes; when one is absent the field
        ' keeps its prior value, and the closing handler adds the node.
        If xmlDoc.SelectSingleNode("/Root/Operation/TimerLimit") IsNot Nothing Then
            TimerLimit = xmlDoc.SelectSingleNode("/Root/Operation/TimerLimit").InnerText
        End If

        If xmlDoc.SelectSingleNode("/Root/Display/SizeFlag") IsNot Nothing Then
            SizeFlag = xmlDoc.SelectSingleNode("/Root/Display/SizeFlag").InnerText
        End If

        If xmlDoc.SelectSingleNode("/Root/Display/ShutterFlag") IsNot Nothing Then
            ShutterSound = xmlDoc.SelectSingleNode("/Root/Display/ShutterFlag").InnerText
            ' The shutter sound stays off when the sound file is missing, so getCaptureD never
            ' tries to play a nonexistent file.
            If Not File.Exists(SoundPath) Then
                ShutterSound = False
            End If
        End If


        lblSize.Visible = SizeFlag
        lblSizeHead.Visible = SizeFlag
        nudHeight.Visible = SizeFlag
        nudWidth.Visible = SizeFlag
        SP.Panel2Collapsed = Not SizeFlag

    End Sub


    ''' <summary>
    ''' Changes two non-client messages so the borderless frame can be dragged and right-clicked
    ''' anywhere.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        Const WM_NCHITTEST As Integer = &H84
        Const WM_NCRBUTTONDOWN As Integer = &HA4

        Dim pt As New Point

        Select Case m.Msg

            Case WM_NCHITTEST

                'クライアント領域をドラッグしてウィンドウを移動可能にする
                MyBase.WndProc(m)

                ' A hit-test result of 1 (HTCLIENT) becomes 2 (HTCAPTION), so Windows treats a
                ' press inside the client area as a press on the title bar. Return keeps the base
                ' handler from running a second time and overwriting the result.
                If m.Result.ToInt32 = 1 Then

                    m.Result = 2

                End If

                Return

            ' Because client-area hits now report as caption, a right-click there comes as a
            ' non-client button message. The menu is placed at the cursor position relative to the
            ' form, and the message then also goes on to the base handler.
            Case WM_NCRBUTTONDOWN

                'ウィンドウ上で右クリックできるようにする（サイズ変更アイコン上を除く）
                pt.X = Cursor.Position.X - Me.Location.X
                pt.Y = Cursor.Position.Y - Me.Location.Y
                ContextMenuStrip1.Show(Me, pt)

        End Select

        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Copies the screen rectangle rc into a new bitmap of the same size, drawn at 0,0. The caller
    ''' has already hidden the form, and the 100 ms pause sits between that and the copy. The bitmap
    ''' is returned undisposed for the caller to save; only the Graphics object is disposed.
    ''' </summary>
    Private Function getCaptureD(ByVal rc As Rectangle) As Image

        Dim img As Image
        Dim g As Graphics

        img = New Bitmap(rc.Width, rc.Height)
        g = Graphics.FromImage(img)
        System.Threading.Thread.Sleep(100)

        If ShutterSound Then
            My.Computer.Audio.Play(SoundPath)
        End If

        g.CopyFromScreen(rc.X, rc.Y, 0, 0, rc.Size)
        g.Dispose()

        ' The clipboard receives the image before any saving, so it gets the image even when
        ' NotSaveFlag skips the file.
        If ClipBoardFlag Then
            Clipboard.SetImage(img)
        End If

        getCaptureD = img

    End Function

    ''' <summary>
    ''' Captures the rectangle given by getDisplaySize, the combined screen area used for the
    ''' whole-desktop shot.
    ''' </summary>
    Private Function getCaptureD() As Image

        getCaptureD = getCaptureD(getDisplaySize())

    End Function
    ''' <summary>
    ''' Returns the full saved path, "NotSave", or an empty string when saving failed. The name
    ''' comes from getFileName, so it never replaces an existing file at the moment it is chosen.
    ''' </summary>
    Private Function ImageSaveFile(ByVal image As Image) As String

        Dim strFileName As String = String.Empty
        Dim encoder As System.Drawing.Imaging.ImageCodecInfo = Nothing
        Dim encoderParameter As System.Drawing.Imaging.EncoderParameter = Nothing
        Dim encoderParameters As New System.Drawing.Imaging.EncoderParameters(1)

        ' "NotSave" is non-empty so the caller still runs executeAfter; an empty return means the
        ' save failed: executeAfter is skipped and the caller shows the frame again.
        If NotSaveFlag Then
            Return "NotSave"
        Else
            strFileName = System.IO.Path.Combine(SavePath, getFileName)
        End If

        Try
            ' Formats are compared by their names. Every format except JPEG is saved with its
            ' default encoder settings.
            If DefaultFormat.ToString <> System.Drawing.Imaging.ImageFormat.Jpeg.ToString Then
                image.Save(strFileName, DefaultFormat)
            Else
                '画像フォーマットがJPEGの場合の処理
                '現在のシステムにインストールされている
                'JPEGのエンコーダを取得する
                Dim eI As System.Drawing.Imaging.ImageCodecInfo
                For Each eI In System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
                    If eI.FormatID = System.Drawing.Imaging.ImageFormat.Jpeg.Guid Then
                        encoder = eI
                        Exit For
                    End If
                Next eI

                'パラメータの品質を設定する
                encoderParameter = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, QualityValue)
                encoderParameters.Param(0) = encoderParameter
                image.Save(strFileName, encoder, encoderParameters)
            End If
            ImageSaveFile = strFileName
        Catch ex As Exception
            MessageBox.Show("画像保存時にエラーが発生しました。" + vbCrLf + "作成者にお問い合わせください。" + vbCrLf + ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ImageSaveFile = String.Empty
        End Try

    End Function

    Private Sub tmnPhotoFence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnPhotoFence.Click, btnExecute.Click

        ExecutePhotoFence()

    End Sub

    ''' <summary>
    ''' Captures exactly the screen area under the window. The bounds are read before hiding, then
    ''' the form is hidden so the frame is not in the picture. Any failure, including one in the
    ''' capture, shows a message and makes the form visible again, so it never stays hidden after an
    ''' error.
    ''' </summary>
    Private Sub ExecutePhotoFence()

        Dim image As Image = Nothing
        Dim rc As Rectangle = Nothing
        Dim strPath As String = Nothing

        Try
            rc = New Rectangle(Me.Location.X, Me.Location.Y, Me.Size.Width, Me.Size.Height)
            Me.Visible = False
            image = getCaptureD(rc)
            strPath = ImageSaveFile(image)
            If strPath.Length > 0 Then
                executeAfter(strPath)
            Else
                Me.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show("撮影時にエラーが発生しました。" + vbCrLf + "作成者にお問い合わせください。" + vbCrLf + ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as ExecutePhotoFence but over the whole display rectangle, and without its own
    ''' exception handler.
    ''' </summary>
    Private Sub tmnPhotoDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnPhotoDesktop.Click

        Dim image As Image = Nothing
        Dim strPath As String = Nothing

        Me.Visible = False
        image = getCaptureD()
        strPath = ImageSaveFile(image)
        If strPath.Length > 0 Then
            executeAfter(strPath)
        Else
            Me.Visible = True
        End If

    End Sub
    Private Sub executeAfter(ByVal strPath As String)

        ' An external program is started only for a real saved file. Process.Start takes the
        ' program's path as it is, spaces and all; the saved file's path is quoted as its argument.
        If Not NotSaveFlag And AppNo > 0 And AppPath.Length > 0 Then
            Process.Start(AppPath, """" & strPath & """")
        End If

        ' With OneShotEndFlag set, the form closes after one capture, and FormClosing then saves
        ' the settings. Otherwise the hidden frame reappears.
        If Not OneShotEndFlag Then
            Me.Visible = True
        Else
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' TopMost is cleared while the modal dialog is open and restored from TopMostFlag afterwards.
    ''' The control visibility is then reapplied from OpacityFlag and SizeFlag, so the values they
    ''' hold when the dialog closes take effect at once.
    ''' </summary>
    Private Sub tmnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnSetting.Click

        Me.TopMost = False
        frmSetting.ShowDialog()
        Me.TopMost = TopMostFlag

        nudOpacity.Visible = OpacityFlag
        lblOpacity.Visible = OpacityFlag
        btnExecute.Visible = OpacityFlag
        SP.Panel1Collapsed = Not OpacityFlag

        nudHeight.Visible = SizeFlag
        nudWidth.Visible = SizeFlag
        lblSize.Visible = SizeFlag
        lblSizeHead.Visible = SizeFlag
        SP.Panel2Collapsed = Not SizeFlag

    End Sub

    Private Sub tmnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnClose.Click

        Me.Close()

    End Sub

    Private Sub tmnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnAbout.Click
        Me.TopMost = False
        frmAbout.ShowDialog()
        Me.TopMost = TopMostFlag

    End Sub

    Private Sub nudOpacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpacity.ValueChanged

        ' The box holds a percentage and Opacity takes 0 to 1, so a value of 80 gives 0.8.
        Me.Opacity = nudOpacity.Value / 100

    End Sub

    ''' <summary>
    ''' Saves every settings field back into Settings.xml, loading the existing file first so nodes
    ''' not set here are kept.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim xmlDoc As New XmlDocument

        Dim imf As Integer = 0
        Dim nRootNode As XmlNode
        Dim nE As XmlElement

        ' Finds DefaultFormat's index in CanFormat by name, so it matches the index form that the
        ' load step reads; Png, for example, stores 3.
        For imf = 0 To UBound(CanFormat)
            If CanFormat(imf).ToString = DefaultFormat.ToString Then
                Exit For
            End If
        Next

        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(My.Application.Info.DirectoryPath & "\Settings.xml")

        xmlDoc.SelectSingleNode("/Root/File/Format").InnerText = imf.ToString
        xmlDoc.SelectSingleNode("/Root/File/SavePath").InnerText = SavePath
        xmlDoc.SelectSingleNode("/Root/File/SaveFileHeader").InnerText = SaveFileHeader
        xmlDoc.SelectSingleNode("/Root/File/FilePettern").InnerText = SaveFilePattern.ToString
        xmlDoc.SelectSingleNode("/Root/File/FileStamp").InnerText = SaveFileStamp.ToString
        xmlDoc.SelectSingleNode("/Root/File/Quality").InnerText = QualityValue.ToString

        xmlDoc.SelectSingleNode("/Root/Display/Opacity").InnerText = nudOpacity.Value.ToString
        xmlDoc.SelectSingleNode("/Root/Display/TopMostFlag").InnerText = TopMostFlag.ToString
        xmlDoc.SelectSingleNode("/Root/Display/OpacityFlag").InnerText = OpacityFlag.ToString

        xmlDoc.SelectSingleNode("/Root/Operation/ClipboardFlag").InnerText = ClipBoardFlag.ToString
        xmlDoc.SelectSingleNode("/Root/Display/LocationFlag").InnerText = LocationFlag.ToString
        xmlDoc.SelectSingleNode("/Root/Operation/NotSaveFlag").InnerText = NotSaveFlag.ToString
        xmlDoc.SelectSingleNode("/Root/Operation/OneShotEndFlag").InnerText = OneShotEndFlag.ToString
        xmlDoc.SelectSingleNode("/Root/Operation/AppNo").InnerText = AppNo.ToString
        xmlDoc.SelectSingleNode("/Root/Operation/AppPath").InnerText = AppPath

        ' Position and size are written only with LocationFlag set; otherwise the file keeps its
        ' earlier values, which the next start applies again.
        If LocationFlag Then
            xmlDoc.SelectSingleNode("/Root/Display/X").InnerText = Me.Location.X.ToString
            xmlDoc.SelectSingleNode("/Root/Display/Y").InnerText = Me.Location.Y.ToString

            xmlDoc.SelectSingleNode("/Root/Display/Width").InnerText = Me.Size.Width.ToString
            xmlDoc.SelectSingleNode("/Root/Display/Height").InnerText = Me.Size.Height.ToString
        End If

        ' Optional nodes missing from an older file are created under their parent here, so the
        ' next load finds them.
        If xmlDoc.SelectSingleNode("/Root/Operation/TimerLimit") Is Nothing Then

            nRootNode = xmlDoc.SelectSingleNode("/Root/Operation")

            nE = xmlDoc.CreateElement("TimerLimit")
            nE.InnerText = TimerLimit.ToString
            nRootNode.AppendChild(nE)
        Else
            xmlDoc.SelectSingleNode("/Root/Operation/TimerLimit").InnerText = TimerLimit.ToString
        End If

        If xmlDoc.SelectSingleNode("/Root/Display/SizeFlag") Is Nothing Then

            nRootNode = xmlDoc.SelectSingleNode("/Root/Display")

            nE = xmlDoc.CreateElement("SizeFlag")
            nE.InnerText = SizeFlag.ToString
            nRootNode.AppendChild(nE)
        Else
            xmlDoc.SelectSingleNode("/Root/Display/SizeFlag").InnerText = SizeFlag.ToString
        End If

        If xmlDoc.SelectSingleNode("/Root/Display/ShutterFlag") Is Nothing Then

            nRootNode = xmlDoc.SelectSingleNode("/Root/Display")

            nE = xmlDoc.CreateElement("ShutterFlag")
            nE.InnerText = ShutterSound.ToString
            nRootNode.AppendChild(nE)
        Else
            xmlDoc.SelectSingleNode("/Root/Display/ShutterFlag").InnerText = ShutterSound.ToString
        End If

        xmlDoc.Save(My.Application.Info.DirectoryPath & "\Settings.xml")

    End Sub

    ''' <summary>
    ''' Builds "name.ext", with the extension taken from the lowercased format name (such as "png"
    ''' or "jpeg"). On a collision it appends "_1", "_2" and so on until a free name is found.
    ''' </summary>
    Private Function getFileName() As String

        Dim strSaveFileName As String = String.Empty
        Dim strFileName As String = String.Empty
        Dim strDateTimeString As String = String.Empty
        Dim blnExistFile As Boolean = False
        Dim intBackup As Integer = 0

        ' 0 gives yyyyMMdd, 1 gives HHmmss, and any other value gives both joined as
        ' yyyyMMddHHmmss.
        Select Case SaveFileStamp

            Case 0
                strDateTimeString = Date.Now.ToString("yyyyMMdd")

            Case 1
                strDateTimeString = DateTime.Now.ToString("HHmmss")

            Case Else
                strDateTimeString = DateTime.Now.ToString("yyyyMMddHHmmss")

        End Select


        ' 0 is the header alone, 1 the stamp alone, 2 header then stamp, and 3 stamp then header.
        ' Any other value gives an empty base, which means number-only names.
        Select Case SaveFilePattern

            Case 0
                strFileName = SaveFileHeader

            Case 1
                strFileName = strDateTimeString

            Case 2
                strFileName = SaveFileHeader & strDateTimeString

            Case 3
                strFileName = strDateTimeString & SaveFileHeader

            Case Else
                strFileName = String.Empty

        End Select

        blnExistFile = My.Computer.FileSystem.FileExists(SavePath & "\" & strFileName & "." & DefaultFormat.ToString.ToLower)

        strSaveFileName = strFileName & "." & DefaultFormat.ToString.ToLower

        ' An empty base always enters the numbering loop, so names run "1.png", "2.png" and so on,
        ' and a bare ".png" is never produced.
        If strFileName.Length = 0 Then
            blnExistFile = True
        End If

        ' Example with base "cap" and Png: if cap.png exists, cap_1.png is checked next, then
        ' cap_2.png, and the first missing one is returned.
        Do While blnExistFile

            intBackup += 1

            If strFileName.Length = 0 Then
                blnExistFile = My.Computer.FileSystem.FileExists(SavePath & "\" & intBackup & "." & DefaultFormat.ToString.ToLower)
                strSaveFileName = intBackup & "." & DefaultFormat.ToString.ToLower
            Else
                blnExistFile = My.Computer.FileSystem.FileExists(SavePath & "\" & strFileName & "_" & intBackup & "." & DefaultFormat.ToString.ToLower)
                strSaveFileName = strFileName & "_" & intBackup & "." & DefaultFormat.ToString.ToLower
            End If

        Loop

        getFileName = strSaveFileName

    End Function

    ''' <summary>
    ''' Each screen whose Bounds.X is greater than its Bounds.Y adds its width; any other screen
    ''' adds its height, and a zero side takes that screen's size. For screens at (0,0) and
    ''' (1920,0), both 1920x1080, the first sets 1920x1080 and the second adds 1920, giving
    ''' 3840x1080 at origin 0,0.
    ''' </summary>
    Private Function getDisplaySize() As Rectangle

        Dim rc As Rectangle

        'Screen復数の場合は合計(とりあえず横並び前提)
        For Each s As Screen In Screen.AllScreens
            If s.Bounds.X > s.Bounds.Y Then
                rc.Width += s.Bounds.Width
            Else
                rc.Height += s.Bounds.Height
            End If
            If rc.Width = 0 Then
                rc.Width = s.Bounds.Width
            End If
            If rc.Height = 0 Then
                rc.Height = s.Bounds.Height
            End If
        Next s

        getDisplaySize = rc

    End Function

    ''' <summary>
    ''' Values below a box's Minimum are raised to that minimum before assignment, so a small window
    ''' does not push Value under its lower bound.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        'ウィンドウのサイズをテキストボックスの値に表示反映する
        If Me.Width >= nudWidth.Minimum Then
            nudWidth.Value = Me.Width
        Else
            nudWidth.Value = nudWidth.Minimum
        End If
        If Me.Height >= nudHeight.Minimum Then
            nudHeight.Value = Me.Height
        Else
            nudHeight.Value = nudHeight.Minimum
        End If

    End Sub

    Private Sub ChangeSizeControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudHeight.Leave, nudWidth.Leave

        'サイズを変更する
        ChangeSizeValue()

    End Sub

    ''' <summary>
    ''' Setting Width and Height raises SizeChanged, which writes the final size back into the
    ''' boxes.
    ''' </summary>
    Private Sub ChangeSizeValue()

        'テキストボックスの値をウィンドウのサイズに反映する
        Me.Width = nudWidth.Value
        Me.Height = nudHeight.Value

    End Sub
    Private Sub KeyPressSizeControl(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudWidth.KeyDown, nudHeight.KeyDown

        'ENTERキーが押されたときにウィンドウのサイズを変更する
        If e.KeyValue() = Keys.Enter Then
            ChangeSizeValue()
        End If

    End Sub


    ''' <summary>
    ''' TimerLimit is in seconds, so 5 gives a 5000 ms wait. The wait starts after the message box
    ''' is dismissed, and it runs on the UI thread, so the form does not respond during it. TopMost
    ''' is off for the wait and the capture, then restored from TopMostFlag.
    ''' </summary>
    Private Sub tmnPhotoTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnPhotoTimer.Click


        Dim intSleep As Integer = TimerLimit * 1000

        MessageBox.Show(TimerLimit & "秒後にウィンドウの範囲にある状態を撮影します")

        Me.TopMost = False

        Threading.Thread.Sleep(intSleep)

        ExecutePhotoFence()

        Me.TopMost = TopMostFlag

    End Sub

    ''' <summary>
    ''' Selects the whole shown number, such as all 3 digits of 640, so typing replaces the value
    ''' instead of adding to it.
    ''' </summary>
    Private Sub nudWidth_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWidth.Enter

        nudWidth.Select(0, nudWidth.Value.ToString.Length)

    End Sub

    Private Sub nudHeight_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudHeight.Enter

        nudHeight.Select(0, nudHeight.Value.ToString.Length)

    End Sub

    Private Sub nudOpacity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOpacity.Enter

        nudOpacity.Select(0, nudOpacity.Value.ToString.Length)

    End Sub

End Class
