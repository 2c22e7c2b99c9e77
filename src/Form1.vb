''' <summary>
''' Form1 restores saved settings when it loads and saves them when it closes, both through
''' SettingsCodeFile. The four main menu labels act as a single-choice menu: a click highlights that
''' label, records its Name in globalvariables.MainMenuSelection and shows MyTools_ListView only for
''' My Tools. Changing the view combo box applies that view to the tools list and saves at once,
''' except while GlobalLoadingSettings is "True".
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SettingsCodeFile.LoadSettingsSub()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SettingsCodeFile.SaveSettingsSub()
    End Sub

    Private Sub SelectMainMenu(MenuLabel As Label)
        For Each MenuItem As Label In {Main_Menu_System_Settings_Label, Main_Menu_Admin_Tools_Label, Main_Menu_Toolbox_Label, Main_Menu_My_Tools_Label}
            ' The clicked label gets the highlight and every other label is reset to Transparent,
            ' so only one stays highlighted.
            MenuItem.BackColor = If(MenuItem Is MenuLabel, Color.LightSteelBlue, Color.Transparent)
        Next
        ' The control's Name is stored, such as "Main_Menu_My_Tools_Label", and the settings tests
        ' expect it back after a restart.
        globalvariables.MainMenuSelection = MenuLabel.Name
        MyTools_ListView.Visible = MenuLabel Is Main_Menu_My_Tools_Label
    End Sub

    Public Sub Main_Menu_System_Settings_Label_Click(sender As Object, e As EventArgs) Handles Main_Menu_System_Settings_Label.Click
        SelectMainMenu(Main_Menu_System_Settings_Label)
    End Sub

    Public Sub Main_Menu_Admin_Tools_Label_Click(sender As Object, e As EventArgs) Handles Main_Menu_Admin_Tools_Label.Click
        SelectMainMenu(Main_Menu_Admin_Tools_Label)
    End Sub

    Public Sub Main_Menu_Toolbox_Label_Click(sender As Object, e As EventArgs) Handles Main_Menu_Toolbox_Label.Click
        SelectMainMenu(Main_Menu_Toolbox_Label)
    End Sub

    Public Sub Main_Menu_My_Tools_Label_Click(sender As Object, e As EventArgs) Handles Main_Menu_My_Tools_Label.Click
        SelectMainMenu(Main_Menu_My_Tools_Label)
    End Sub

    Private Sub Settings_ListView_View_ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Settings_ListView_View_ComboBox.SelectedIndexChanged
        ' Enum.Parse needs the combo text to be a View member name such as "Details" or "List",
        ' and throws on any other text. The view is applied before the loading check, so a loaded
        ' view still takes effect.
        MyTools_ListView.View = [Enum].Parse(GetType(View), Settings_ListView_View_ComboBox.Text)
        'While LoadSettingsSub runs, the loaded view is shown but not saved again
        If globalvariables.GlobalLoadingSettings = "True" Then Exit Sub
        SettingsCodeFile.SaveSettingsSub()
    End Sub
End Class
