''' <summary>
''' The program's own settings, kept as one string (My.Settings.PPPMainSettings) and in the
''' registry: for now the recent files list, one path or URL a line, the newest last.
''' </summary>
Public Module PPPSettings

    ''' <summary>1-based; the most recently added file is the last item.</summary>
    Public RecentFilesClc As New Collection
    Public RecentFilesMaxCount As Integer = 12

    ''' <summary>
    ''' Loads the settings from l_SettingsString, or from the registry when it is empty.
    ''' </summary>
    Public Sub LoadSettings(ByVal l_SettingsString As String)
        If l_SettingsString = "" Then l_SettingsString = GetSetting(AppGlobalRegEntryKey, "PPPSettings", "RecentFiles", "")
        RecentFilesClc.Clear()
        For Each l_FilePath As String In Split(Replace(l_SettingsString, vbCr, ""), vbLf)
            If Trim(l_FilePath) <> "" Then AddRecentFile(Trim(l_FilePath))
        Next
    End Sub

    ''' <summary>
    ''' Adds a file as the newest; an earlier entry of the same path moves, the oldest beyond
    ''' RecentFilesMaxCount drop out.
    ''' </summary>
    Public Sub AddRecentFile(ByVal l_FilePath As String)
        For l_Cntr As Integer = RecentFilesClc.Count To 1 Step -1
            If String.Equals(RecentFilesClc(l_Cntr), l_FilePath, StringComparison.OrdinalIgnoreCase) Then RecentFilesClc.Remove(l_Cntr)
        Next
        RecentFilesClc.Add(l_FilePath)
        While RecentFilesClc.Count > RecentFilesMaxCount
            RecentFilesClc.Remove(1)
        End While
    End Sub

    ''' <summary>
    ''' Writes the settings to the registry and returns them as the string for
    ''' My.Settings.PPPMainSettings.
    ''' </summary>
    Public Function SaveSettings() As String
        Dim l_Result As String = ""
        For Each l_FilePath As String In RecentFilesClc
            l_Result &= l_FilePath & vbLf
        Next
        SaveSetting(AppGlobalRegEntryKey, "PPPSettings", "RecentFiles", l_Result)
        Return l_Result
    End Function

End Module
