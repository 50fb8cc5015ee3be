<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program and its window as a user does, and reaches the window's parts and steps.
''' </summary>
Friend Module Support
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pictconverter-test-" + Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Writes a PNG with a gradient, so that its encoded size follows the quality.</summary>
    Function MakeImage(ByVal file As String, ByVal width As Integer, ByVal height As Integer) As String
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using b As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(b), brush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(width, height), Color.Navy, Color.Orange)
                g.FillRectangle(brush, 0, 0, width, height)
            End Using
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    Function SizeOf(ByVal file As String) As Size
        Using img As Image = Image.FromFile(file)
            Return img.Size
        End Using
    End Function

    ''' <summary>The program's settings in this process.</summary>
    Function Settings() As Configuration.ApplicationSettingsBase
        Return GetType(Form1).Assembly.GetType("PictConverter.My.MySettings").GetProperty("Default").GetValue(Nothing)
    End Function

    ''' <summary>
    ''' Opens the window in this process as the program does, from the default settings and with
    ''' the given command line in place of the test runner's own.
    ''' </summary>
    Function OpenForm(ByVal ParamArray args As String()) As Form1
        Settings().Reload()
        Dim app As Object = GetType(Form1).Assembly.GetType("PictConverter.My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Hidden).SetValue(app, New ReadOnlyCollection(Of String)(args))
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>A control or component of the window, by its name in the designer.</summary>
    Function Part(ByVal form As Form1, ByVal name As String) As Object
        Return GetType(Form1).GetProperty(name, Hidden Or BindingFlags.Public).GetValue(form)
    End Function

    ''' <summary>Types the size box, as the user fills numSizeX and numSizeY.</summary>
    Sub SetBox(ByVal form As Form1, ByVal width As Integer, ByVal height As Integer)
        Part(form, "numSizeX").Value = width
        Part(form, "numSizeY").Value = height
    End Sub

    Function Descendants(Of T As Control)(ByVal root As Control) As IEnumerable(Of T)
        Return root.Controls.OfType(Of T)().Concat(root.Controls.Cast(Of Control)().SelectMany(Function(c) Descendants(Of T)(c)))
    End Function

    Function Invoke(ByVal target As Object, ByVal method As String, ByVal ParamArray args As Object()) As Object
        Dim t As Type = target.GetType()
        Do Until t.GetMethod(method, Hidden) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetMethod(method, Hidden).Invoke(target, args)
    End Function

    ''' <summary>Drops files and folders on the window, as they arrive from a file manager.</summary>
    Function Drop(ByVal form As Form1, ByVal ParamArray files As String()) As DragDropEffects
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Invoke(form, "OnDragEnter", e)
        If e.Effect <> DragDropEffects.None Then
            Invoke(form, "OnDragDrop", e)
        End If
        Return e.Effect
    End Function

    ''' <summary>
    ''' While it lives, closes each message or dialog that opens over the window, as a user
    ''' pressing its button, and keeps the text that it showed.
    ''' </summary>
    Friend Class Answerer
        Implements IDisposable
        Public ReadOnly Messages As New List(Of String)
        Private ReadOnly WhenShown As Action(Of Form)
        Private ReadOnly Answered As New HashSet(Of Form)
        Private WithEvents Clock As New Timer With {.Interval = 20}

        Sub New(Optional ByVal whenShown As Action(Of Form) = Nothing)
            Me.WhenShown = whenShown
            Me.Clock.Start()
        End Sub

        Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
            For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                If Not TypeOf f Is Form1 AndAlso f.Visible Then
                    If Me.Answered.Add(f) Then
                        Dim text As FieldInfo = f.GetType().GetField("msgbox_text", Hidden)
                        Me.Messages.Add(If(text Is Nothing, f.Text, text.GetValue(f)))
                    End If
                    If Me.WhenShown Is Nothing Then
                        f.Close()
                    Else
                        Me.WhenShown(f)
                    End If
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Clock.Dispose()
        End Sub
    End Class

    ''' <summary>The repository's folder, where the start command is.</summary>
    Function RepositoryFolder() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "pictconverter"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Return dir
    End Function

    ''' <summary>Starts the program with the README's start command, its settings kept in home.</summary>
    Function Start(ByVal home As String, ByVal ParamArray args As String()) As Process
        Dim info As New ProcessStartInfo(Path.Combine(RepositoryFolder(), "pictconverter"), String.Join(" ", args.Select(Function(a) """" + a + """")))
        info.UseShellExecute = False
        info.EnvironmentVariables("HOME") = home
        Return Process.Start(info)
    End Function

    Sub RunToEnd(ByVal home As String, ByVal ParamArray args As String())
        Using p As Process = Start(home, args)
            Dim ended As Boolean = p.WaitForExit(60000)
            If Not ended Then p.Kill()
            Assert.True(ended, "the program did not end")
        End Using
    End Sub

    ''' <summary>Runs xdotool or wmctrl, as a user's mouse, keyboard and window manager.</summary>
    Function Desktop(ByVal tool As String, ByVal args As String) As String
        Dim info As New ProcessStartInfo(tool, args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>Waits for a window of the program to show and gives its X window id.</summary>
    Function WaitForWindow(ByVal title As String) As String
        For i As Integer = 1 To 300
            Dim id As String = Desktop("xdotool", "search --onlyvisible --name ""^" + title + "$""")
            If id <> "" Then
                Threading.Thread.Sleep(500)
                Return id.Split(ControlChars.Lf)(0)
            End If
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException(title)
    End Function

    ''' <summary>Clicks at a point of the window and, if given, types over the text there.</summary>
    Sub Click(ByVal window As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal text As String = Nothing)
        Desktop("xdotool", String.Format("mousemove --window {0} {1} {2} click 1", window, x, y))
        If text IsNot Nothing Then
            Desktop("xdotool", "key ctrl+a")
            Desktop("xdotool", "type --delay 20 " + text)
            Desktop("xdotool", "key Tab")
        End If
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' Starts the program, lets the user work in its window, then closes the window as its close
    ''' button does and waits for the program to end.
    ''' </summary>
    Sub WithWindow(ByVal home As String, ByVal args As String(), ByVal user As Action(Of String))
        Using program As Process = Start(home, args)
            Try
                Dim window As String = WaitForWindow("Form1")
                user(window)
                Desktop("wmctrl", "-i -c " + window)
                Assert.True(program.WaitForExit(30000), "the program did not end")
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Module
