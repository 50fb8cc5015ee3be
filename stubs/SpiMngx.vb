' Stand-in for the Susie image plug-in manager. Susie plug-ins (*.spi) are 32-bit Windows DLLs,
' which cannot be loaded here, so no plug-in ever accepts a file and the caller decodes it with
' GDI+, as it does when no plug-in accepts a file.
Namespace SpiMngx

    Public Class SpiManager
        Public Function QueryImagePlugin(ByVal fileName As String) As ImagePlugin
            Return Nothing
        End Function
    End Class

    Public MustInherit Class ImagePlugin
        Public MustOverride Function GetPicture(ByVal data As Byte(), ByVal offset As Integer) As Image
    End Class

    Public MustInherit Class SusiePlugin
        Inherits ImagePlugin
        Public SpiPath As String
    End Class
End Namespace
