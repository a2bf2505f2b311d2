' Stand-in for the host program: its settings and helpers.
Public Module modAlgorithmicOrderHelper
    ''' <summary>
    ''' The "AOMode" application setting of the running program; 0 when it has none. Read from the
    ''' configuration file each time, as Mono's RefreshSection does not reload AppSettings.
    ''' </summary>
    Public Function GetAoModeSetting() As Integer
        Dim setting As KeyValueConfigurationElement = OpenConfiguration().AppSettings.Settings("AOMode")
        If setting Is Nothing Then Return 0
        Return CInt(setting.Value)
    End Function

    ''' <summary>Writes the key into the running program's configuration file.</summary>
    Public Sub UpdateAppSettings(key As String, value As String)
        Dim config As Configuration = OpenConfiguration()
        config.AppSettings.Settings.Remove(key)
        config.AppSettings.Settings.Add(key, value)
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

    Public Function TypedIIf(Of T)(condition As Boolean, truePart As T, falsePart As T) As T
        If condition Then Return truePart
        Return falsePart
    End Function

    Private Function OpenConfiguration() As Configuration
        Return ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
    End Function
End Module
