Namespace My

    ' The user settings that frmExtractThumbnails reads and writes. The defaults match the
    ' checked states of the menu items in the designer.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property extraction_SelectedVideo() As String
            Get
                Return CType(Me("extraction_SelectedVideo"), String)
            End Get
            Set(ByVal value As String)
                Me("extraction_SelectedVideo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property extraction_LastSelectedDestination() As String
            Get
                Return CType(Me("extraction_LastSelectedDestination"), String)
            End Get
            Set(ByVal value As String)
                Me("extraction_LastSelectedDestination") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property showAllMessagePrompts() As Boolean
            Get
                Return CType(Me("showAllMessagePrompts"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showAllMessagePrompts") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property escapeKeyToExitProgram() As Boolean
            Get
                Return CType(Me("escapeKeyToExitProgram"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("escapeKeyToExitProgram") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.SimpleVideoToImageExtraction.My.MySettings
            Get
                Return Global.SimpleVideoToImageExtraction.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
