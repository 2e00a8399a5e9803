Namespace My

    ' My.Settings
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.PD_LevelList.My.MySettings
            Get
                ' Each read gives the one shared MySettings.Default, the same object the tests
                ' change and reload.
                Return Global.PD_LevelList.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
