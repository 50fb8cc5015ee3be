' Stand-in for the Windows shell's shortcut object, which does not exist here. Save writes a
' Windows shortcut file (MS-SHLLINK) that holds the target, its working folder and arguments.
Namespace ShellLink

    Public Class ShellLink
        Public TargetPath As String
        Public Arguments As String
        Public WorkingDirectory As String

        Public Sub Save(ByVal fileName As String)
            Using writer As New System.IO.BinaryWriter(System.IO.File.Create(fileName))
                ' Header: HeaderSize, LinkCLSID, and LinkFlags HasRelativePath, HasWorkingDir,
                ' HasArguments and IsUnicode.
                writer.Write(&H4CUI)
                writer.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
                writer.Write(&H8UI Or &H10UI Or &H20UI Or &H80UI)
                ' FileAttributes, the three times, FileSize and IconIndex stay zero.
                writer.Write(New Byte(35) {})
                ' ShowCommand is SW_SHOWNORMAL. HotKey and the reserved bytes stay zero.
                writer.Write(1UI)
                writer.Write(New Byte(11) {})
                For Each value As String In New String() {Me.TargetPath, Me.WorkingDirectory, Me.Arguments}
                    writer.Write(CUShort(value.Length))
                    writer.Write(System.Text.Encoding.Unicode.GetBytes(value))
                Next
            End Using
        End Sub
    End Class
End Namespace
