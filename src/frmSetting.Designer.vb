<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSavePath = New System.Windows.Forms.TextBox
        Me.cboFormat = New System.Windows.Forms.ComboBox
        Me.btnSet = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.chkPicCopy = New System.Windows.Forms.CheckBox
        Me.btnSelectDir = New System.Windows.Forms.Button
        Me.FBD1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFilePattern = New System.Windows.Forms.ComboBox
        Me.cboStampList = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkNotSave = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.nudQuality = New System.Windows.Forms.NumericUpDown
        Me.lblQuality = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.nudTimerLimit = New System.Windows.Forms.NumericUpDown
        Me.lblTimerLimit = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.txtAppPath = New System.Windows.Forms.TextBox
        Me.rdoAppUse = New System.Windows.Forms.RadioButton
        Me.rdoAppNone = New System.Windows.Forms.RadioButton
        Me.btnSelectApp = New System.Windows.Forms.Button
        Me.chkOneShotEnd = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.chkShutterSound = New System.Windows.Forms.CheckBox
        Me.chkVisibleSize = New System.Windows.Forms.CheckBox
        Me.chkLocationSave = New System.Windows.Forms.CheckBox
        Me.chkTopMost = New System.Windows.Forms.CheckBox
        Me.chkVisibleOpacity = New System.Windows.Forms.CheckBox
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog
        Me.CLD1 = New System.Windows.Forms.ColorDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.nudTimerLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "文字列："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "画像の形式："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "標準の保存先："
        '
        'txtSavePath
        '
        Me.txtSavePath.Location = New System.Drawing.Point(90, 82)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.Size = New System.Drawing.Size(280, 19)
        Me.txtSavePath.TabIndex = 5
        '
        'cboFormat
        '
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.FormattingEnabled = True
        Me.cboFormat.Location = New System.Drawing.Point(90, 105)
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.Size = New System.Drawing.Size(120, 20)
        Me.cboFormat.TabIndex = 7
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(270, 205)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(80, 23)
        Me.btnSet.TabIndex = 22
        Me.btnSet.Text = "OK"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(356, 205)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 23)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(62, 15)
        Me.txtFileName.MaxLength = 100
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(120, 19)
        Me.txtFileName.TabIndex = 2
        '
        'chkPicCopy
        '
        Me.chkPicCopy.AutoSize = True
        Me.chkPicCopy.Location = New System.Drawing.Point(17, 100)
        Me.chkPicCopy.Name = "chkPicCopy"
        Me.chkPicCopy.Size = New System.Drawing.Size(148, 16)
        Me.chkPicCopy.TabIndex = 13
        Me.chkPicCopy.Text = "クリップボードにもコピーする"
        Me.chkPicCopy.UseVisualStyleBackColor = True
        '
        'btnSelectDir
        '
        Me.btnSelectDir.Location = New System.Drawing.Point(371, 80)
        Me.btnSelectDir.Name = "btnSelectDir"
        Me.btnSelectDir.Size = New System.Drawing.Size(51, 23)
        Me.btnSelectDir.TabIndex = 6
        Me.btnSelectDir.Text = "参照"
        Me.btnSelectDir.UseVisualStyleBackColor = True
        '
        'FBD1
        '
        Me.FBD1.Description = "保存先を選択してください"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "順番："
        '
        'cboFilePattern
        '
        Me.cboFilePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilePattern.FormattingEnabled = True
        Me.cboFilePattern.Location = New System.Drawing.Point(62, 38)
        Me.cboFilePattern.Name = "cboFilePattern"
        Me.cboFilePattern.Size = New System.Drawing.Size(120, 20)
        Me.cboFilePattern.TabIndex = 4
        '
        'cboStampList
        '
        Me.cboStampList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStampList.FormattingEnabled = True
        Me.cboStampList.Location = New System.Drawing.Point(251, 14)
        Me.cboStampList.Name = "cboStampList"
        Me.cboStampList.Size = New System.Drawing.Size(91, 20)
        Me.cboStampList.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(205, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "スタンプ："
        '
        'chkNotSave
        '
        Me.chkNotSave.AutoSize = True
        Me.chkNotSave.Checked = True
        Me.chkNotSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNotSave.Enabled = False
        Me.chkNotSave.Location = New System.Drawing.Point(17, 123)
        Me.chkNotSave.Name = "chkNotSave"
        Me.chkNotSave.Size = New System.Drawing.Size(144, 16)
        Me.chkNotSave.TabIndex = 14
        Me.chkNotSave.Text = "画像ファイルに保存しない"
        Me.chkNotSave.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(1, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(435, 194)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nudQuality)
        Me.TabPage1.Controls.Add(Me.lblQuality)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtSavePath)
        Me.TabPage1.Controls.Add(Me.cboFormat)
        Me.TabPage1.Controls.Add(Me.btnSelectDir)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(427, 169)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ファイル保存"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nudQuality
        '
        Me.nudQuality.Location = New System.Drawing.Point(90, 129)
        Me.nudQuality.Name = "nudQuality"
        Me.nudQuality.Size = New System.Drawing.Size(47, 19)
        Me.nudQuality.TabIndex = 8
        Me.nudQuality.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblQuality
        '
        Me.lblQuality.AutoSize = True
        Me.lblQuality.Location = New System.Drawing.Point(55, 132)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Size = New System.Drawing.Size(35, 12)
        Me.lblQuality.TabIndex = 17
        Me.lblQuality.Text = "画質："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboStampList)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtFileName)
        Me.GroupBox2.Controls.Add(Me.cboFilePattern)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(417, 65)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ファイル名"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.nudTimerLimit)
        Me.TabPage2.Controls.Add(Me.lblTimerLimit)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.chkOneShotEnd)
        Me.TabPage2.Controls.Add(Me.chkNotSave)
        Me.TabPage2.Controls.Add(Me.chkPicCopy)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(427, 169)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "動作"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'nudTimerLimit
        '
        Me.nudTimerLimit.Location = New System.Drawing.Point(365, 99)
        Me.nudTimerLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimerLimit.Name = "nudTimerLimit"
        Me.nudTimerLimit.Size = New System.Drawing.Size(47, 19)
        Me.nudTimerLimit.TabIndex = 16
        Me.nudTimerLimit.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblTimerLimit
        '
        Me.lblTimerLimit.AutoSize = True
        Me.lblTimerLimit.Location = New System.Drawing.Point(243, 102)
        Me.lblTimerLimit.Name = "lblTimerLimit"
        Me.lblTimerLimit.Size = New System.Drawing.Size(122, 12)
        Me.lblTimerLimit.TabIndex = 22
        Me.lblTimerLimit.Text = "タイマーの待ち時間(秒)："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picIcon)
        Me.GroupBox1.Controls.Add(Me.txtAppPath)
        Me.GroupBox1.Controls.Add(Me.rdoAppUse)
        Me.GroupBox1.Controls.Add(Me.rdoAppNone)
        Me.GroupBox1.Controls.Add(Me.btnSelectApp)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 88)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "撮影後にアプリケーションで開く"
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(369, 18)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.TabIndex = 23
        Me.picIcon.TabStop = False
        '
        'txtAppPath
        '
        Me.txtAppPath.Location = New System.Drawing.Point(23, 61)
        Me.txtAppPath.Name = "txtAppPath"
        Me.txtAppPath.Size = New System.Drawing.Size(336, 19)
        Me.txtAppPath.TabIndex = 11
        '
        'rdoAppUse
        '
        Me.rdoAppUse.AutoSize = True
        Me.rdoAppUse.Location = New System.Drawing.Point(10, 40)
        Me.rdoAppUse.Name = "rdoAppUse"
        Me.rdoAppUse.Size = New System.Drawing.Size(154, 16)
        Me.rdoAppUse.TabIndex = 10
        Me.rdoAppUse.Text = "下記のアプリケーションで開く"
        Me.rdoAppUse.UseVisualStyleBackColor = True
        '
        'rdoAppNone
        '
        Me.rdoAppNone.AutoSize = True
        Me.rdoAppNone.Checked = True
        Me.rdoAppNone.Location = New System.Drawing.Point(10, 18)
        Me.rdoAppNone.Name = "rdoAppNone"
        Me.rdoAppNone.Size = New System.Drawing.Size(42, 16)
        Me.rdoAppNone.TabIndex = 9
        Me.rdoAppNone.TabStop = True
        Me.rdoAppNone.Text = "なし"
        Me.rdoAppNone.UseVisualStyleBackColor = True
        '
        'btnSelectApp
        '
        Me.btnSelectApp.Location = New System.Drawing.Point(360, 59)
        Me.btnSelectApp.Name = "btnSelectApp"
        Me.btnSelectApp.Size = New System.Drawing.Size(51, 23)
        Me.btnSelectApp.TabIndex = 12
        Me.btnSelectApp.Text = "参照"
        Me.btnSelectApp.UseVisualStyleBackColor = True
        '
        'chkOneShotEnd
        '
        Me.chkOneShotEnd.AutoSize = True
        Me.chkOneShotEnd.Location = New System.Drawing.Point(17, 146)
        Me.chkOneShotEnd.Name = "chkOneShotEnd"
        Me.chkOneShotEnd.Size = New System.Drawing.Size(190, 16)
        Me.chkOneShotEnd.TabIndex = 15
        Me.chkOneShotEnd.Text = "撮影後にアプリケーションを終了する"
        Me.chkOneShotEnd.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkShutterSound)
        Me.TabPage3.Controls.Add(Me.chkVisibleSize)
        Me.TabPage3.Controls.Add(Me.chkLocationSave)
        Me.TabPage3.Controls.Add(Me.chkTopMost)
        Me.TabPage3.Controls.Add(Me.chkVisibleOpacity)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(427, 169)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "表示"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkShutterSound
        '
        Me.chkShutterSound.AutoSize = True
        Me.chkShutterSound.Location = New System.Drawing.Point(17, 107)
        Me.chkShutterSound.Name = "chkShutterSound"
        Me.chkShutterSound.Size = New System.Drawing.Size(118, 16)
        Me.chkShutterSound.TabIndex = 21
        Me.chkShutterSound.Text = "シャッター音を鳴らす"
        Me.chkShutterSound.UseVisualStyleBackColor = True
        '
        'chkVisibleSize
        '
        Me.chkVisibleSize.AutoSize = True
        Me.chkVisibleSize.Location = New System.Drawing.Point(17, 38)
        Me.chkVisibleSize.Name = "chkVisibleSize"
        Me.chkVisibleSize.Size = New System.Drawing.Size(141, 16)
        Me.chkVisibleSize.TabIndex = 18
        Me.chkVisibleSize.Text = "画面サイズ欄を表示する"
        Me.chkVisibleSize.UseVisualStyleBackColor = True
        '
        'chkLocationSave
        '
        Me.chkLocationSave.AutoSize = True
        Me.chkLocationSave.Location = New System.Drawing.Point(17, 84)
        Me.chkLocationSave.Name = "chkLocationSave"
        Me.chkLocationSave.Size = New System.Drawing.Size(193, 16)
        Me.chkLocationSave.TabIndex = 20
        Me.chkLocationSave.Text = "終了時にウィンドウサイズを記憶する"
        Me.chkLocationSave.UseVisualStyleBackColor = True
        '
        'chkTopMost
        '
        Me.chkTopMost.AutoSize = True
        Me.chkTopMost.Location = New System.Drawing.Point(17, 61)
        Me.chkTopMost.Name = "chkTopMost"
        Me.chkTopMost.Size = New System.Drawing.Size(121, 16)
        Me.chkTopMost.TabIndex = 19
        Me.chkTopMost.Text = "常に手前に表示する"
        Me.chkTopMost.UseVisualStyleBackColor = True
        '
        'chkVisibleOpacity
        '
        Me.chkVisibleOpacity.AutoSize = True
        Me.chkVisibleOpacity.Location = New System.Drawing.Point(17, 15)
        Me.chkVisibleOpacity.Name = "chkVisibleOpacity"
        Me.chkVisibleOpacity.Size = New System.Drawing.Size(175, 16)
        Me.chkVisibleOpacity.TabIndex = 17
        Me.chkVisibleOpacity.Text = "透明度／撮影ボタンを表示する"
        Me.chkVisibleOpacity.UseVisualStyleBackColor = True
        '
        'OFD1
        '
        Me.OFD1.Filter = "プログラム(*.exe)|*.exe|すべてのファイル|*.*"
        Me.OFD1.Title = "使用するアプリケーションを選択してください"
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 234)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.ShowInTaskbar = False
        Me.Text = "アプリケーションの設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nudTimerLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents cboFormat As System.Windows.Forms.ComboBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents chkPicCopy As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectDir As System.Windows.Forms.Button
    Friend WithEvents FBD1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFilePattern As System.Windows.Forms.ComboBox
    Friend WithEvents cboStampList As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkNotSave As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkOneShotEnd As System.Windows.Forms.CheckBox
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rdoAppNone As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkLocationSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisibleOpacity As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAppUse As System.Windows.Forms.RadioButton
    Friend WithEvents txtAppPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectApp As System.Windows.Forms.Button
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CLD1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblQuality As System.Windows.Forms.Label
    Friend WithEvents nudQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkVisibleSize As System.Windows.Forms.CheckBox
    Friend WithEvents nudTimerLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTimerLimit As System.Windows.Forms.Label
    Friend WithEvents chkShutterSound As System.Windows.Forms.CheckBox

End Class
