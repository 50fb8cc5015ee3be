<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.btnCreateShortcut = New System.Windows.Forms.Button
        Me.chkCancel = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.grpSettings = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblQuality = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboImageEncoders = New System.Windows.Forms.ComboBox
        Me.tbrQuality = New System.Windows.Forms.TrackBar
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkOverWriteDestFile = New System.Windows.Forms.CheckBox
        Me.btnBrowseOutputDir = New System.Windows.Forms.Button
        Me.txtOutputDir = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.optOutputSameDirAfter = New System.Windows.Forms.RadioButton
        Me.optOutputSameDirBefore = New System.Windows.Forms.RadioButton
        Me.txtOutputSameDirFix = New System.Windows.Forms.TextBox
        Me.chkBackup = New System.Windows.Forms.CheckBox
        Me.optOutputDir = New System.Windows.Forms.RadioButton
        Me.optOutputSameDir = New System.Windows.Forms.RadioButton
        Me.optOutputOverwrite = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.optInterpolationModeHighQualityBilinear = New System.Windows.Forms.RadioButton
        Me.optInterpolationModeHigh = New System.Windows.Forms.RadioButton
        Me.optInterpolationModeHighQualityBicubic = New System.Windows.Forms.RadioButton
        Me.optInterpolationModeBicubic = New System.Windows.Forms.RadioButton
        Me.optInterpolationModeBilinear = New System.Windows.Forms.RadioButton
        Me.optInterpolationModeLow = New System.Windows.Forms.RadioButton
        Me.optInterpolationModeNearestNeighbor = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optResizeReduce = New System.Windows.Forms.RadioButton
        Me.optResizeMagnify = New System.Windows.Forms.RadioButton
        Me.optResizeBoth = New System.Windows.Forms.RadioButton
        Me.chkKeepAspect = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.numSizeY = New System.Windows.Forms.NumericUpDown
        Me.numSizeX = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PreviewPane = New System.Windows.Forms.SplitContainer
        Me.pictSrc = New System.Windows.Forms.PictureBox
        Me.pictDst = New System.Windows.Forms.PictureBox
        Me.optPreviewNormal = New System.Windows.Forms.RadioButton
        Me.optPreviewZoom = New System.Windows.Forms.RadioButton
        Me.optPreviewRatio = New System.Windows.Forms.RadioButton
        Me.chkOnlyPreview = New System.Windows.Forms.CheckBox
        Me.cboPreviewRatio = New System.Windows.Forms.ComboBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.ShellLinkSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpSettings.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.tbrQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.numSizeY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSizeX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.PreviewPane.Panel1.SuspendLayout()
        Me.PreviewPane.Panel2.SuspendLayout()
        Me.PreviewPane.SuspendLayout()
        CType(Me.pictSrc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictDst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCreateShortcut)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkCancel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpSettings)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(606, 521)
        Me.SplitContainer1.SplitterDistance = 353
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 1
        '
        'btnCreateShortcut
        '
        Me.btnCreateShortcut.Location = New System.Drawing.Point(478, 310)
        Me.btnCreateShortcut.Name = "btnCreateShortcut"
        Me.btnCreateShortcut.Size = New System.Drawing.Size(93, 23)
        Me.btnCreateShortcut.TabIndex = 4
        Me.btnCreateShortcut.Text = "ｼｮｰﾄｶｯﾄを作成"
        Me.ToolTip.SetToolTip(Me.btnCreateShortcut, "この設定のショートカットを作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出来上がったショートカットに画像ファイルなどをドラッグすると、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その設定で変換を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ショートカットをそのま" & _
                "ま起動すると、設定を確認できますが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その画面で設定を変更しても保存されません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "新しい設定でショートカットを作る場合には、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "もう一度このボタンを押してください。")
        Me.btnCreateShortcut.UseVisualStyleBackColor = True
        '
        'chkCancel
        '
        Me.chkCancel.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCancel.AutoSize = True
        Me.chkCancel.Enabled = False
        Me.chkCancel.Location = New System.Drawing.Point(478, 282)
        Me.chkCancel.Name = "chkCancel"
        Me.chkCancel.Size = New System.Drawing.Size(62, 22)
        Me.chkCancel.TabIndex = 3
        Me.chkCancel.Text = "キャンセル"
        Me.chkCancel.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 339)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(606, 14)
        Me.ProgressBar1.TabIndex = 2
        '
        'grpSettings
        '
        Me.grpSettings.Controls.Add(Me.GroupBox6)
        Me.grpSettings.Controls.Add(Me.GroupBox5)
        Me.grpSettings.Controls.Add(Me.GroupBox4)
        Me.grpSettings.Controls.Add(Me.GroupBox3)
        Me.grpSettings.Location = New System.Drawing.Point(3, 3)
        Me.grpSettings.Name = "grpSettings"
        Me.grpSettings.Size = New System.Drawing.Size(469, 330)
        Me.grpSettings.TabIndex = 1
        Me.grpSettings.TabStop = False
        Me.grpSettings.Text = "設定"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblQuality)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.cboImageEncoders)
        Me.GroupBox6.Controls.Add(Me.tbrQuality)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 228)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(441, 96)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "出力形式"
        '
        'lblQuality
        '
        Me.lblQuality.AutoSize = True
        Me.lblQuality.Location = New System.Drawing.Point(6, 65)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Size = New System.Drawing.Size(38, 12)
        Me.lblQuality.TabIndex = 8
        Me.lblQuality.Text = "Label2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(53, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "容量優先"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(382, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "画質優先"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "品質"
        '
        'cboImageEncoders
        '
        Me.cboImageEncoders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImageEncoders.FormattingEnabled = True
        Me.cboImageEncoders.Location = New System.Drawing.Point(6, 18)
        Me.cboImageEncoders.Name = "cboImageEncoders"
        Me.cboImageEncoders.Size = New System.Drawing.Size(151, 20)
        Me.cboImageEncoders.TabIndex = 0
        '
        'tbrQuality
        '
        Me.tbrQuality.LargeChange = 10
        Me.tbrQuality.Location = New System.Drawing.Point(112, 44)
        Me.tbrQuality.Maximum = 100
        Me.tbrQuality.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "tbrQuality", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbrQuality.Name = "tbrQuality"
        Me.tbrQuality.Size = New System.Drawing.Size(264, 45)
        Me.tbrQuality.TabIndex = 4
        Me.tbrQuality.TickFrequency = 10
        Me.tbrQuality.Value = My.MySettings.Default.tbrQuality
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkOverWriteDestFile)
        Me.GroupBox5.Controls.Add(Me.btnBrowseOutputDir)
        Me.GroupBox5.Controls.Add(Me.txtOutputDir)
        Me.GroupBox5.Controls.Add(Me.Panel1)
        Me.GroupBox5.Controls.Add(Me.chkBackup)
        Me.GroupBox5.Controls.Add(Me.optOutputDir)
        Me.GroupBox5.Controls.Add(Me.optOutputSameDir)
        Me.GroupBox5.Controls.Add(Me.optOutputOverwrite)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(441, 108)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "出力先"
        '
        'chkOverWriteDestFile
        '
        Me.chkOverWriteDestFile.AutoSize = True
        Me.chkOverWriteDestFile.Checked = My.MySettings.Default.chkOverWriteDestFile
        Me.chkOverWriteDestFile.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chkOverWriteDestFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkOverWriteDestFile.Location = New System.Drawing.Point(39, 84)
        Me.chkOverWriteDestFile.Name = "chkOverWriteDestFile"
        Me.chkOverWriteDestFile.Size = New System.Drawing.Size(183, 16)
        Me.chkOverWriteDestFile.TabIndex = 10
        Me.chkOverWriteDestFile.Text = "既に存在するファイルを上書きする"
        Me.chkOverWriteDestFile.UseVisualStyleBackColor = True
        '
        'btnBrowseOutputDir
        '
        Me.btnBrowseOutputDir.Enabled = False
        Me.btnBrowseOutputDir.Location = New System.Drawing.Point(413, 59)
        Me.btnBrowseOutputDir.Name = "btnBrowseOutputDir"
        Me.btnBrowseOutputDir.Size = New System.Drawing.Size(22, 23)
        Me.btnBrowseOutputDir.TabIndex = 9
        Me.btnBrowseOutputDir.Text = "..."
        Me.btnBrowseOutputDir.UseVisualStyleBackColor = True
        '
        'txtOutputDir
        '
        Me.txtOutputDir.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "txtOutputDir", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtOutputDir.Enabled = False
        Me.txtOutputDir.Location = New System.Drawing.Point(112, 61)
        Me.txtOutputDir.Name = "txtOutputDir"
        Me.txtOutputDir.Size = New System.Drawing.Size(295, 19)
        Me.txtOutputDir.TabIndex = 8
        Me.txtOutputDir.Text = My.MySettings.Default.txtOutputDir
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optOutputSameDirAfter)
        Me.Panel1.Controls.Add(Me.optOutputSameDirBefore)
        Me.Panel1.Controls.Add(Me.txtOutputSameDirFix)
        Me.Panel1.Location = New System.Drawing.Point(91, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 19)
        Me.Panel1.TabIndex = 7
        '
        'optOutputSameDirAfter
        '
        Me.optOutputSameDirAfter.AutoSize = True
        Me.optOutputSameDirAfter.Location = New System.Drawing.Point(50, 1)
        Me.optOutputSameDirAfter.Name = "optOutputSameDirAfter"
        Me.optOutputSameDirAfter.Size = New System.Drawing.Size(44, 16)
        Me.optOutputSameDirAfter.TabIndex = 9
        Me.optOutputSameDirAfter.TabStop = True
        Me.optOutputSameDirAfter.Text = "後に"
        Me.optOutputSameDirAfter.UseVisualStyleBackColor = True
        '
        'optOutputSameDirBefore
        '
        Me.optOutputSameDirBefore.AutoSize = True
        Me.optOutputSameDirBefore.Location = New System.Drawing.Point(0, 1)
        Me.optOutputSameDirBefore.Name = "optOutputSameDirBefore"
        Me.optOutputSameDirBefore.Size = New System.Drawing.Size(44, 16)
        Me.optOutputSameDirBefore.TabIndex = 8
        Me.optOutputSameDirBefore.TabStop = True
        Me.optOutputSameDirBefore.Text = "前に"
        Me.optOutputSameDirBefore.UseVisualStyleBackColor = True
        '
        'txtOutputSameDirFix
        '
        Me.txtOutputSameDirFix.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "txtOutputSameDirFix", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtOutputSameDirFix.Location = New System.Drawing.Point(100, 0)
        Me.txtOutputSameDirFix.Name = "txtOutputSameDirFix"
        Me.txtOutputSameDirFix.Size = New System.Drawing.Size(100, 19)
        Me.txtOutputSameDirFix.TabIndex = 7
        Me.txtOutputSameDirFix.Text = My.MySettings.Default.txtOutputSameDirFix
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.Checked = My.MySettings.Default.chkBackup
        Me.chkBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBackup.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chkBackup", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkBackup.Enabled = False
        Me.chkBackup.Location = New System.Drawing.Point(68, 19)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(158, 16)
        Me.chkBackup.TabIndex = 3
        Me.chkBackup.Text = "元のファイルをバックアップする"
        Me.ToolTip.SetToolTip(Me.chkBackup, "元のファイルを、ファイル名の最後に.bakを付けて保存します。")
        Me.chkBackup.UseVisualStyleBackColor = True
        '
        'optOutputDir
        '
        Me.optOutputDir.AutoSize = True
        Me.optOutputDir.Location = New System.Drawing.Point(6, 62)
        Me.optOutputDir.Name = "optOutputDir"
        Me.optOutputDir.Size = New System.Drawing.Size(100, 16)
        Me.optOutputDir.TabIndex = 2
        Me.optOutputDir.Text = "指定したフォルダ"
        Me.ToolTip.SetToolTip(Me.optOutputDir, "指定したフォルダに、変換元のファイル名と同じファイル名で出力します。")
        Me.optOutputDir.UseVisualStyleBackColor = True
        '
        'optOutputSameDir
        '
        Me.optOutputSameDir.AutoSize = True
        Me.optOutputSameDir.Location = New System.Drawing.Point(6, 40)
        Me.optOutputSameDir.Name = "optOutputSameDir"
        Me.optOutputSameDir.Size = New System.Drawing.Size(79, 16)
        Me.optOutputSameDir.TabIndex = 1
        Me.optOutputSameDir.Text = "同じフォルダ"
        Me.ToolTip.SetToolTip(Me.optOutputSameDir, "変換元ファイルと同じフォルダに出力します。")
        Me.optOutputSameDir.UseVisualStyleBackColor = True
        '
        'optOutputOverwrite
        '
        Me.optOutputOverwrite.AutoSize = True
        Me.optOutputOverwrite.Location = New System.Drawing.Point(6, 18)
        Me.optOutputOverwrite.Name = "optOutputOverwrite"
        Me.optOutputOverwrite.Size = New System.Drawing.Size(56, 16)
        Me.optOutputOverwrite.TabIndex = 0
        Me.optOutputOverwrite.Text = "上書き"
        Me.ToolTip.SetToolTip(Me.optOutputOverwrite, "変換元のファイルを上書きします。")
        Me.optOutputOverwrite.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeHighQualityBilinear)
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeHigh)
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeHighQualityBicubic)
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeBicubic)
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeBilinear)
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeLow)
        Me.GroupBox4.Controls.Add(Me.optInterpolationModeNearestNeighbor)
        Me.GroupBox4.Location = New System.Drawing.Point(256, 132)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(197, 90)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "拡大・縮小"
        '
        'optInterpolationModeHighQualityBilinear
        '
        Me.optInterpolationModeHighQualityBilinear.AutoSize = True
        Me.optInterpolationModeHighQualityBilinear.Location = New System.Drawing.Point(6, 50)
        Me.optInterpolationModeHighQualityBilinear.Name = "optInterpolationModeHighQualityBilinear"
        Me.optInterpolationModeHighQualityBilinear.Size = New System.Drawing.Size(121, 16)
        Me.optInterpolationModeHighQualityBilinear.TabIndex = 6
        Me.optInterpolationModeHighQualityBilinear.Text = "HighQualityBilinear"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeHighQualityBilinear, "高品質双一次補間を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "事前フィルタ処理が適用され、高品質の縮小処理が実行されます。")
        Me.optInterpolationModeHighQualityBilinear.UseVisualStyleBackColor = True
        '
        'optInterpolationModeHigh
        '
        Me.optInterpolationModeHigh.AutoSize = True
        Me.optInterpolationModeHigh.Location = New System.Drawing.Point(132, 56)
        Me.optInterpolationModeHigh.Name = "optInterpolationModeHigh"
        Me.optInterpolationModeHigh.Size = New System.Drawing.Size(46, 16)
        Me.optInterpolationModeHigh.TabIndex = 5
        Me.optInterpolationModeHigh.Text = "High"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeHigh, "高品質補間を指定します。 ")
        Me.optInterpolationModeHigh.UseVisualStyleBackColor = True
        '
        'optInterpolationModeHighQualityBicubic
        '
        Me.optInterpolationModeHighQualityBicubic.AutoSize = True
        Me.optInterpolationModeHighQualityBicubic.Location = New System.Drawing.Point(6, 66)
        Me.optInterpolationModeHighQualityBicubic.Name = "optInterpolationModeHighQualityBicubic"
        Me.optInterpolationModeHighQualityBicubic.Size = New System.Drawing.Size(120, 16)
        Me.optInterpolationModeHighQualityBicubic.TabIndex = 4
        Me.optInterpolationModeHighQualityBicubic.Text = "HighQualityBicubic"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeHighQualityBicubic, "高品質双三次補間を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "事前フィルタ処理が適用され、高品質の縮小処理が実行されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このモードを使用すると、変換後のイメージが高品質になります。 ")
        Me.optInterpolationModeHighQualityBicubic.UseVisualStyleBackColor = True
        '
        'optInterpolationModeBicubic
        '
        Me.optInterpolationModeBicubic.AutoSize = True
        Me.optInterpolationModeBicubic.Location = New System.Drawing.Point(132, 40)
        Me.optInterpolationModeBicubic.Name = "optInterpolationModeBicubic"
        Me.optInterpolationModeBicubic.Size = New System.Drawing.Size(61, 16)
        Me.optInterpolationModeBicubic.TabIndex = 3
        Me.optInterpolationModeBicubic.Text = "Bicubic"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeBicubic, "双三次補間を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "事前フィルタ処理は実行されません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このモードは、イメージを元のサイズの 25% 以下にするような縮小処理には適していません。 ")
        Me.optInterpolationModeBicubic.UseVisualStyleBackColor = True
        '
        'optInterpolationModeBilinear
        '
        Me.optInterpolationModeBilinear.AutoSize = True
        Me.optInterpolationModeBilinear.Location = New System.Drawing.Point(6, 34)
        Me.optInterpolationModeBilinear.Name = "optInterpolationModeBilinear"
        Me.optInterpolationModeBilinear.Size = New System.Drawing.Size(62, 16)
        Me.optInterpolationModeBilinear.TabIndex = 2
        Me.optInterpolationModeBilinear.Text = "Bilinear"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeBilinear, "双一次補間を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "事前フィルタ処理は実行されません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このモードは、イメージを元のサイズの " & _
                "50% 以下にするような縮小処理には適していません。")
        Me.optInterpolationModeBilinear.UseVisualStyleBackColor = True
        '
        'optInterpolationModeLow
        '
        Me.optInterpolationModeLow.AutoSize = True
        Me.optInterpolationModeLow.Location = New System.Drawing.Point(132, 24)
        Me.optInterpolationModeLow.Name = "optInterpolationModeLow"
        Me.optInterpolationModeLow.Size = New System.Drawing.Size(43, 16)
        Me.optInterpolationModeLow.TabIndex = 1
        Me.optInterpolationModeLow.Text = "Low"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeLow, "低品質補間を指定します。 ")
        Me.optInterpolationModeLow.UseVisualStyleBackColor = True
        '
        'optInterpolationModeNearestNeighbor
        '
        Me.optInterpolationModeNearestNeighbor.AutoSize = True
        Me.optInterpolationModeNearestNeighbor.Location = New System.Drawing.Point(6, 18)
        Me.optInterpolationModeNearestNeighbor.Name = "optInterpolationModeNearestNeighbor"
        Me.optInterpolationModeNearestNeighbor.Size = New System.Drawing.Size(108, 16)
        Me.optInterpolationModeNearestNeighbor.TabIndex = 0
        Me.optInterpolationModeNearestNeighbor.Text = "NearestNeighbor"
        Me.ToolTip.SetToolTip(Me.optInterpolationModeNearestNeighbor, "最近傍補間を指定します。 ")
        Me.optInterpolationModeNearestNeighbor.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optResizeReduce)
        Me.GroupBox3.Controls.Add(Me.optResizeMagnify)
        Me.GroupBox3.Controls.Add(Me.optResizeBoth)
        Me.GroupBox3.Controls.Add(Me.chkKeepAspect)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.numSizeY)
        Me.GroupBox3.Controls.Add(Me.numSizeX)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(238, 90)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "サイズ"
        '
        'optResizeReduce
        '
        Me.optResizeReduce.AutoSize = True
        Me.optResizeReduce.Location = New System.Drawing.Point(163, 65)
        Me.optResizeReduce.Name = "optResizeReduce"
        Me.optResizeReduce.Size = New System.Drawing.Size(68, 16)
        Me.optResizeReduce.TabIndex = 13
        Me.optResizeReduce.Text = "縮小のみ"
        Me.ToolTip.SetToolTip(Me.optResizeReduce, resources.GetString("optResizeReduce.ToolTip"))
        Me.optResizeReduce.UseVisualStyleBackColor = True
        '
        'optResizeMagnify
        '
        Me.optResizeMagnify.AutoSize = True
        Me.optResizeMagnify.Location = New System.Drawing.Point(89, 65)
        Me.optResizeMagnify.Name = "optResizeMagnify"
        Me.optResizeMagnify.Size = New System.Drawing.Size(68, 16)
        Me.optResizeMagnify.TabIndex = 12
        Me.optResizeMagnify.Text = "拡大のみ"
        Me.ToolTip.SetToolTip(Me.optResizeMagnify, resources.GetString("optResizeMagnify.ToolTip"))
        Me.optResizeMagnify.UseVisualStyleBackColor = True
        '
        'optResizeBoth
        '
        Me.optResizeBoth.AutoSize = True
        Me.optResizeBoth.Location = New System.Drawing.Point(6, 65)
        Me.optResizeBoth.Name = "optResizeBoth"
        Me.optResizeBoth.Size = New System.Drawing.Size(77, 16)
        Me.optResizeBoth.TabIndex = 11
        Me.optResizeBoth.Text = "拡大・縮小"
        Me.ToolTip.SetToolTip(Me.optResizeBoth, "拡大・縮小どちらの場合も行います。")
        Me.optResizeBoth.UseVisualStyleBackColor = True
        '
        'chkKeepAspect
        '
        Me.chkKeepAspect.AutoSize = True
        Me.chkKeepAspect.Checked = My.MySettings.Default.chkKeepAspect
        Me.chkKeepAspect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeepAspect.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chkKeepAspect", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkKeepAspect.Location = New System.Drawing.Point(6, 43)
        Me.chkKeepAspect.Name = "chkKeepAspect"
        Me.chkKeepAspect.Size = New System.Drawing.Size(132, 16)
        Me.chkKeepAspect.TabIndex = 10
        Me.chkKeepAspect.Text = "アスペクト比を保持する"
        Me.ToolTip.SetToolTip(Me.chkKeepAspect, "画像の縦横比を保持します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定サイズのBOXに収まるように拡大・縮小を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このチェックを外すと、縦・横指定のサイズに引き延ばします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦・横ともに0以" & _
                "外が入力されている場合のみ有効です。")
        Me.chkKeepAspect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "x"
        '
        'numSizeY
        '
        Me.numSizeY.Location = New System.Drawing.Point(106, 18)
        Me.numSizeY.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numSizeY.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "numSizeY", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numSizeY.Name = "numSizeY"
        Me.numSizeY.Size = New System.Drawing.Size(77, 19)
        Me.numSizeY.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.numSizeY, "変換先の縦サイズを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0を指定すると自動的に計算します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦・横ともに0を指定すると、サイズの変更は行われません。")
        Me.numSizeY.Value = My.MySettings.Default.numSizeY
        '
        'numSizeX
        '
        Me.numSizeX.Location = New System.Drawing.Point(6, 18)
        Me.numSizeX.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numSizeX.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "numSizeX", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numSizeX.Name = "numSizeX"
        Me.numSizeX.Size = New System.Drawing.Size(77, 19)
        Me.numSizeX.TabIndex = 7
        Me.ToolTip.SetToolTip(Me.numSizeX, "変換先の縦サイズを指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0を指定すると自動的に計算します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦・横ともに0を指定すると、サイズの変更は行われません。")
        Me.numSizeX.Value = My.MySettings.Default.numSizeX
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PreviewPane)
        Me.GroupBox2.Controls.Add(Me.optPreviewNormal)
        Me.GroupBox2.Controls.Add(Me.optPreviewZoom)
        Me.GroupBox2.Controls.Add(Me.optPreviewRatio)
        Me.GroupBox2.Controls.Add(Me.chkOnlyPreview)
        Me.GroupBox2.Controls.Add(Me.cboPreviewRatio)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(606, 167)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "プレビュー"
        '
        'PreviewPane
        '
        Me.PreviewPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewPane.IsSplitterFixed = True
        Me.PreviewPane.Location = New System.Drawing.Point(3, 15)
        Me.PreviewPane.Name = "PreviewPane"
        '
        'PreviewPane.Panel1
        '
        Me.PreviewPane.Panel1.AutoScroll = True
        Me.PreviewPane.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.PreviewPane.Panel1.Controls.Add(Me.pictSrc)
        '
        'PreviewPane.Panel2
        '
        Me.PreviewPane.Panel2.AutoScroll = True
        Me.PreviewPane.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.PreviewPane.Panel2.Controls.Add(Me.pictDst)
        Me.PreviewPane.Size = New System.Drawing.Size(600, 149)
        Me.PreviewPane.SplitterDistance = 297
        Me.PreviewPane.TabIndex = 0
        '
        'pictSrc
        '
        Me.pictSrc.Location = New System.Drawing.Point(0, 0)
        Me.pictSrc.Name = "pictSrc"
        Me.pictSrc.Size = New System.Drawing.Size(100, 50)
        Me.pictSrc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictSrc.TabIndex = 2
        Me.pictSrc.TabStop = False
        '
        'pictDst
        '
        Me.pictDst.Location = New System.Drawing.Point(0, 0)
        Me.pictDst.Name = "pictDst"
        Me.pictDst.Size = New System.Drawing.Size(100, 50)
        Me.pictDst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictDst.TabIndex = 2
        Me.pictDst.TabStop = False
        '
        'optPreviewNormal
        '
        Me.optPreviewNormal.AutoSize = True
        Me.optPreviewNormal.Location = New System.Drawing.Point(153, -1)
        Me.optPreviewNormal.Name = "optPreviewNormal"
        Me.optPreviewNormal.Size = New System.Drawing.Size(81, 16)
        Me.optPreviewNormal.TabIndex = 1
        Me.optPreviewNormal.Text = "原寸で表示"
        Me.optPreviewNormal.UseVisualStyleBackColor = True
        '
        'optPreviewZoom
        '
        Me.optPreviewZoom.AutoSize = True
        Me.optPreviewZoom.Location = New System.Drawing.Point(235, -1)
        Me.optPreviewZoom.Name = "optPreviewZoom"
        Me.optPreviewZoom.Size = New System.Drawing.Size(147, 16)
        Me.optPreviewZoom.TabIndex = 2
        Me.optPreviewZoom.Text = "画面内に収まるように表示"
        Me.optPreviewZoom.UseVisualStyleBackColor = True
        '
        'optPreviewRatio
        '
        Me.optPreviewRatio.AutoSize = True
        Me.optPreviewRatio.Location = New System.Drawing.Point(388, -1)
        Me.optPreviewRatio.Name = "optPreviewRatio"
        Me.optPreviewRatio.Size = New System.Drawing.Size(105, 16)
        Me.optPreviewRatio.TabIndex = 3
        Me.optPreviewRatio.Text = "指定倍率で表示"
        Me.optPreviewRatio.UseVisualStyleBackColor = True
        '
        'chkOnlyPreview
        '
        Me.chkOnlyPreview.AutoSize = True
        Me.chkOnlyPreview.Checked = My.MySettings.Default.chkOnlyPreview
        Me.chkOnlyPreview.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "chkOnlyPreview", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkOnlyPreview.Location = New System.Drawing.Point(61, 0)
        Me.chkOnlyPreview.Name = "chkOnlyPreview"
        Me.chkOnlyPreview.Size = New System.Drawing.Size(89, 16)
        Me.chkOnlyPreview.TabIndex = 5
        Me.chkOnlyPreview.Text = "プレビューのみ"
        Me.ToolTip.SetToolTip(Me.chkOnlyPreview, "読み込めた最初の画像をプレビュー領域に表示し、終了します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイルへの保存は行われません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変換結果を確認したい時にチェックしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "保存時の圧縮品質" & _
                "などはプレビューでは確認できません。")
        Me.chkOnlyPreview.UseVisualStyleBackColor = True
        '
        'cboPreviewRatio
        '
        Me.cboPreviewRatio.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "cboPreviewRatio", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cboPreviewRatio.Font = New System.Drawing.Font("MS UI Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboPreviewRatio.FormattingEnabled = True
        Me.cboPreviewRatio.Items.AddRange(New Object() {"25", "50", "100", "150", "200", "300", "400", "600", "800"})
        Me.cboPreviewRatio.Location = New System.Drawing.Point(499, -1)
        Me.cboPreviewRatio.Name = "cboPreviewRatio"
        Me.cboPreviewRatio.Size = New System.Drawing.Size(62, 17)
        Me.cboPreviewRatio.TabIndex = 6
        Me.cboPreviewRatio.Text = My.MySettings.Default.cboPreviewRatio
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 1000
        Me.ToolTip.ReshowDelay = 1000
        '
        'BackgroundWorker
        '
        Me.BackgroundWorker.WorkerReportsProgress = True
        Me.BackgroundWorker.WorkerSupportsCancellation = True
        '
        'ShellLinkSaveFileDialog
        '
        Me.ShellLinkSaveFileDialog.Filter = "ショートカット (*.lnk)|*.lnk|All files (*.*)|*.*"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 521)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "Form_Location", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Location = My.MySettings.Default.Form_Location
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpSettings.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.tbrQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.numSizeY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSizeX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PreviewPane.Panel1.ResumeLayout(False)
        Me.PreviewPane.Panel1.PerformLayout()
        Me.PreviewPane.Panel2.ResumeLayout(False)
        Me.PreviewPane.Panel2.PerformLayout()
        Me.PreviewPane.ResumeLayout(False)
        CType(Me.pictSrc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictDst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grpSettings As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PreviewPane As System.Windows.Forms.SplitContainer
    Friend WithEvents pictDst As System.Windows.Forms.PictureBox
    Friend WithEvents pictSrc As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numSizeX As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents optResizeBoth As System.Windows.Forms.RadioButton
    Friend WithEvents chkKeepAspect As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numSizeY As System.Windows.Forms.NumericUpDown
    Friend WithEvents optResizeReduce As System.Windows.Forms.RadioButton
    Friend WithEvents optResizeMagnify As System.Windows.Forms.RadioButton
    Friend WithEvents optPreviewNormal As System.Windows.Forms.RadioButton
    Friend WithEvents optPreviewZoom As System.Windows.Forms.RadioButton
    Friend WithEvents optPreviewRatio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optInterpolationModeHighQualityBilinear As System.Windows.Forms.RadioButton
    Friend WithEvents optInterpolationModeHigh As System.Windows.Forms.RadioButton
    Friend WithEvents optInterpolationModeHighQualityBicubic As System.Windows.Forms.RadioButton
    Friend WithEvents optInterpolationModeBicubic As System.Windows.Forms.RadioButton
    Friend WithEvents optInterpolationModeBilinear As System.Windows.Forms.RadioButton
    Friend WithEvents optInterpolationModeLow As System.Windows.Forms.RadioButton
    Friend WithEvents optInterpolationModeNearestNeighbor As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBackup As System.Windows.Forms.CheckBox
    Friend WithEvents optOutputDir As System.Windows.Forms.RadioButton
    Friend WithEvents optOutputSameDir As System.Windows.Forms.RadioButton
    Friend WithEvents optOutputOverwrite As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optOutputSameDirAfter As System.Windows.Forms.RadioButton
    Friend WithEvents optOutputSameDirBefore As System.Windows.Forms.RadioButton
    Friend WithEvents txtOutputSameDirFix As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseOutputDir As System.Windows.Forms.Button
    Friend WithEvents txtOutputDir As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkOnlyPreview As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cboImageEncoders As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblQuality As System.Windows.Forms.Label
    Public WithEvents tbrQuality As System.Windows.Forms.TrackBar
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkOverWriteDestFile As System.Windows.Forms.CheckBox
    Friend WithEvents cboPreviewRatio As System.Windows.Forms.ComboBox
    Friend WithEvents chkCancel As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCreateShortcut As System.Windows.Forms.Button
    Friend WithEvents ShellLinkSaveFileDialog As System.Windows.Forms.SaveFileDialog

End Class
