''' <summary>
''' Calls Form1's private steps by reflection on a shown window after setting its controls:
''' ResizeImage under the size box, direction options and keep-aspect check, ListFiles for a
''' target's name, and ConvertFiles for replacing a source.
''' </summary>
Public Class ConversionRulesTests

    ''' <summary>
    ''' Runs a blank bitmap of the given size through ResizeImage and returns only the result's
    ''' size; both images are disposed before returning.
    ''' </summary>
    Private Shared Function Resized(ByVal form As Form1, ByVal width As Integer, ByVal height As Integer) As Size
        Using source As New Bitmap(width, height), result As Image = Invoke(form, "ResizeImage", source)
            Return result.Size
        End Using
    End Function

    ''' <summary>
    ''' A zero side follows the other: 0x0 leaves 800x600 as is, 0x300 scales by 300/600 to 400x300,
    ''' and 100x0 scales by 100/800 to 100x75. With 100x0, 50x25 grows to 100x50 even under Reduce.
    ''' </summary>
    <Fact>
    Public Sub ResizeImage_ZeroSizeKeepsTheSourceOrScalesByTheOtherSizeInEitherDirection()
        Using form As Form1 = OpenForm()
            Part(form, "optResizeReduce").Checked = True
            SetBox(form, 0, 0)
            Assert.Equal(New Size(800, 600), Resized(form, 800, 600))
            SetBox(form, 0, 300)
            Assert.Equal(New Size(400, 300), Resized(form, 800, 600))
            SetBox(form, 100, 0)
            Assert.Equal(New Size(100, 75), Resized(form, 800, 600))
            Assert.Equal(New Size(100, 50), Resized(form, 50, 25))
        End Using
    End Sub

    ''' <summary>
    ''' In a 400x400 box with aspect kept, Both scales 800x600 by 0.5 and 200x100 by 2. Reduce
    ''' leaves 200x100 unchanged and Magnify leaves 800x600 unchanged.
    ''' </summary>
    <Fact>
    Public Sub ResizeImage_KeepingAspectFitsTheBoxOnlyInTheChosenDirection()
        Using form As Form1 = OpenForm()
            Part(form, "chkKeepAspect").Checked = True
            SetBox(form, 400, 400)
            Part(form, "optResizeBoth").Checked = True
            Assert.Equal(New Size(400, 300), Resized(form, 800, 600))
            Assert.Equal(New Size(400, 200), Resized(form, 200, 100))
            Part(form, "optResizeReduce").Checked = True
            Assert.Equal(New Size(400, 300), Resized(form, 800, 600))
            Assert.Equal(New Size(200, 100), Resized(form, 200, 100))
            Part(form, "optResizeMagnify").Checked = True
            Assert.Equal(New Size(800, 600), Resized(form, 800, 600))
            Assert.Equal(New Size(400, 200), Resized(form, 200, 100))
        End Using
    End Sub

    ''' <summary>
    ''' Without aspect each side meets 400 on its own: 800x100 becomes 400x400 under Both, 400x100
    ''' under Reduce and 800x400 under Magnify.
    ''' </summary>
    <Fact>
    Public Sub ResizeImage_WithoutAspectStretchesEachSideOnItsOwn()
        Using form As Form1 = OpenForm()
            Part(form, "chkKeepAspect").Checked = False
            SetBox(form, 400, 400)
            Part(form, "optResizeBoth").Checked = True
            Assert.Equal(New Size(400, 400), Resized(form, 800, 100))
            Part(form, "optResizeReduce").Checked = True
            Assert.Equal(New Size(400, 100), Resized(form, 800, 100))
            Part(form, "optResizeMagnify").Checked = True
            Assert.Equal(New Size(800, 400), Resized(form, 800, 100))
        End Using
    End Sub

    <Fact>
    Public Sub ListFiles_AddsPrefixOrSuffixOnlyInTheSameFolderAndTakesTheEncodersExtension()
        Dim dir As String = NewFolder()
        Dim source As String = MakeImage(Path.Combine(dir, "a.png"), 10, 10)
        Using form As Form1 = OpenForm()
            ' ToFile of the returned array's first item is the target path; backslashes become
            ' slashes so it compares with dir.
            Dim target As Func(Of String) =
                Function() CStr(CType(Invoke(form, "ListFiles", New String() {source}, ""), Object())(0).ToFile).Replace("\", "/")
            Part(form, "txtOutputSameDirFix").Text = "_s"
            Part(form, "optOutputSameDir").Checked = True
            Part(form, "optOutputSameDirAfter").Checked = True
            ' The fix is added only with the same-folder option, after or before the name.
            ' Overwriting keeps the bare name, and the extension follows the chosen encoder.
            Assert.Equal(dir + "/a_s.JPG", target())
            Part(form, "optOutputSameDirBefore").Checked = True
            Assert.Equal(dir + "/_sa.JPG", target())
            Part(form, "optOutputOverwrite").Checked = True
            Part(form, "cboImageEncoders").SelectedIndex = Part(form, "cboImageEncoders").FindStringExact("PNG")
            Assert.Equal(dir + "/a.PNG", target())
        End Using
    End Sub

    <Fact>
    Public Sub Overwrite_ReplacesTheSourceAndKeepsItAsBakOnlyWhenAsked()
        Dim dir As String = NewFolder()
        Dim source As String = Path.Combine(dir, "a.JPG")
        Using form As Form1 = OpenForm()
            SetBox(form, 100, 0)
            Part(form, "optOutputOverwrite").Checked = True
            ' Each pass remakes the source and deletes the old .bak, so the second pass cannot see
            ' the first pass's backup.
            For Each backup As Boolean In New Boolean() {True, False}
                MakeImage(source, 800, 600)
                File.Delete(source + ".bak")
                Part(form, "chkBackup").Checked = backup
                ' Wrapped in an Object array, the path array becomes ConvertFiles's single
                ' argument instead of being taken as the argument list itself.
                Invoke(form, "ConvertFiles", New Object() {New String() {source}})
                Assert.Equal(New Size(100, 75), SizeOf(source))
                Assert.Equal(backup, File.Exists(source + ".bak"))
                If backup Then
                    Assert.Equal(New Size(800, 600), SizeOf(source + ".bak"))
                End If
            Next
        End Using
    End Sub
End Class
