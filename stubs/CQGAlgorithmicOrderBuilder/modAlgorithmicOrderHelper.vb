' Stand-in for the host program: its settings and helpers.
Public Module modAlgorithmicOrderHelper
    ''' <summary>The "AOMode" application setting of the running program; 0 when it has none.</summary>
    Public Function GetAoModeSetting() As Integer
        Dim value As String = ConfigurationManager.AppSettings("AOMode")
        Return TypedIIf(Of Integer)(value Is Nothing, 0, CInt(value))
    End Function

    ''' <summary>Writes the key into the running program's configuration file and reloads it.</summary>
    Public Sub UpdateAppSettings(key As String, value As String)
        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        config.AppSettings.Settings.Remove(key)
        config.AppSettings.Settings.Add(key, value)
        config.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

    Public Function TypedIIf(Of T)(condition As Boolean, truePart As T, falsePart As T) As T
        If condition Then Return truePart
        Return falsePart
    End Function
End Module
