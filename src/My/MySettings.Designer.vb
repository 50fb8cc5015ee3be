Option Strict On
Option Explicit On


Namespace My

    <System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
        End Sub

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property chkBackup() As Boolean
            Get
                Return CType(Me("chkBackup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkBackup") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property optOutputType() As Integer
            Get
                Return CType(Me("optOutputType"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("optOutputType") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property optOutputSameDir() As Integer
            Get
                Return CType(Me("optOutputSameDir"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("optOutputSameDir") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("_resize")> _
        Public Property txtOutputSameDirFix() As String
            Get
                Return CType(Me("txtOutputSameDirFix"), String)
            End Get
            Set(ByVal value As String)
                Me("txtOutputSameDirFix") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkOverWriteDestFile() As Boolean
            Get
                Return CType(Me("chkOverWriteDestFile"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkOverWriteDestFile") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("640")> _
        Public Property numSizeX() As Decimal
            Get
                Return CType(Me("numSizeX"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("numSizeX") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("480")> _
        Public Property numSizeY() As Decimal
            Get
                Return CType(Me("numSizeY"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("numSizeY") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property optResize() As Integer
            Get
                Return CType(Me("optResize"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("optResize") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property optInterpolationMode() As Integer
            Get
                Return CType(Me("optInterpolationMode"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("optInterpolationMode") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("JPEG")> _
        Public Property cboImageEncoders() As String
            Get
                Return CType(Me("cboImageEncoders"), String)
            End Get
            Set(ByVal value As String)
                Me("cboImageEncoders") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("80")> _
        Public Property tbrQuality() As Integer
            Get
                Return CType(Me("tbrQuality"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tbrQuality") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkOnlyPreview() As Boolean
            Get
                Return CType(Me("chkOnlyPreview"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkOnlyPreview") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property optPreview() As Integer
            Get
                Return CType(Me("optPreview"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("optPreview") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property cboPreviewRatio() As String
            Get
                Return CType(Me("cboPreviewRatio"), String)
            End Get
            Set(ByVal value As String)
                Me("cboPreviewRatio") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property chkKeepAspect() As Boolean
            Get
                Return CType(Me("chkKeepAspect"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkKeepAspect") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property Form_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("Form_Location"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("Form_Location") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("614, 555")> _
        Public Property Form_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("Form_Size"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("Form_Size") = value
            End Set
        End Property

        <System.Configuration.UserScopedSettingAttribute(), _
         System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property txtOutputDir() As String
            Get
                Return CType(Me("txtOutputDir"), String)
            End Get
            Set(ByVal value As String)
                Me("txtOutputDir") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.PictConverter.My.MySettings
            Get
                Return Global.PictConverter.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
