''' <summary>
''' Works Form1 in this process as a user would: paths arrive through Drop, controls are set by
''' their designer names, and results are read from the written files, the progress bar, the two
''' preview panes and their tooltips. Answerer closes each message box and keeps its text, which is
''' how errors and cancelling are seen. Each test works in its own temp folder.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' A dropped file and folder are both converted, the folder's nested file included. The bar
    ''' ends at 2 of 2, and the panes show the last file, b, halved from 400x200 to 200x100.
    ''' </summary>
    <Fact>
    Public Sub DropConvertsFilesAndFoldersAndShowsTheLastImageAndItsResult()
        Dim dir As String = NewFolder()
        Dim a As String = MakeImage(Path.Combine(dir, "a.png"), 800, 600)
        Dim b As String = MakeImage(Path.Combine(dir, "f", "sub", "b.png"), 400, 200)
        Using form As Form1 = OpenForm()
            SetBox(form, 200, 0)

            ' Drop calls OnDragDrop only when OnDragEnter sets an effect, so Move here is what
            ' lets the conversion run.
            Assert.Equal(DragDropEffects.Move, Drop(form, a, Path.Combine(dir, "f")))

            Assert.Equal(New Size(200, 150), SizeOf(Path.Combine(dir, "a_resize.JPG")))
            Assert.Equal(New Size(200, 100), SizeOf(Path.Combine(dir, "f", "sub", "b_resize.JPG")))
            Assert.Equal(2, Part(form, "ProgressBar1").Value)
            Assert.Equal(2, Part(form, "ProgressBar1").Maximum)
            Assert.Equal(New Size(400, 200), Part(form, "pictSrc").Image.Size)
            Assert.Equal(New Size(200, 100), Part(form, "pictDst").Image.Size)
            ' The tooltip names GDI+ because SpiManager never returns a plug-in.
            Assert.Equal("ファイル名: " + b + vbCrLf + "サイズ: 400x200" + vbCrLf + "SPI: None (GDI+)", Part(form, "ToolTip").GetToolTip(Part(form, "pictSrc")))
            Assert.Equal("サイズ: 200x100" + vbCrLf + "拡縮率: 50%", Part(form, "ToolTip").GetToolTip(Part(form, "pictDst")))
            Assert.True(Part(form, "grpSettings").Enabled)

            ' A second drop must dispose the images it replaces in both panes; a disposed GDI+
            ' Image throws ArgumentException on Width. Replacing is turned on first, since
            ' a_resize.JPG exists from the first drop.
            Dim shown As Image() = {Part(form, "pictSrc").Image, Part(form, "pictDst").Image}
            Part(form, "chkOverWriteDestFile").Checked = True
            Drop(form, a)
            Assert.All(shown, Sub(replaced) Assert.Throws(Of ArgumentException)(Function() replaced.Width))
        End Using
    End Sub

    ''' <summary>
    ''' With preview only, 0.txt cannot be read and is passed over, a is the first image read and b
    ''' is never shown. The folder still holds just its three sources, so nothing was written.
    ''' </summary>
    <Fact>
    Public Sub PreviewOnlyShowsTheFirstReadableImageAndWritesNothing()
        Dim dir As String = NewFolder()
        File.WriteAllText(Path.Combine(dir, "0.txt"), "not an image")
        Dim a As String = MakeImage(Path.Combine(dir, "a.png"), 800, 600)
        Dim b As String = MakeImage(Path.Combine(dir, "b.png"), 400, 200)
        Using form As Form1 = OpenForm()
            SetBox(form, 200, 0)
            Part(form, "chkOnlyPreview").Checked = True

            Drop(form, Path.Combine(dir, "0.txt"), a, b)

            Assert.Equal(3, Directory.GetFiles(dir).Length)
            Assert.Equal(New Size(800, 600), Part(form, "pictSrc").Image.Size)
            Assert.Equal(New Size(200, 150), Part(form, "pictDst").Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewIsShownAtFullSizeFittedOrAtTheGivenRatioAndBothPanesScrollTogether()
        Dim dir As String = NewFolder()
        Using form As Form1 = OpenForm()
            ' 560 wide with height 0 scales the 640x480 source by 560/640 to a 560x420 result.
            SetBox(form, 560, 0)
            Part(form, "chkOnlyPreview").Checked = True
            Drop(form, MakeImage(Path.Combine(dir, "a.png"), 640, 480))
            Dim pane As SplitContainer = Part(form, "PreviewPane")
            Dim source As PictureBox = Part(form, "pictSrc")

            ' At ratio 150 the panes become 960x720 and 840x630; text that is not a number leaves
            ' them as they were.
            Part(form, "optPreviewRatio").Checked = True
            Part(form, "cboPreviewRatio").Text = "150"
            Assert.Equal(New Size(960, 720), source.Size)
            Assert.Equal(New Size(840, 630), Part(form, "pictDst").Size)
            Part(form, "cboPreviewRatio").Text = "abc"
            Assert.Equal(New Size(960, 720), source.Size)

            Part(form, "optPreviewZoom").Checked = True
            Assert.Equal(DockStyle.Fill, source.Dock)
            Assert.Equal(PictureBoxSizeMode.Zoom, source.SizeMode)

            ' At normal size the source is 640x480 again. With the form 700 wide the panels stay
            ' within a pixel of equal width, and scrolling the first pane sideways must move the
            ' second.
            Part(form, "optPreviewNormal").Checked = True
            Assert.Equal(New Size(640, 480), source.Size)
            form.Width = 700
            Assert.InRange(pane.Panel1.Width - pane.Panel2.Width, -1, 1)
            pane.Panel1.HorizontalScroll.Value = 100
            ' OnScroll is called directly with the new position, as a thumb drag reports it.
            Invoke(pane.Panel1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 100, ScrollOrientation.HorizontalScroll))
            Assert.True(pane.Panel2.HorizontalScroll.Value > 0)
        End Using
    End Sub

    ''' <summary>
    ''' The encoder list must be GDI+'s encoders in the same order, and for each one the quality
    ''' slider is enabled just when its parameter list holds Quality.
    ''' </summary>
    <Fact>
    Public Sub QualityIsOfferedAndSentOnlyForAnEncoderThatListsIt()
        Dim dir As String = NewFolder()
        Dim a As String = MakeImage(Path.Combine(dir, "a.png"), 400, 300)
        Using form As Form1 = OpenForm()
            Dim encoders As ComboBox = Part(form, "cboImageEncoders")
            Dim quality As TrackBar = form.tbrQuality
            Assert.Equal(Imaging.ImageCodecInfo.GetImageEncoders().Select(Function(c) c.FormatDescription), encoders.Items.Cast(Of Imaging.ImageCodecInfo).Select(Function(c) c.FormatDescription))
            For i As Integer = 0 To encoders.Items.Count - 1
                encoders.SelectedIndex = i
                Assert.Equal(ListsQuality(encoders.SelectedItem), quality.Enabled)
            Next

            ' Under Mono the JPEG encoder's list cannot be read, so the slider is enabled here as
            ' the list's Quality entry would enable it.
            encoders.SelectedIndex = encoders.FindStringExact("JPEG")
            Part(form, "chkOverWriteDestFile").Checked = True
            Dim sizes As New List(Of Long)
            ' Each drop rewrites a_resize.JPG at quality 5 and then 100, first with the slider
            ' disabled and then enabled. Disabled gives equal sizes since no quality is sent;
            ' enabled makes 5 smaller than 100.
            For Each enabled As Boolean In New Boolean() {False, True}
                quality.Enabled = enabled
                For Each value As Integer In New Integer() {5, 100}
                    quality.Value = value
                    Drop(form, a)
                    sizes.Add(New FileInfo(Path.Combine(dir, "a_resize.JPG")).Length)
                Next
            Next
            Assert.Equal(sizes(0), sizes(1))
            Assert.True(sizes(2) < sizes(3))
        End Using
    End Sub

    ''' <summary>
    ''' Reads the list from a 1x1 bitmap; any failure to read it counts as not listing Quality.
    ''' </summary>
    Private Shared Function ListsQuality(ByVal encoder As Imaging.ImageCodecInfo) As Boolean
        Try
            Return New Bitmap(1, 1).GetEncoderParameterList(encoder.Clsid).Param.Any(Function(p) p.Encoder.Guid = Imaging.Encoder.Quality.Guid)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An existing a_resize.JPG ends the batch with one error message: it stays 10x10 and b is
    ''' never converted. With replacing on, the same drop writes both, a over the old file at
    ''' 100x75.
    ''' </summary>
    <Fact>
    Public Sub AnExistingTargetEndsTheBatchWithAnErrorUnlessReplacingIsChosen()
        Dim dir As String = NewFolder()
        Dim a As String = MakeImage(Path.Combine(dir, "a.png"), 800, 600)
        Dim b As String = MakeImage(Path.Combine(dir, "b.png"), 800, 600)
        Dim existing As String = MakeImage(Path.Combine(dir, "a_resize.JPG"), 10, 10)
        Using form As Form1 = OpenForm(), answerer As New Answerer()
            SetBox(form, 100, 0)
            Part(form, "chkOverWriteDestFile").Checked = False

            Drop(form, a, b)
            Assert.StartsWith("エラー：", answerer.Messages.Single())
            Assert.Equal(New Size(10, 10), SizeOf(existing))
            Assert.False(File.Exists(Path.Combine(dir, "b_resize.JPG")))

            Part(form, "chkOverWriteDestFile").Checked = True
            Drop(form, a, b)
            Assert.Equal(New Size(100, 75), SizeOf(existing))
            Assert.True(File.Exists(Path.Combine(dir, "b_resize.JPG")))
        End Using
    End Sub

    ''' <summary>
    ''' The timer's tick runs while the batch converts, ticks the cancel box and asks the form to
    ''' close. Only 1 to 3 of 4 files are written, one cancel message shows, the window stays open
    ''' and the box is cleared again.
    ''' </summary>
    <Fact>
    Public Sub CancelStopsBeforeTheNextFileKeepsWhatIsWrittenAndTheWindowStaysOpen()
        Dim dir As String = NewFolder()
        Dim files As String() = (From n In {"a", "b", "c", "d"} Select MakeImage(Path.Combine(dir, n + ".png"), 400, 300)).ToArray()
        Dim written As Func(Of Integer) = Function() Directory.GetFiles(dir, "*.JPG").Length
        Using form As Form1 = OpenForm(), answerer As New Answerer()
            Dim cancel As CheckBox = Part(form, "chkCancel")
            Dim user As New Timer With {.Interval = 1}
            AddHandler user.Tick, Sub()
                                      user.Stop()
                                      cancel.Checked = True
                                      form.Close()
                                  End Sub
            user.Start()

            Drop(form, files)
            Assert.Equal("キャンセルされました", answerer.Messages.Single())
            Assert.InRange(written(), 1, 3)
            Assert.True(form.Visible)
            Assert.False(cancel.Checked)

            ' The next drop, replacing files already written, converts all four, so the cleared
            ' box no longer stops a batch.
            Part(form, "chkOverWriteDestFile").Checked = True
            Drop(form, files)
            Assert.Equal(4, written())
        End Using
    End Sub

    ''' <summary>
    ''' With an empty output folder a drop only shows an error. Browse, answered by choose, puts the
    ''' picked folder in the box and in the settings at once. A later drop writes in/sub/b.JPG
    ''' beneath it, with no suffix.
    ''' </summary>
    <Fact>
    Public Sub BrowseButtonPutsTheChosenFolderInTheOutputFolderWhereSubfoldersAreKept()
        Dim dir As String = NewFolder()
        MakeImage(Path.Combine(dir, "in", "sub", "b.png"), 400, 200)
        Dim chosen As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim choose As Action(Of Form) =
            Sub(dialog)
                ' The user picks the home folder, Personal in the tree, and presses OK.
                Dim tree As TreeView = Descendants(Of TreeView)(dialog).Single()
                tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(node) node.Text = "Personal")
                Descendants(Of Button)(dialog).Single(Function(button) button.Text = "OK").PerformClick()
            End Sub
        Using form As Form1 = OpenForm()
            Part(form, "optOutputDir").Checked = True
            Part(form, "txtOutputDir").Text = ""
            Using answerer As New Answerer()
                Drop(form, Path.Combine(dir, "in"))
                Assert.StartsWith("エラー：", answerer.Messages.Single())
            End Using
            Part(form, "txtOutputDir").Text = dir

            Using answerer As New Answerer(choose)
                Part(form, "btnBrowseOutputDir").PerformClick()
            End Using
            Assert.Equal(chosen, Part(form, "txtOutputDir").Text)
            Assert.Equal(chosen, Settings()("txtOutputDir"))

            Drop(form, Path.Combine(dir, "in"))
            Assert.True(File.Exists(Path.Combine(chosen, "in", "sub", "b.JPG")))
            ' Closed with no batch running, the form is disposed rather than kept open.
            form.Close()
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
