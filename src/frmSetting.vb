' A settings dialog that copies shared global values into its controls on load and writes them
' back only when the Set button is pressed, so Cancel leaves every global untouched. The format,
' stamp and file-pattern lists are filled from the CanFormat, CanStamp and CanFilePattern arrays,
' and their selected indexes map straight back into those arrays. Check-box and radio handlers
' keep the rule that "don't save" needs clipboard copy on and no application to open the image.
Imports System.Drawing.Imaging

Public Class frmSetting

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '画像の形式

        Dim i As Integer
        ' Items are added in array order, so a combo index equals the array index that
        ' btnSet_Click reads back.
        For i = 0 To UBound(CanFormat)
            cboFormat.Items.Add(CanFormat(i).ToString.ToUpper)
        Next

        'スタンプ

        For i = 0 To UBound(CanStamp)
            cboStampList.Items.Add(CanStamp(i))
        Next

        'ファイル名パターン

        For i = 0 To UBound(CanFilePattern)
            cboFilePattern.Items.Add(CanFilePattern(i))
        Next


    End Sub

    ''' <summary>
    ''' Validates first, then commits every control to the globals and closes; an empty application
    ''' path blocks the commit entirely.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If rdoAppUse.Checked And txtAppPath.Text.Length = 0 Then
            MessageBox.Show("画像を開くアプリケーションを選択してください", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' This relies on cboFormat having a selection, which frmSetting_Load sets by matching the
        ' upper-cased format name.
        DefaultFormat = CanFormat(cboFormat.SelectedIndex)   '次回からのデフォルト形式を決定
        OpacityFlag = chkVisibleOpacity.Checked             '透明度を変更するバーを表示するかのフラグ
        ClipBoardFlag = chkPicCopy.Checked                  'クリップボードにも画像を渡すかのフラグ
        NotSaveFlag = chkNotSave.Checked                  '画像ファイルに保存するかしないかのフラグ
        LocationFlag = chkLocationSave.Checked             '位置を記憶するかのフラグ
        TopMostFlag = chkTopMost.Checked                   '最前面に表示するかのフラグ

        ' The save folder comes from the dialog, not from txtSavePath, which only displays it;
        ' Load seeds FBD1 with SavePath so an unchanged folder is kept.
        SavePath = FBD1.SelectedPath  '保存先
        SaveFileHeader = txtFileName.Text  '保存時に利用する名前
        SaveFilePattern = cboFilePattern.SelectedIndex
        SaveFileStamp = cboStampList.SelectedIndex

        OneShotEndFlag = chkOneShotEnd.Checked  'ワンショット後に終料するかのフラグ
        QualityValue = Convert.ToInt32(nudQuality.Value)    'JPEG保存時の画質
        TimerLimit = Convert.ToInt32(nudTimerLimit.Value)   'タイマー機能で秒後に保存するかどうか
        SizeFlag = chkVisibleSize.Checked
        ShutterSound = chkShutterSound.Checked

        ' AppPath is only overwritten when an application is chosen, so a previous path survives
        ' choosing None.
        If rdoAppNone.Checked Then
            AppNo = 0
        Else
            AppNo = 1
            AppPath = txtAppPath.Text
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing without the commit step discards all edits made in the dialog.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSelectDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDir.Click
        If FBD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtSavePath.Text = FBD1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Setting these controls raises their change handlers, which enable, disable or clear
    ''' dependent controls as described below.
    ''' </summary>
    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtSavePath.Text = SavePath
        txtFileName.Text = SaveFileHeader
        FBD1.SelectedPath = SavePath
        chkVisibleOpacity.Checked = OpacityFlag
        chkLocationSave.Checked = LocationFlag
        chkPicCopy.Checked = ClipBoardFlag
        chkNotSave.Checked = NotSaveFlag
        chkTopMost.Checked = TopMostFlag
        nudQuality.Value = QualityValue
        nudTimerLimit.Value = TimerLimit
        chkVisibleSize.Checked = SizeFlag
        ' Assigning Text selects the item whose upper-cased name matches, which also fires
        ' cboFormat_SelectedIndexChanged to show or hide the quality controls.
        cboFormat.Text = DefaultFormat.ToString.ToUpper
        cboStampList.SelectedIndex = SaveFileStamp
        cboFilePattern.SelectedIndex = SaveFilePattern
        chkOneShotEnd.Checked = OneShotEndFlag
        chkShutterSound.Checked = ShutterSound

        txtAppPath.Text = AppPath

        '開くアプリケーション
        '0 --> なし
        '1 --> 指定ファイル
        If AppNo = 0 Then
            rdoAppNone.Checked = True
        Else
            rdoAppUse.Checked = True
        End If

        getAppIcon()

    End Sub

    Private Sub txtFileName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        ' Writing Text moves the caret to the start, so its position is saved here and restored
        ' afterwards.
        Dim pos As Int32 = txtFileName.SelectionStart
        txtFileName.Text = checkFileName(txtFileName.Text)
        txtFileName.SelectionStart = pos
    End Sub

    ''' <summary>
    ''' "Don't save" is allowed only while the image is also copied to the clipboard; turning copy
    ''' off forces it off.
    ''' </summary>
    Private Sub chkPicCopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPicCopy.CheckedChanged
        If chkPicCopy.Checked Then
            chkNotSave.Enabled = True
        Else
            chkNotSave.Enabled = False
            chkNotSave.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' With no saved file, there is nothing for an application to open, so opening is switched to
    ''' none.
    ''' </summary>
    Private Sub chkNotSave_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNotSave.CheckedChanged
        If chkNotSave.Checked Then
            rdoAppNone.Checked = True       '開かないようにする
        End If
    End Sub

    ''' <summary>
    ''' The reverse rule of chkNotSave_CheckedChanged: choosing an application forces "don't save"
    ''' off. Going back to none re-enables it only when clipboard copy is on.
    ''' </summary>
    Private Sub ChangeApp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAppNone.CheckedChanged, rdoAppUse.CheckedChanged
        'アプリケーションで開くをチェックしている場合、テキスト入力を有効にする

        txtAppPath.Enabled = rdoAppUse.Checked
        btnSelectApp.Enabled = rdoAppUse.Checked

        If rdoAppUse.Checked Then
            chkNotSave.Checked = False
            chkNotSave.Enabled = False

            ' An empty path is filled with a default command so the Set check does not reject it.
            If txtAppPath.Text.Length = 0 Then
                txtAppPath.Text = "mspaint"
            End If
        Else
            If chkPicCopy.Checked Then
                chkNotSave.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnSelectApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectApp.Click
        '選択されたアプリケーションをセットする
        If OFD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtAppPath.Text = OFD1.FileName
            getAppIcon()
        End If
    End Sub

    ''' <summary>
    ''' An empty or nonexistent path clears the icon; otherwise the old image is replaced and then
    ''' disposed.
    ''' </summary>
    Private Sub getAppIcon()
        '選択されているアプリケーションのアイコンを取得する
        If txtAppPath.Text.Length = 0 Or Not IO.File.Exists(txtAppPath.Text) Then
            picIcon.Image = Nothing
            Return
        End If

        ' ToBitmap makes a separate bitmap, so the icon can be disposed right after, and the old
        ' image is disposed only once it is no longer shown.
        Dim selectedIcon As Icon = Icon.ExtractAssociatedIcon(txtAppPath.Text)
        Dim oldImage As Image = picIcon.Image
        picIcon.Image = selectedIcon.ToBitmap
        selectedIcon.Dispose()
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub txtAppPath_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppPath.LostFocus
        getAppIcon()
    End Sub

    ''' <summary>
    ''' Compares by upper-cased name because the combo items were added in upper case.
    ''' </summary>
    Private Sub cboFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedIndexChanged
        'ImageFormat.Jpegが選択さてている場合に限り、画質変更を有効にする

        If cboFormat.Text = ImageFormat.Jpeg.ToString.ToUpper Then
            lblQuality.Visible = True
            nudQuality.Visible = True
        Else
            lblQuality.Visible = False
            nudQuality.Visible = False
        End If
    End Sub
End Class
