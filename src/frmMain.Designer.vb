<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmnPhotoFence = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnPhotoDesktop = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnPhotoTimer = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.tmnSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.tmnAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.tmnClose = New System.Windows.Forms.ToolStripMenuItem
        Me.lblOpacity = New System.Windows.Forms.Label
        Me.nudOpacity = New System.Windows.Forms.NumericUpDown
        Me.btnExecute = New System.Windows.Forms.Button
        Me.nudWidth = New System.Windows.Forms.NumericUpDown
        Me.lblSize = New System.Windows.Forms.Label
        Me.nudHeight = New System.Windows.Forms.NumericUpDown
        Me.lblSizeHead = New System.Windows.Forms.Label
        Me.SP = New System.Windows.Forms.SplitContainer
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SP.Panel1.SuspendLayout()
        Me.SP.Panel2.SuspendLayout()
        Me.SP.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmnPhotoFence, Me.tmnPhotoDesktop, Me.tmnPhotoTimer, Me.ToolStripMenuItem1, Me.tmnSetting, Me.tmnAbout, Me.ToolStripMenuItem2, Me.tmnClose})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(214, 148)
        '
        'tmnPhotoFence
        '
        Me.tmnPhotoFence.Name = "tmnPhotoFence"
        Me.tmnPhotoFence.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tmnPhotoFence.Size = New System.Drawing.Size(213, 22)
        Me.tmnPhotoFence.Text = "キャプチャを撮る"
        '
        'tmnPhotoDesktop
        '
        Me.tmnPhotoDesktop.Name = "tmnPhotoDesktop"
        Me.tmnPhotoDesktop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tmnPhotoDesktop.Size = New System.Drawing.Size(213, 22)
        Me.tmnPhotoDesktop.Text = "デスクトップ全体を撮る"
        '
        'tmnPhotoTimer
        '
        Me.tmnPhotoTimer.Name = "tmnPhotoTimer"
        Me.tmnPhotoTimer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tmnPhotoTimer.Size = New System.Drawing.Size(213, 22)
        Me.tmnPhotoTimer.Text = "タイマーで撮る"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(210, 6)
        '
        'tmnSetting
        '
        Me.tmnSetting.Name = "tmnSetting"
        Me.tmnSetting.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tmnSetting.Size = New System.Drawing.Size(213, 22)
        Me.tmnSetting.Text = "設定(&S)..."
        '
        'tmnAbout
        '
        Me.tmnAbout.Name = "tmnAbout"
        Me.tmnAbout.Size = New System.Drawing.Size(213, 22)
        Me.tmnAbout.Text = "バージョン情報(&A)..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(210, 6)
        '
        'tmnClose
        '
        Me.tmnClose.Name = "tmnClose"
        Me.tmnClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.tmnClose.Size = New System.Drawing.Size(213, 22)
        Me.tmnClose.Text = "終了(&X)"
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(3, 5)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(47, 12)
        Me.lblOpacity.TabIndex = 11
        Me.lblOpacity.Text = "透明度："
        '
        'nudOpacity
        '
        Me.nudOpacity.Location = New System.Drawing.Point(52, 2)
        Me.nudOpacity.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudOpacity.Name = "nudOpacity"
        Me.nudOpacity.Size = New System.Drawing.Size(47, 19)
        Me.nudOpacity.TabIndex = 1
        Me.nudOpacity.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(102, 0)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(40, 22)
        Me.btnExecute.TabIndex = 2
        Me.btnExecute.Text = "撮影"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'nudWidth
        '
        Me.nudWidth.Location = New System.Drawing.Point(52, 0)
        Me.nudWidth.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudWidth.Minimum = New Decimal(New Integer() {123, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(47, 19)
        Me.nudWidth.TabIndex = 3
        Me.nudWidth.Value = New Decimal(New Integer() {123, 0, 0, 0})
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(102, 3)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(17, 12)
        Me.lblSize.TabIndex = 14
        Me.lblSize.Text = "×"
        '
        'nudHeight
        '
        Me.nudHeight.Location = New System.Drawing.Point(121, 0)
        Me.nudHeight.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudHeight.Minimum = New Decimal(New Integer() {34, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(47, 19)
        Me.nudHeight.TabIndex = 4
        Me.nudHeight.Value = New Decimal(New Integer() {34, 0, 0, 0})
        '
        'lblSizeHead
        '
        Me.lblSizeHead.AutoSize = True
        Me.lblSizeHead.Location = New System.Drawing.Point(10, 3)
        Me.lblSizeHead.Name = "lblSizeHead"
        Me.lblSizeHead.Size = New System.Drawing.Size(40, 12)
        Me.lblSizeHead.TabIndex = 16
        Me.lblSizeHead.Text = "サイズ："
        '
        'SP
        '
        Me.SP.IsSplitterFixed = True
        Me.SP.Location = New System.Drawing.Point(0, 0)
        Me.SP.Margin = New System.Windows.Forms.Padding(1)
        Me.SP.Name = "SP"
        Me.SP.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SP.Panel1
        '
        Me.SP.Panel1.Controls.Add(Me.lblOpacity)
        Me.SP.Panel1.Controls.Add(Me.nudOpacity)
        Me.SP.Panel1.Controls.Add(Me.btnExecute)
        Me.SP.Panel1MinSize = 10
        '
        'SP.Panel2
        '
        Me.SP.Panel2.Controls.Add(Me.lblSizeHead)
        Me.SP.Panel2.Controls.Add(Me.lblSize)
        Me.SP.Panel2.Controls.Add(Me.nudWidth)
        Me.SP.Panel2.Controls.Add(Me.nudHeight)
        Me.SP.Panel2MinSize = 10
        Me.SP.Size = New System.Drawing.Size(186, 45)
        Me.SP.SplitterDistance = 22
        Me.SP.SplitterWidth = 1
        Me.SP.TabIndex = 17
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.SP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(123, 34)
        Me.Name = "frmMain"
        Me.Opacity = 0.5
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SP.Panel1.ResumeLayout(False)
        Me.SP.Panel1.PerformLayout()
        Me.SP.Panel2.ResumeLayout(False)
        Me.SP.Panel2.PerformLayout()
        Me.SP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmnClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmnPhotoFence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmnPhotoDesktop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmnSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents nudOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents tmnAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSizeHead As System.Windows.Forms.Label
    Friend WithEvents tmnPhotoTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SP As System.Windows.Forms.SplitContainer

End Class
