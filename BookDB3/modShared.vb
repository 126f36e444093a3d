''' <summary>
''' Where the program keeps its data and its settings.
''' </summary>
Public Module modShared
    Public DBFolder As String = ""
    Public SettingsFolder As String = ""
End Module
