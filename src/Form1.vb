' Converts image files that are dropped on the window or named on the command line into the format
' of the chosen encoder, resizing each one, and shows the source and the result side by side.
' ConvertFiles sets RunConvert, ListFiles expands folders into source and destination pairs built
' from the output options, and ConvertFiles2 decodes each source (through a plugin from SpiManager
' when one is returned for the file, otherwise through GDI+), passes it through ResizeImage, saves
' it and refreshes the previews. Form1_Load applies /name=value arguments to My.Settings before
' Settings_Load pushes the settings into the controls, and the CheckedChanged handlers write each
' radio choice back as a number. LoadEnd holds back the size and encoder writes until loading
' ends, and RunConvert makes FormClosing refuse to close during a batch. btnCreateShortcut_Click
' turns the current settings back into arguments of the same form.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Form1

    ''' <summary>
    ''' Becomes True only after Settings_Load has run. Until then SizeChanged and
    ''' Settings_cboImageEncoders write nothing. Without it, a selection change caused by binding
    ''' the encoder list could overwrite the saved encoder name before Settings_Load reads it back.
    ''' </summary>
    Private LoadEnd As Boolean = False
    ''' <summary>
    ''' True for the whole of ConvertFiles, including the Application.DoEvents calls inside the loop
    ''' that let window messages through. FormClosing cancels every close while it is set.
    ''' </summary>
    Private RunConvert As Boolean = False

    ''' <summary>
    ''' Holds one source path and the full destination path that ListFiles computed for it;
    ''' ConvertFiles2 reads both. The properties are declared without As, so they return Object and
    ''' callers convert to String.
    ''' </summary>
    Private Class ConvertFileName
        Private strFrom As String
        Private strTo As String
        Public Sub New(ByVal strFrom As String, ByVal strTo As String)
            Me.strFrom = strFrom
            Me.strTo = strTo
        End Sub
        ReadOnly Property FromFile()
            Get
                Return Me.strFrom
            End Get
        End Property
        ReadOnly Property ToFile()
            Get
                Return Me.strTo
            End Get
        End Property
    End Class

#Region "プレビューのサイズを合わせる"
    ''' <summary>
    ''' Splits the pane into two equal halves. For example, a width of 800 and a splitter of 4 give
    ''' 400 - 2 = 398. The Double result is converted to Integer on assignment.
    ''' </summary>
    Private Sub PreviewPane_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewPane.Resize
        With PreviewPane
            .SplitterDistance = (.Width / 2) - (.SplitterWidth / 2)
        End With
    End Sub

    ''' <summary>
    ''' Keeps Panel2 at the same relative position as Panel1 by scaling the value by the ratio of
    ''' the two scrollable ranges (Maximum minus visible size). Example: Panel1 with 1000 - 400 =
    ''' 600 at value 300, and Panel2 with 1600 - 400 = 1200, gives 300 * 2 = 600. When a panel
    ''' cannot scroll, the range is zero and the converted value overflows. The Catch then leaves
    ''' the other panel where it was.
    ''' </summary>
    Private Sub PreviewPane_Panel1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles PreviewPane.Panel1.Scroll
        Try
            With PreviewPane
                .Panel2.HorizontalScroll.Value = .Panel1.HorizontalScroll.Value * ((.Panel2.HorizontalScroll.Maximum - .Panel2.ClientSize.Width) / (.Panel1.HorizontalScroll.Maximum - .Panel1.ClientSize.Width))
                .Panel2.VerticalScroll.Value = .Panel1.VerticalScroll.Value * ((.Panel2.VerticalScroll.Maximum - .Panel2.ClientSize.Height) / (.Panel1.VerticalScroll.Maximum - .Panel1.ClientSize.Height))
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same mapping in the other direction, driving Panel1 from Panel2.
    ''' </summary>
    Private Sub PreviewPane_Panel2_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles PreviewPane.Panel2.Scroll
        Try
            With PreviewPane
                .Panel1.HorizontalScroll.Value = .Panel2.HorizontalScroll.Value * ((.Panel1.HorizontalScroll.Maximum - .Panel1.ClientSize.Width) / (.Panel2.HorizontalScroll.Maximum - .Panel2.ClientSize.Width))
                .Panel1.VerticalScroll.Value = .Panel2.VerticalScroll.Value * ((.Panel1.VerticalScroll.Maximum - .Panel1.ClientSize.Height) / (.Panel2.VerticalScroll.Maximum - .Panel2.ClientSize.Height))
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Normal mode: both boxes take the image's own pixel size and are not docked, so a large image
    ''' extends beyond its half of the pane.
    ''' </summary>
    Private Sub optPreviewNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreviewNormal.CheckedChanged
        If (Me.optPreviewNormal.Checked) Then
            Me.pictSrc.Dock = DockStyle.None
            Me.pictSrc.SizeMode = PictureBoxSizeMode.AutoSize
            Me.pictDst.Dock = DockStyle.None
            Me.pictDst.SizeMode = PictureBoxSizeMode.AutoSize
        End If
    End Sub

    ''' <summary>
    ''' Zoom mode: each box fills its panel and scales the image to fit while keeping its aspect
    ''' ratio.
    ''' </summary>
    Private Sub optPreviewZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreviewZoom.CheckedChanged
        If (Me.optPreviewZoom.Checked) Then
            Me.pictSrc.SizeMode = PictureBoxSizeMode.Zoom
            Me.pictSrc.Dock = DockStyle.Fill
            Me.pictDst.SizeMode = PictureBoxSizeMode.Zoom
            Me.pictDst.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Ratio mode: the boxes are undocked and sized from the percentage in cboPreviewRatio. Because
    ''' SizeMode is Zoom, the image follows the box size.
    ''' </summary>
    Private Sub optPreviewRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreviewRatio.CheckedChanged
        If (Me.optPreviewRatio.Checked) Then
            Me.pictSrc.SizeMode = PictureBoxSizeMode.Zoom
            Me.pictSrc.Dock = DockStyle.None
            Me.ChangePreviewSize(Me.pictSrc)
            Me.pictDst.SizeMode = PictureBoxSizeMode.Zoom
            Me.pictDst.Dock = DockStyle.None
            Me.ChangePreviewSize(Me.pictDst)
        End If
    End Sub

    ''' <summary>
    ''' Acts only in ratio mode, when the box holds an image and the combo text parses as an
    ''' integer; otherwise the size is left unchanged. Ratio / 100 is a Double, so "150" on a
    ''' 640x480 image gives 960x720. The Integer conversion rounds to even, so 333 * 0.5 = 166.5
    ''' becomes 166. TypeOf on a box with no image is False without throwing, even though And
    ''' evaluates every operand.
    ''' </summary>
    Private Sub ChangePreviewSize(ByVal pict As PictureBox)
        Try
            Dim Ratio As Integer
            If Me.optPreviewRatio.Checked And TypeOf (pict.Image) Is Image And Integer.TryParse(Me.cboPreviewRatio.Text, Ratio) Then
                pict.Width = pict.Image.Width * (Ratio / 100)
                pict.Height = pict.Image.Height * (Ratio / 100)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on every edit. Partial text that is not yet an integer is ignored by ChangePreviewSize.
    ''' </summary>
    Private Sub cboPreviewRatio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPreviewRatio.TextChanged
        Me.ChangePreviewSize(Me.pictSrc)
        Me.ChangePreviewSize(Me.pictDst)
    End Sub

#End Region

#Region "変換処理スレッド"
    ''' <summary>
    ''' Only file drops get an effect. Other data keeps the default of none, so the drop is refused.
    ''' </summary>
    Private Sub Form1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    ''' <summary>
    ''' FileDrop data is a String array of full paths. It arrives as Object and is converted to
    ''' String() implicitly at the call.
    ''' </summary>
    Private Sub Form1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        ConvertFiles(e.Data.GetData(DataFormats.FileDrop))
    End Sub

    ''' <summary>
    ''' Shared entry point for drag-and-drop and the command line. The full list of pairs is built
    ''' before any file is converted, so a listing error stops the drop before anything is written.
    ''' </summary>
    Private Sub ConvertFiles(ByVal strFiles As String())
        RunConvert = True
        Try
            ' The empty relative folder puts the top-level files directly in the output folder.
            ConvertFiles2(ListFiles(strFiles, ""))
        Catch ex As Exception
            ' A file or folder that cannot be listed, or an empty output folder, ends the drop
            ' with a message as an error in the batch does.
            MessageBox.Show(Me, "エラー：" + ex.Message)
        Finally
            RunConvert = False
        End Try
    End Sub

    ''' <summary>
    ''' Recurses into folders. strDir collects the path of each subfolder below the dropped item,
    ''' always ending in "\", so that fixed-folder output recreates the tree. A folder's files are
    ''' listed before those of its subfolders. Example: dropping C:\a that holds x.png and
    ''' sub\y.png, with output folder D:\out, gives D:\out\a\x plus extension and D:\out\a\sub\y
    ''' plus extension.
    ''' </summary>
    Private Function ListFiles(ByVal strFiles As String(), ByVal strDir As String) As ConvertFileName()
        Dim lsList As New List(Of ConvertFileName)
        For Each strFromFile As String In strFiles
            ' Anything that is not a directory becomes a pair, whatever its extension. Files that
            ' cannot be decoded are skipped later, in ConvertFiles2.
            If ((File.GetAttributes(strFromFile) And FileAttributes.Directory) = FileAttributes.Directory) Then
                lsList.AddRange(ListFiles(Directory.GetFiles(strFromFile), strDir + Path.GetFileName(strFromFile) + "\"))
                lsList.AddRange(ListFiles(Directory.GetDirectories(strFromFile), strDir + Path.GetFileName(strFromFile) + "\"))
            Else
                Dim strToFile As String
                If (Me.optOutputDir.Checked) Then
                    strToFile = Me.txtOutputDir.Text
                Else
                    ' Overwrite and same-folder modes write next to the source.
                    strToFile = Path.GetDirectoryName(strFromFile)
                End If

                ' Makes "D:\out" and "D:\out\" give the same result. An empty text makes Substring
                ' throw.
                If Not (strToFile.Substring(strToFile.Length - 1) = "\") Then
                    strToFile = strToFile + "\"
                End If

                If (Me.optOutputDir.Checked) Then
                    strToFile = strToFile + strDir
                End If

                ' The prefix or suffix applies only in same-folder mode. In overwrite mode only
                ' the extension can change the name, so the destination can be the source path
                ' itself. That is why ConvertFiles2 renames the source to .bak first.
                If (Me.optOutputSameDir.Checked And Me.optOutputSameDirBefore.Checked) Then
                    strToFile = strToFile + Me.txtOutputSameDirFix.Text
                End If
                strToFile = strToFile + Path.GetFileNameWithoutExtension(strFromFile)
                If (Me.optOutputSameDir.Checked And Me.optOutputSameDirAfter.Checked) Then
                    strToFile = strToFile + Me.txtOutputSameDirFix.Text
                End If

                ' Takes the first pattern of the encoder's extension list. A list such as
                ' "*.JPG;*.JPEG" splits to "*.JPG", and Substring(1) leaves ".JPG", so the case of
                ' the extension comes from the codec.
                strToFile = strToFile + DirectCast(Me.cboImageEncoders.SelectedItem, System.Drawing.Imaging.ImageCodecInfo).FilenameExtension.Split(New Char() {";"c})(0).Substring(1)

                lsList.Add(New ConvertFileName(strFromFile, strToFile))

            End If
        Next
        Return lsList.ToArray()

    End Function

    ''' <summary>
    ''' Works through the pairs in order. It stops at the first error, at a cancel, or after the
    ''' first decoded file in preview-only mode. After the loop it restores the controls that were
    ''' locked at the start.
    ''' </summary>
    Private Sub ConvertFiles2(ByVal strFiles As ConvertFileName())
        ' One plugin manager serves the whole batch and is asked once per file.
        Dim pluginMgr As New SpiMngx.SpiManager()
        ' Each pair adds one to the value, including files that could not be decoded, so a full
        ' run ends exactly at Maximum.
        Me.ProgressBar1.Maximum = strFiles.Length
        Me.ProgressBar1.Value = 0
        ' ResizeImage and the encoder options are read from the controls for every file. Locking
        ' them keeps the whole batch on one set of settings.
        ' The slider reads as disabled while its group is, so its own state is taken first.
        Dim blnQuality As Boolean = Me.tbrQuality.Enabled
        Me.grpSettings.Enabled = False
        ' The cancel box is read only at the start of each file. Its click gets through because of
        ' the DoEvents call at the end of each iteration.
        Me.chkCancel.Enabled = True
        Me.btnCreateShortcut.Enabled = False
        For Each fn As ConvertFileName In strFiles
            Dim strFrom As String = fn.FromFile
            If Me.chkCancel.Checked Then
                MessageBox.Show(Me, "キャンセルされました")
                Exit For
            End If
            Dim pictSrc As Image = Nothing
            Dim diSrc As Image = Nothing
            Dim strSrcInfo As String = String.Empty
            Dim strDstInfo As String = String.Empty
            Dim fsIn As FileStream = Nothing
            Dim fsOut As FileStream = Nothing
            ' This block only decodes. Any failure, such as an unreadable file or data that is not
            ' an image, is swallowed and leaves pictSrc Nothing, so the second block skips the
            ' file and the batch goes on.
            Try
                fsIn = New FileStream(strFrom, FileMode.Open, FileAccess.Read)
                Dim plugin As SpiMngx.ImagePlugin = pluginMgr.QueryImagePlugin(strFrom)
                ' With a plugin, the whole file is read into memory and the plugin decodes from
                ' the byte array. The information text shows the plugin's path through a cast to
                ' SusiePlugin.
                If Not (plugin Is Nothing) Then
                    Dim barSrc As Byte() = Nothing
                    ' An upper bound of Length - 1 gives exactly Length bytes.
                    ReDim barSrc(fsIn.Length - 1)
                    fsIn.Read(barSrc, 0, fsIn.Length)
                    pictSrc = plugin.GetPicture(barSrc, 0)
                    strSrcInfo = "ファイル名: " + strFrom + vbCrLf + _
                        "サイズ: " + pictSrc.Width.ToString() + "x" + pictSrc.Height.ToString() + vbCrLf + _
                        "SPI: " + CType(plugin, SpiMngx.SusiePlugin).SpiPath
                Else
                    ' Without a plugin, GDI+ decodes straight from the open stream.
                    pictSrc = Image.FromStream(fsIn)
                    strSrcInfo = "ファイル名: " + strFrom + vbCrLf + _
                        "サイズ: " + pictSrc.Width.ToString() + "x" + pictSrc.Height.ToString() + vbCrLf + _
                        "SPI: None (GDI+)"
                End If
            Catch ex As Exception

            End Try
            ' Errors in this block, unlike those in the decode block, are shown and stop the rest
            ' of the batch.
            Try
                If Not (pictSrc Is Nothing) Then
                    diSrc = Me.ResizeImage(pictSrc)
                    ' These are the scale factors per axis. They are compared as rounded
                    ' percentages, so 1000x600 to 500x300 gives 50 and 50 and shows one "50%",
                    ' while 1000x600 to 800x300 gives 80 and 50 and shows both.
                    Dim rateX, rateY As Double
                    rateX = diSrc.Width / pictSrc.Width
                    rateY = diSrc.Height / pictSrc.Height
                    If (CInt(rateX * 100) = CInt(rateY * 100)) Then
                        strDstInfo = _
                        "サイズ: " + diSrc.Width.ToString() + "x" + diSrc.Height.ToString() + vbCrLf + _
                        "拡縮率: " + String.Format("{0:###%}", rateX)
                    Else
                        strDstInfo = _
                        "サイズ: " + diSrc.Width.ToString() + "x" + diSrc.Height.ToString() + vbCrLf + _
                        "拡縮率: " + String.Format("{0:###%}x{1:###%}", rateX, rateY)
                    End If

                    ' The previews are copies, so they need neither the images nor the streams
                    ' that are released below, and the ones they replace are released here.
                    If Not (Me.pictSrc.Image Is Nothing) Then
                        Me.pictSrc.Image.Dispose()
                    End If
                    Me.pictSrc.Image = New Bitmap(pictSrc)
                    Me.ToolTip.SetToolTip(Me.pictSrc, strSrcInfo)
                    If Not (Me.pictDst.Image Is Nothing) Then
                        Me.pictDst.Image.Dispose()
                    End If
                    ' Cleared before saving, so a failed save leaves the destination preview empty
                    ' rather than showing the previous file's result.
                    Me.pictDst.Image = Nothing
                    Me.ToolTip.SetToolTip(Me.pictDst, String.Empty)

                    ' Preview-only mode shows the resized image from memory, writes nothing and
                    ' ends after the first decoded file. Exit For still runs Finally, which
                    ' disposes diSrc, so the preview gets a clone.
                    If Me.chkOnlyPreview.Checked Then
                        Me.pictDst.Image = diSrc.Clone
                        Me.ToolTip.SetToolTip(Me.pictDst, strDstInfo)
                        Exit For
                    End If
                    Dim strToFile As String = fn.ToFile()

                    Dim params As New List(Of System.Drawing.Imaging.EncoderParameter)
                    ' Quality is sent only when the slider was enabled at the start of the batch,
                    ' meaning the encoder lists that parameter.
                    If (blnQuality) Then
                        params.Add(New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, Me.tbrQuality.Value))
                    End If

                    ' The source moves aside to name + ".bak" before anything is written, because
                    ' the destination can be the same path. If a .bak already exists, File.Move
                    ' throws and the batch stops.
                    If (Me.optOutputOverwrite.Checked) Then
                        File.Move(strFrom, strFrom + ".bak")
                    End If

                    ' Creates the folders for the recreated tree. It does nothing if they already
                    ' exist.
                    Directory.CreateDirectory(Path.GetDirectoryName(strToFile))

                    ' Without this delete, FileMode.CreateNew throws when the destination exists,
                    ' which stops the batch with a message. An existing file is replaced only when
                    ' this box is checked.
                    If Me.chkOverWriteDestFile.Checked Then
                        File.Delete(strToFile)
                    End If

                    ' The count matches the list: 0 parameters, or 1 when Quality is added.
                    Dim encoderPrams As New System.Drawing.Imaging.EncoderParameters(params.Count)
                    encoderPrams.Param = params.ToArray()

                    ' The stream is ReadWrite so that the saved file can be read back from it for
                    ' the preview.
                    fsOut = New FileStream(strToFile, FileMode.CreateNew, FileAccess.ReadWrite)

                    diSrc.Save(fsOut, DirectCast(cboImageEncoders.SelectedItem, System.Drawing.Imaging.ImageCodecInfo), encoderPrams)
                    ' Runs only after Save has returned. If saving throws, the original stays
                    ' under its .bak name.
                    If (Me.optOutputOverwrite.Checked And Not (Me.chkBackup.Checked)) Then
                        File.Delete(strFrom + ".bak")
                    End If
                    ' The preview is decoded from the bytes just written, so it shows what the
                    ' encoder produced, such as lossy artefacts, not diSrc itself.
                    If (Not (Me.chkOnlyPreview.Checked)) Then
                        fsOut.Seek(0, SeekOrigin.Begin)
                        ' The Bitmap copy lets the decoded image be disposed here and the stream
                        ' be closed in Finally.
                        Using imgOut As Image = Image.FromStream(fsOut)
                            Me.pictDst.Image = New Bitmap(imgOut)
                        End Using
                        Me.ToolTip.SetToolTip(Me.pictDst, strDstInfo)
                    End If
                End If
            Catch ex As Exception
                ' Exit For ends the batch, and Finally still releases this file's streams and
                ' images.
                MessageBox.Show(Me, "エラー：" + ex.Message)
                Exit For
            Finally
                If Not (fsOut Is Nothing) Then
                    fsOut.Close()
                    fsOut = Nothing
                End If
                ' The source image reads from its stream until it has been resized, so both are
                ' released only now.
                If Not (diSrc Is Nothing) Then
                    diSrc.Dispose()
                End If
                If Not (pictSrc Is Nothing) Then
                    pictSrc.Dispose()
                End If
                If Not (fsIn Is Nothing) Then
                    fsIn.Close()
                    fsIn = Nothing
                End If
                ' Both previews may hold new bitmaps, so ratio mode recomputes their sizes from
                ' them.
                Me.ChangePreviewSize(Me.pictSrc)
                Me.ChangePreviewSize(Me.pictDst)
            End Try
            ' Lets the window repaint and handle input between files, including the cancel click
            ' and close attempts, which RunConvert refuses.
            Application.DoEvents()
            Me.ProgressBar1.Value += 1
        Next
        ' The cancel box is cleared here so that the next batch does not stop at its first file.
        Me.grpSettings.Enabled = True
        Me.chkCancel.Enabled = False
        Me.chkCancel.Checked = False
        Me.btnCreateShortcut.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns a new bitmap that the caller owns, drawn at the size set by the target boxes; 0
    ''' means no target on that axis. If both are 0, the size is kept. If one is 0, the image scales
    ''' by the other, keeping its aspect, whether that enlarges or reduces. If both are set, the
    ''' Both, Reduce and Magnify options decide which direction is allowed.
    ''' </summary>
    Private Function ResizeImage(ByVal imgSrc As Image) As Image
        Dim intSrcWidth As Integer = imgSrc.Width
        Dim intSrcHeight As Integer = imgSrc.Height
        Dim intDstWidth As Integer = intSrcWidth
        Dim intDstHeight As Integer = intSrcHeight
        Dim dblRate As Double = 1
        Dim dblRateX As Double = 1
        Dim dblRateY As Double = 1

        If Me.numSizeX.Value = 0 And Me.numSizeY.Value = 0 Then
            intDstWidth = intSrcWidth
            intDstHeight = intSrcHeight
        ElseIf Me.numSizeX.Value = 0 Or Me.numSizeY.Value = 0 Then
            If Me.numSizeX.Value <> 0 Then
                dblRate = Me.numSizeX.Value / intSrcWidth
            Else
                dblRate = Me.numSizeY.Value / intSrcHeight
            End If
            intDstWidth = intSrcWidth * dblRate
            intDstHeight = intSrcHeight * dblRate
        Else
            ' Fits inside the box using the smaller rate. The image counts as a reduction when
            ' either side exceeds the box, and as a magnification otherwise. Box 800x800 with a
            ' 1600x1200 source gives rates 0.5 and 0.667, so 800x600 if reducing is allowed. A
            ' 400x200 source gives rates 2 and 4, so 800x400 if magnifying is allowed. When the
            ' direction is not allowed, the size is unchanged.
            If Me.chkKeepAspect.Checked Then
                dblRateX = Me.numSizeX.Value / intSrcWidth
                dblRateY = Me.numSizeY.Value / intSrcHeight
                If intSrcWidth > Me.numSizeX.Value Or intSrcHeight > Me.numSizeY.Value Then
                    If Me.optResizeBoth.Checked Or Me.optResizeReduce.Checked Then
                        intDstWidth = intSrcWidth * Math.Min(dblRateX, dblRateY)
                        intDstHeight = intSrcHeight * Math.Min(dblRateX, dblRateY)
                    End If
                Else
                    If Me.optResizeBoth.Checked Or Me.optResizeMagnify.Checked Then
                        intDstWidth = intSrcWidth * Math.Min(dblRateX, dblRateY)
                        intDstHeight = intSrcHeight * Math.Min(dblRateX, dblRateY)
                    End If
                End If
            Else
                ' Each axis is decided on its own and the aspect may change. Box 800x600 with a
                ' 1000x500 source gives 800x600 under Both, and 800x500 under Reduce, because the
                ' height would need magnifying.
                If intSrcWidth > Me.numSizeX.Value Then
                    If Me.optResizeBoth.Checked Or Me.optResizeReduce.Checked Then
                        intDstWidth = Me.numSizeX.Value
                    End If
                Else
                    If Me.optResizeBoth.Checked Or Me.optResizeMagnify.Checked Then
                        intDstWidth = Me.numSizeX.Value
                    End If
                End If
                If intSrcHeight > Me.numSizeY.Value Then
                    If Me.optResizeBoth.Checked Or Me.optResizeReduce.Checked Then
                        intDstHeight = Me.numSizeY.Value
                    End If
                Else
                    If Me.optResizeBoth.Checked Or Me.optResizeMagnify.Checked Then
                        intDstHeight = Me.numSizeY.Value
                    End If
                End If
            End If
        End If

        ' A side that rounds to 0, such as a 1000x1 source scaled to width 100, makes the Bitmap
        ' constructor throw, and ConvertFiles2 reports it.
        Dim imgDst As Image = New Bitmap(intDstWidth, intDstHeight)
        Dim g As Graphics = Graphics.FromImage(imgDst)
        ' If no interpolation option is checked, the Graphics default mode stays in effect.
        If Me.optInterpolationModeNearestNeighbor.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor
        ElseIf Me.optInterpolationModeLow.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Low
        ElseIf Me.optInterpolationModeBilinear.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Bilinear
        ElseIf Me.optInterpolationModeBicubic.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Bicubic
        ElseIf Me.optInterpolationModeHighQualityBilinear.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBilinear
        ElseIf Me.optInterpolationModeHigh.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
        ElseIf Me.optInterpolationModeHighQualityBicubic.Checked Then
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        End If
        ' Stretches the whole source into the destination rectangle at the origin.
        g.DrawImage(imgSrc, 0, 0, intDstWidth, intDstHeight)
        g.Dispose()
        Return imgDst
    End Function

#End Region

#Region "Form1_Load"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lsCommandNotSet As New List(Of String)
        ' Any selection change this assignment causes is not saved, because LoadEnd is still
        ' False, but it does set the quality slider through cboImageEncoders_SelectedIndexChanged.
        Me.cboImageEncoders.DataSource = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        Me.cboImageEncoders.DisplayMember = "FormatDescription"
        Me.lblQuality.DataBindings.Add(New Binding("Text", Me.tbrQuality, "value"))

        ' Enabled only follows the option. Mono validates every control when the window is asked
        ' to close, which during a batch, with the group disabled, would clear the option.
        Me.chkBackup.DataBindings.Add(New Binding("Enabled", Me.optOutputOverwrite, "Checked", False, DataSourceUpdateMode.Never))

        ' The prefix text and its before/after choice are usable only in same-folder mode, the
        ' only mode in which ListFiles reads them.
        Me.optOutputSameDirBefore.DataBindings.Add(New Binding("Enabled", Me.optOutputSameDir, "Checked", False, DataSourceUpdateMode.Never))
        Me.optOutputSameDirAfter.DataBindings.Add(New Binding("Enabled", Me.optOutputSameDir, "Checked", False, DataSourceUpdateMode.Never))
        Me.txtOutputSameDirFix.DataBindings.Add(New Binding("Enabled", Me.optOutputSameDir, "Checked", False, DataSourceUpdateMode.Never))

        ' The folder text and the browse button are usable only in fixed-folder mode.
        Me.txtOutputDir.DataBindings.Add(New Binding("Enabled", Me.optOutputDir, "Checked", False, DataSourceUpdateMode.Never))
        Me.btnBrowseOutputDir.DataBindings.Add(New Binding("Enabled", Me.optOutputDir, "Checked", False, DataSourceUpdateMode.Never))

        Me.cboPreviewRatio.DataBindings.Add(New Binding("Enabled", Me.optPreviewRatio, "Checked"))

        ' Matches an argument that starts with / or -, followed by a name of word characters and
        ' an optional "=value". "/numSizeX=800" gives the name numSizeX and the value "800";
        ' "-chkBackup" gives an empty value.
        Dim parser As New Regex("^[/\-](\w+)(?:=(.*))?$", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        For Each argument As String In My.Application.CommandLineArgs
            Dim m As Match = parser.Match(argument)
            If m.Success Then
                ' Any option argument stops settings being saved on exit, so values given by a
                ' shortcut apply to this run only.
                My.Application.SaveMySettingsOnExit = False
                Try
                    ' The text is converted to the type of the setting's current value, so "800"
                    ' becomes a Decimal for a Decimal setting and "True" becomes a Boolean. An
                    ' unknown name, or an empty or unconvertible value, throws and that argument
                    ' is ignored.
                    My.Settings.Item(m.Groups.Item(1).Value) = Convert.ChangeType(m.Groups.Item(2).Value, My.Settings.Item(m.Groups.Item(1).Value).GetType())
                Catch ex As Exception

                End Try
            Else
                ' Any argument that is not an option is treated as a path to convert.
                lsCommandNotSet.Add(argument)
            End If
        Next
        Me.Settings_Load()
        Me.LoadEnd = True
        ' When paths were given, the window is shown and the batch runs inside Load. The window
        ' then closes, which FormClosing allows because ConvertFiles has already reset RunConvert.
        If lsCommandNotSet.Count > 0 Then
            Me.Show()
            Me.ConvertFiles(lsCommandNotSet.ToArray)
            Me.Close()
        End If
    End Sub
#End Region

#Region "Form Settings"
    Private Sub Settings_Load()
        ' Mono's Binding does not follow the settings' PropertyChanged, so the bound controls read
        ' their values again, including those given on the command line.
        Me.ReadBindings(Me)
        With My.Settings
            ' Mono saves only the settings that were assigned, so each one is assigned once.
            For Each setting As System.Configuration.SettingsProperty In .Properties
                .Item(setting.Name) = .Item(setting.Name)
            Next
            ' Assigned while LoadEnd is False, so SizeChanged does not write the size back.
            Me.Size = .Form_Size
            ' The numbers match those the Settings_ handlers write. A value outside the listed
            ' cases leaves the designer's default choice. Setting Checked raises CheckedChanged,
            ' which writes the same number back and, for the preview options, applies the layout.
            Select Case .optOutputType
                Case 1
                    Me.optOutputOverwrite.Checked = True
                Case 2
                    Me.optOutputSameDir.Checked = True
                Case 3
                    Me.optOutputDir.Checked = True
            End Select

            Select Case .optOutputSameDir
                Case 1
                    Me.optOutputSameDirBefore.Checked = True
                Case 2
                    Me.optOutputSameDirAfter.Checked = True
            End Select

            Select Case .optResize
                Case 1
                    Me.optResizeBoth.Checked = True
                Case 2
                    Me.optResizeMagnify.Checked = True
                Case 3
                    Me.optResizeReduce.Checked = True
            End Select

            Select Case .optInterpolationMode
                Case 1
                    Me.optInterpolationModeNearestNeighbor.Checked = True
                Case 2
                    Me.optInterpolationModeLow.Checked = True
                Case 3
                    Me.optInterpolationModeBilinear.Checked = True
                Case 4
                    Me.optInterpolationModeBicubic.Checked = True
                Case 5
                    Me.optInterpolationModeHighQualityBilinear.Checked = True
                Case 6
                    Me.optInterpolationModeHigh.Checked = True
                Case 7
                    Me.optInterpolationModeHighQualityBicubic.Checked = True
            End Select

            Select Case .optPreview
                Case 1
                    Me.optPreviewNormal.Checked = True
                Case 2
                    Me.optPreviewZoom.Checked = True
                Case 3
                    Me.optPreviewRatio.Checked = True
            End Select

            ' Looks up the saved FormatDescription among the displayed names. It gives -1 when
            ' that encoder is not on this machine, which leaves no encoder selected.
            Me.cboImageEncoders.SelectedIndex = Me.cboImageEncoders.FindStringExact(.cboImageEncoders)
        End With
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth-first and pulls each binding's current source value into
    ''' its control.
    ''' </summary>
    Private Sub ReadBindings(ByVal ctl As Control)
        For Each b As Binding In ctl.DataBindings
            b.ReadValue()
        Next
        For Each child As Control In ctl.Controls
            Me.ReadBindings(child)
        Next
    End Sub

    ''' <summary>
    ''' Only sizes after loading are recorded, so the stored size is the last one the user set.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SizeChanged
        If Me.LoadEnd Then
            My.Settings.Form_Size = Me.Size
        End If
    End Sub

    ''' <summary>
    ''' Each option handler stores its number only when its button becomes checked. The sibling that
    ''' is unchecked at the same moment also raises the event, but with Checked False, and writes
    ''' nothing.
    ''' </summary>
    Private Sub Settings_optOutputOverwrite(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutputOverwrite.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optOutputType = 1
        End If
    End Sub

    Private Sub Settings_optOutputSameDir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutputSameDir.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optOutputType = 2
        End If
    End Sub

    Private Sub Settings_optOutputDir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutputDir.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optOutputType = 3
        End If
    End Sub

    Private Sub Settings_optOutputSameDirBefore(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutputSameDirBefore.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optOutputSameDir = 1
        End If
    End Sub

    Private Sub Settings_optOutputSameDirAfter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutputSameDirAfter.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optOutputSameDir = 2
        End If
    End Sub

    Private Sub Settings_optResizeBoth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResizeBoth.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optResize = 1
        End If
    End Sub

    Private Sub Settings_optResizeMagnify(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResizeMagnify.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optResize = 2
        End If
    End Sub

    Private Sub Settings_optResizeReduce(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResizeReduce.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optResize = 3
        End If
    End Sub

    ''' <summary>
    ''' Stores the display text, which is the string FindStringExact looks up in Settings_Load.
    ''' </summary>
    Private Sub Settings_cboImageEncoders(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImageEncoders.SelectedIndexChanged
        If Me.LoadEnd Then
            My.Settings.cboImageEncoders = DirectCast(Me.cboImageEncoders.SelectedItem, System.Drawing.Imaging.ImageCodecInfo).FormatDescription
        End If
    End Sub

    ''' <summary>
    ''' Numbers 1 to 7 follow the same order as the Select in Settings_Load and the ElseIf chain in
    ''' ResizeImage.
    ''' </summary>
    Private Sub Settings_optInterpolationModeNearestNeighbor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeNearestNeighbor.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 1
        End If
    End Sub

    Private Sub Settings_optInterpolationModeLow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeLow.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 2
        End If
    End Sub

    Private Sub Settings_optInterpolationModeBilinear(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeBilinear.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 3
        End If
    End Sub

    Private Sub Settings_optInterpolationModeBicubic(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeBicubic.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 4
        End If
    End Sub

    Private Sub Settings_optInterpolationModeHighQualityBilinear(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeHighQualityBilinear.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 5
        End If
    End Sub

    Private Sub Settings_optInterpolationModeHigh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeHigh.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 6
        End If
    End Sub

    Private Sub Settings_optInterpolationModeHighQualityBicubic(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInterpolationModeHighQualityBicubic.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optInterpolationMode = 7
        End If
    End Sub

    Private Sub Settings_optPreviewNormal(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreviewNormal.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optPreview = 1
        End If
    End Sub

    Private Sub Settings_optPreviewZoom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreviewZoom.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optPreview = 2
        End If
    End Sub

    Private Sub Settings_optPreviewRatio(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreviewRatio.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            My.Settings.optPreview = 3
        End If
    End Sub

    ''' <summary>
    ''' The slider starts disabled and is enabled only if the encoder's parameter list, queried
    ''' through a 1x1 bitmap, includes Quality. Any exception leaves it disabled. ConvertFiles2
    ''' reads this Enabled state to decide whether to send Quality.
    ''' </summary>
    Private Sub cboImageEncoders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImageEncoders.SelectedIndexChanged
        Try
            Me.tbrQuality.Enabled = False
            Dim ep As System.Drawing.Imaging.EncoderParameters = New System.Drawing.Bitmap(1, 1).GetEncoderParameterList(DirectCast(Me.cboImageEncoders.SelectedItem, System.Drawing.Imaging.ImageCodecInfo).Clsid)
            For Each param As System.Drawing.Imaging.EncoderParameter In ep.Param
                If param.Encoder.Guid = System.Drawing.Imaging.Encoder.Quality.Guid Then
                    Me.tbrQuality.Enabled = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In overwrite mode the destination-overwrite box is disabled.
    ''' </summary>
    Private Sub optOutputOverwrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutputOverwrite.CheckedChanged
        Me.chkOverWriteDestFile.Enabled = Not (Me.optOutputOverwrite.Checked)
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' The dialog opens at the folder currently typed.
    ''' </summary>
    Private Sub btnBrowseOutputDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOutputDir.Click
        Me.FolderBrowserDialog.SelectedPath = Me.txtOutputDir.Text
        If Me.FolderBrowserDialog.ShowDialog(Me) = DialogResult.OK Then
            Me.txtOutputDir.Text = Me.FolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Refuses every close while a batch runs, including closes that arrive through DoEvents.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If RunConvert Then
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "Shortcut"
    ''' <summary>
    ''' Builds one argument per setting of type Boolean, Int32, Decimal or String; settings of other
    ''' types, such as the window size, are left out. Strings are quoted so that spaces survive, for
    ''' example "/txtOutputDir=D:\my out". Form1_Load parses the same form back, and because option
    ''' arguments turn off saving on exit, the shortcut's values never overwrite the saved ones.
    ''' </summary>
    Private Sub btnCreateShortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateShortcut.Click
        Dim strArgs As String = ""
        Dim link As New ShellLink.ShellLink
        If Not Me.ShellLinkSaveFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Exit Sub
        End If

        For Each setting As System.Configuration.SettingsProperty In My.Settings.Properties

            Select Case setting.PropertyType.ToString
                Case "System.Boolean", "System.Int32", "System.Decimal"
                    strArgs = strArgs + " /" + setting.Name + "=" + My.Settings.Item(setting.Name).ToString()
                Case "System.String"
                    strArgs += " ""/" + setting.Name + "=" + My.Settings.Item(setting.Name) + """"
            End Select
        Next
        ' The shortcut runs this executable from its own folder, with the built arguments.
        link.TargetPath = Application.ExecutablePath
        link.Arguments = strArgs
        link.WorkingDirectory = Application.StartupPath
        link.Save(Me.ShellLinkSaveFileDialog.FileName)

    End Sub
#End Region
End Class
