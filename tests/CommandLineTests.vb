''' <summary>
''' Runs the program to its end with width 100, height 0, one file and one folder. Both images, the
''' nested one too, come out 100 wide in aspect, and no user.config is left under home.
''' </summary>
Public Class CommandLineTests

    <Fact>
    Public Sub ConvertsTheGivenFilesAndFoldersWithSettingsThatAreNotSaved()
        Dim dir As String = NewFolder(), home As String = NewFolder()
        MakeImage(Path.Combine(dir, "a.png"), 800, 600)
        MakeImage(Path.Combine(dir, "f", "sub", "b.png"), 400, 200)

        RunToEnd(home, "/numSizeX=100", "/numSizeY=0", Path.Combine(dir, "a.png"), Path.Combine(dir, "f"))

        Assert.Equal(New Size(100, 75), SizeOf(Path.Combine(dir, "a_resize.JPG")))
        Assert.Equal(New Size(100, 50), SizeOf(Path.Combine(dir, "f", "sub", "b_resize.JPG")))
        Assert.Empty(Directory.GetFiles(home, "user.config", SearchOption.AllDirectories))
    End Sub
End Class
