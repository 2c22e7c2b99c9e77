''' <summary>
''' Each test runs against a fresh random temp folder set as localappdata, because xUnit builds a
''' new instance for every test, so config.txt is absent at the start. The first test changes the
''' menu, view, items and size, closes the form, and then checks that a new Form1 gets them all back
''' from the saved file. The second checks that a load with no file writes one and selects System
''' Settings. The third checks that a view change is applied but not saved while the loading flag is
''' "True", and is saved once the flag is "False".
''' </summary>
Public Class SettingsTests
    Private ReadOnly ConfigFile As String

    Public Sub New()
        globalvariables.localappdata = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        globalvariables.MainMenuSelection = Nothing
        ConfigFile = globalvariables.localappdata + "\ValdaNix\aSysPanel\config.txt"
    End Sub

    <Fact>
    Public Sub SettingsSavedOnCloseComeBackOnLoad()
        Dim Main = Global.aSysPanel.My.Forms.Form1
        Main.Show()
        Main.Main_Menu_My_Tools_Label_Click(Main.Main_Menu_My_Tools_Label, Nothing)
        Main.Settings_ListView_View_ComboBox.Text = "Details"
        Main.MyTools_ListView.Items.Add(New ListViewItem("Notepad") With {.Tag = "notepad.exe"})
        Main.MyTools_ListView.Items.Add(New ListViewItem("Calculator") With {.Tag = "calc.exe"})
        Main.Size = New Size(600, 400)
        Main.Close()
        ' Clearing the selection means the assertion after reopening can only pass if loading
        ' restored it.
        globalvariables.MainMenuSelection = Nothing

        ' The closed default instance is disposed, so My.Forms hands out a new Form1 whose state
        ' comes only from loading.
        Main = Global.aSysPanel.My.Forms.Form1
        Main.Show()
        Assert.Equal("Main_Menu_My_Tools_Label", globalvariables.MainMenuSelection)
        Assert.True(Main.MyTools_ListView.Visible)
        Assert.Equal(View.Details, Main.MyTools_ListView.View)
        Assert.Equal({"Notepad", "Calculator"}, From Item As ListViewItem In Main.MyTools_ListView.Items Select Item.Text)
        Assert.Equal("calc.exe", Main.MyTools_ListView.Items(1).Tag)
        Assert.Equal(New Size(600, 400), Main.Size)
        Main.Close()
    End Sub

    <Fact>
    Public Sub NoConfigFileWritesOneAndSelectsSystemSettings()
        SettingsCodeFile.LoadSettingsSub()
        Assert.True(File.Exists(ConfigFile))
        Assert.Equal("Main_Menu_System_Settings_Label", globalvariables.MainMenuSelection)
    End Sub

    <Fact>
    Public Sub ViewChangeSavesButNotWhileLoading()
        Dim Main = Global.aSysPanel.My.Forms.Form1
        globalvariables.GlobalLoadingSettings = "True"
        Main.Settings_ListView_View_ComboBox.Text = "Tile"
        globalvariables.GlobalLoadingSettings = "False"
        ' No file yet proves that the change made while loading wrote nothing.
        Assert.False(File.Exists(ConfigFile))
        Assert.Equal(View.Tile, Main.MyTools_ListView.View)

        Main.Settings_ListView_View_ComboBox.Text = "List"
        Assert.Contains("SettingsView=List", File.ReadAllLines(ConfigFile))
    End Sub
End Class
