''' <summary>
''' The application settings, kept between runs in the user-scoped My.Settings of this program.
''' </summary>
Friend Module MyAppSettingsModule

    Friend ReadOnly g_AppSettings As My.MySettings = My.Settings

End Module

''' <summary>
''' Values of g_AppSettings.DataMofified: Modified while the tablet holds data not yet synced.
''' </summary>
Public Enum eDataModified
    NotModified = 0
    Modified = 1
End Enum

Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Writes the current values to the user settings file, where the next run reads them.
        ''' </summary>
        Public Sub SaveSettings()
            ' Each value is set again first: Mono writes a value still at its default as empty,
            ' which would read back as "" instead of the default (e.g. NoOfCopies "1").
            For Each spSetting As System.Configuration.SettingsProperty In Me.Properties
                Me(spSetting.Name) = Me(spSetting.Name)
            Next
            Me.Save()
        End Sub

    End Class

End Namespace
