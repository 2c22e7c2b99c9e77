''' <summary>
''' Shared state: the settings root folder, the selected menu name and a text loading flag.
''' </summary>
Module globalvariables
    Public localappdata As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
    Public MainMenuSelection As String
    Public GlobalLoadingSettings As String = "False"
End Module
