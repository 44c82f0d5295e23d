''' <summary>
''' Writes the appSettings of the program's own configuration file.
''' </summary>
Public Class clsAppConfigSettings

    ''' <summary>
    ''' Adds the key or replaces its value, saves the file and reloads the section so
    ''' ConfigurationManager.AppSettings returns the new value.
    ''' </summary>
    Public Shared Sub WriteSetting(ByVal strKey As String, ByVal strValue As String)
        Dim cfgConfig As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        If cfgConfig.AppSettings.Settings(strKey) Is Nothing Then
            cfgConfig.AppSettings.Settings.Add(strKey, strValue)
        Else
            cfgConfig.AppSettings.Settings(strKey).Value = strValue
        End If
        cfgConfig.Save(System.Configuration.ConfigurationSaveMode.Modified)
        System.Configuration.ConfigurationManager.RefreshSection("appSettings")
    End Sub

End Class
