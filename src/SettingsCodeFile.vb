Imports System.IO

''' <summary>
''' Saves the window size, the last menu, the list view mode and the My Tools list as key=value
''' lines in a text file under the local app data folder, and reads them back into Form1.
''' </summary>
Public Class SettingsCodeFile

    ''' <summary>
    ''' Compound values join their two parts with "##". LoadSettingsSub checks for the same keys and
    ''' splits on the same separator, so both methods must change together.
    ''' </summary>
    Public Shared Sub SaveSettingsSub()
        ' CreateDirectory does nothing if the folder already exists, and it makes sure the
        ' StreamWriter below can open the file.
        Directory.CreateDirectory(globalvariables.localappdata + "\ValdaNix\aSysPanel\")

        Dim ConfigFile As String = globalvariables.localappdata + "\ValdaNix\aSysPanel\config.txt"

        ' StreamWriter given only a path overwrites any existing file, so each save replaces the
        ' whole file rather than appending to it.
        Using sw As StreamWriter = New StreamWriter(ConfigFile)
            ' For example, an 800 by 600 window is stored as "SettingsSize=800##600".
            sw.WriteLine("SettingsSize=" + CStr(Form1.Size.Width) + "##" + CStr(Form1.Size.Height))
            sw.WriteLine("SettingsLastMenu=" + globalvariables.MainMenuSelection)
            sw.WriteLine("SettingsView=" + Form1.Settings_ListView_View_ComboBox.Text)

            'Save MyToolsItems
            For Each Item As ListViewItem In Form1.MyTools_ListView.Items
                ' One line is written per list item. A Nothing Tag is written as an empty string,
                ' giving "Name##", which splits back into the text "Name" and an empty Tag.
                sw.WriteLine("MyToolsItems=" + String.Format("{0}##{1}", Item.Text, If(Item.Tag, "").ToString))
            Next

        End Using
    End Sub

    Public Shared Sub LoadSettingsSub()
        ' This flag becomes "True" once any line has been read. The Catch uses it to tell a file
        ' that could not be opened at all from an error part way through.
        Dim ConfigFileRead As String = "False"
        'this is set to True whilst running in LoadSettings because of the issue with Combobox trying to save additional Views on smaller window sizes
        globalvariables.GlobalLoadingSettings = "True"

        Try
            ' ReadLines reads lazily, so a missing file throws on the first loop step, before the
            ' flag is set.
            For Each line In File.ReadLines(globalvariables.localappdata + "\ValdaNix\aSysPanel\config.txt")
                Dim CurrentLine = line
                ConfigFileRead = "True"
                If line.Contains("SettingsSize=") Then
                    CurrentLine = CurrentLine.Replace("SettingsSize=", "")
                    Const indexSplit As String = "##"
                    Dim units() As String = CurrentLine.Split(New String() {indexSplit}, StringSplitOptions.None)
                    ' A non-numeric part, or a line without "##", throws here, and the Catch then
                    ' ends the loop.
                    Form1.Size = New Size(CInt(units(0)), CInt(units(1)))
                End If

                If line.Contains("SettingsLastMenu=") Then
                    CurrentLine = CurrentLine.Replace("SettingsLastMenu=", "")

                    ' The matching click handler is called directly to restore the menu. An
                    ' unrecognised value leaves the current menu as it is.
                    Select Case CurrentLine
                        Case "Main_Menu_System_Settings_Label"
                            Form1.Main_Menu_System_Settings_Label_Click(Form1.Main_Menu_System_Settings_Label, Nothing)
                        Case "Main_Menu_Admin_Tools_Label"
                            Form1.Main_Menu_Admin_Tools_Label_Click(Form1.Main_Menu_Admin_Tools_Label, Nothing)
                        Case "Main_Menu_Toolbox_Label"
                            Form1.Main_Menu_Toolbox_Label_Click(Form1.Main_Menu_Toolbox_Label, Nothing)
                        Case "Main_Menu_My_Tools_Label"
                            Form1.Main_Menu_My_Tools_Label_Click(Form1.Main_Menu_My_Tools_Label, Nothing)
                    End Select
                End If

                If line.Contains("SettingsView=") Then
                    CurrentLine = CurrentLine.Replace("SettingsView=", "")
                    Form1.Settings_ListView_View_ComboBox.Text = CurrentLine
                End If

                If line.Contains("MyToolsItems=") Then
                    CurrentLine = CurrentLine.Replace("MyToolsItems=", "")
                    Dim LoadThis As ListViewItem
                    Const indexSplit As String = "##"
                    Dim units() As String = CurrentLine.Split(New String() {indexSplit}, StringSplitOptions.None)

                    ' For "Notepad##C:\x.exe", "Notepad" becomes the item text and "C:\x.exe"
                    ' becomes its Tag. Any further "##" parts are ignored.
                    LoadThis = New ListViewItem(units(0)) With {
                            .Tag = units(1)
                            }
                    ' Items are appended to whatever the list already holds.
                    Form1.MyTools_ListView.Items.Add(LoadThis)
                End If
            Next

        Catch ex As Exception

            ' A fresh file is written from the current form state, and System Settings is opened
            ' as the default menu, only when nothing was read. An error after the first line keeps
            ' the settings applied so far.
            If ConfigFileRead = "False" Then
                SettingsCodeFile.SaveSettingsSub()
                Form1.Main_Menu_System_Settings_Label_Click(Form1.Main_Menu_System_Settings_Label, Nothing)
            End If
        End Try

        ' The flag is reset after the Try, so it is cleared whether loading succeeded or failed.
        globalvariables.GlobalLoadingSettings = "False"
    End Sub
End Class
