''' <summary>The jobs that reach past one start of the program, run as a user runs them.</summary>
Public Class DesktopTests

    ''' <summary>
    ''' Changes made in the real window must be saved under home when it closes. A later run with
    ''' only the file gives 200x150 under a _resize prefix, and the next window opens at the same
    ''' place and size.
    ''' </summary>
    <Fact>
    Public Sub OptionsChangedInTheWindowAndItsSizeAndPlaceAreThereAtTheNextStart()
        Dim dir As String = NewFolder(), home As String = NewFolder()
        Dim a As String = MakeImage(Path.Combine(dir, "a.png"), 800, 600)
        Dim placed As String = Nothing
        WithWindow(home, {},
            Sub(window)
                Click(window, 59, 162, "200")
                Click(window, 160, 162, "0")
                Click(window, 112, 70)
                Desktop("xdotool", "windowsize " + window + " 700 600")
                Desktop("xdotool", "windowmove " + window + " 40 30")
                ' Waits so the window manager can apply the size and move before they are read.
                Threading.Thread.Sleep(500)
                ' Drops the first ten characters, where the output names the window by its id,
                ' since each start gets a new id while the geometry must match.
                placed = Desktop("xdotool", "getwindowgeometry --shell " + window).Substring(10)
            End Sub)

        RunToEnd(home, a)
        Assert.Equal(New Size(200, 150), SizeOf(Path.Combine(dir, "_resizea.JPG")))

        WithWindow(home, {}, Sub(window) Assert.Equal(placed, Desktop("xdotool", "getwindowgeometry --shell " + window).Substring(10)))
    End Sub

    ''' <summary>
    ''' The shortcut saved from the window must start the built program in its own folder, with the
    ''' start options as arguments and no Form_ entries.
    ''' </summary>
    <Fact>
    Public Sub ShortcutHoldsTheProgramAndTheSettingsThatStartAConversionWithThem()
        Dim dir As String = NewFolder(), home As String = NewFolder()
        Dim link As String = Path.Combine(dir, "settings.lnk")
        WithWindow(home, {"/numSizeX=120", "/numSizeY=0", "/txtOutputSameDirFix=_s"},
            Sub(window)
                ' This click opens Save As. The loop then waits up to about 10 seconds (100 × 100
                ' ms) for the file to appear before the window is closed.
                Click(window, 524, 321)
                WaitForWindow("Save As")
                Desktop("xdotool", "type --delay 20 " + link)
                Desktop("xdotool", "key Return")
                For i As Integer = 1 To 100
                    If File.Exists(link) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
            End Sub)

        Dim exe As String = Path.Combine(RepositoryFolder(), "src", "bin", "Release", "net48", "PictConverter.exe")
        Dim target, workingDir, arguments As String
        Using reader As New BinaryReader(File.OpenRead(link))
            Assert.Equal(&H4CUI, reader.ReadUInt32())
            Assert.Equal(New Guid("00021401-0000-0000-C000-000000000046"), New Guid(reader.ReadBytes(16)))
            ' &HB8 is the flags 8, 10, 20 and 80 ORed together, as ShellLink.Save writes them.
            Assert.Equal(&HB8UI, reader.ReadUInt32())
            ' Skips the rest of the 76-byte header past the 24 bytes read so far (4 size, 16
            ' CLSID, 4 flags).
            reader.ReadBytes(76 - 24)
            ' Each string is a 16-bit count of UTF-16 characters followed by twice that many
            ' bytes, read in the order target, working folder, arguments.
            Dim readString As Func(Of String) = Function() Text.Encoding.Unicode.GetString(reader.ReadBytes(reader.ReadUInt16() * 2))
            target = readString()
            workingDir = readString()
            arguments = readString()
        End Using
        Assert.Equal(exe, target)
        Assert.Equal(Path.GetDirectoryName(exe), workingDir)
        Assert.Contains(" /numSizeX=120 ", arguments)
        Assert.Contains(" ""/txtOutputSameDirFix=_s""", arguments)
        Assert.DoesNotContain("Form_", arguments)

        ' Splits the arguments into quoted runs or runs without spaces and drops the quotes. The
        ' 120x90 result with the _s suffix shows that the shortcut's options take effect.
        Dim args As New List(Of String)(From m In Regex.Matches(arguments, """[^""]*""|\S+").Cast(Of Match)() Select m.Value.Trim(""""c))
        args.Add(MakeImage(Path.Combine(dir, "a.png"), 800, 600))
        RunToEnd(home, args.ToArray())
        Assert.Equal(New Size(120, 90), SizeOf(Path.Combine(dir, "a_s.JPG")))
    End Sub
End Class
