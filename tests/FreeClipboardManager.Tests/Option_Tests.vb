''' <summary>
''' Checks that menu choices outlive a restart: when two image formats and two transparency levels
''' are clicked in turn, the last of each is checked after Load_Main, and the 50 level gives Opacity
''' 0.5. Autostart writes the quoted executable path to the current user's Run key under PRG_Name
''' and removes it on the second click; the test deletes that value first so it starts from a known
''' state, and Run_Value returns Nothing when the value is absent.
''' </summary>
Public Class Option_Tests
    Inherits Program_Test

    <Fact>
    Public Sub The_Last_Image_Format_And_Transparency_Chosen_Are_Loaded_Again()
        Dim my_Main As Form_Main = Start_Main()
        my_Main.TSM_ImgFormat_JPG80.PerformClick()
        my_Main.TSM_ImgFormat_JPG90.PerformClick()
        my_Main.TSM_Transparent25.PerformClick()
        my_Main.TSM_Transparent50.PerformClick()

        my_Main = Load_Main()
        Assert.True(my_Main.TSM_ImgFormat_JPG90.Checked)
        Assert.False(my_Main.TSM_ImgFormat_JPG80.Checked)
        Assert.True(my_Main.TSM_Transparent50.Checked)
        Assert.Equal(0.5, my_Main.Opacity)
    End Sub

    Private Const Run_Key As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Private Function Run_Value() As Object
        Using my_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Run_Key)
            Return my_Key.GetValue(PRG_Name)
        End Using
    End Function

    <Fact>
    Public Sub Autostart_Adds_And_Removes_The_Run_Value()
        Using my_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Run_Key)
            my_Key.DeleteValue(PRG_Name, False)
        End Using
        Dim my_Main As Form_Main = Start_Main()
        my_Main.TSM_Autostart.PerformClick()
        Assert.True(my_Main.TSM_Autostart.Checked)
        Assert.Equal(ControlChars.Quote & Application.ExecutablePath & ControlChars.Quote, Run_Value())

        my_Main.TSM_Autostart.PerformClick()
        Assert.False(my_Main.TSM_Autostart.Checked)
        Assert.Null(Run_Value())
    End Sub

End Class
