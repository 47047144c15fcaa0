''' <summary>
''' Checks the donation parts of Form_Main with the site unreachable: after Config.ini is deleted,
''' the bundle question appears once and is stored as "Y", and the Donate menu shows the not-donated
''' text.
''' </summary>
Public Class Donate_Tests
    Inherits Program_Test

    <Fact>
    Public Sub Bundle_Question_Is_Shown_Once_While_Not_Donated()
        Dim my_Main As Form_Main = Start_Main()
        IO.File.Delete(DAT_Path & "Config.ini")
        my_Main.Donate_Set()
        Assert.Equal(1, Bundle_Count)
        Assert.Equal("Y", Config_Read("bundleQuestion", "", False))

        my_Main.Donate_Set()
        Assert.Equal(1, Bundle_Count)
    End Sub

    <Fact>
    Public Sub Donate_Menu_Shows_The_Not_Donated_State()
        Dim my_Main As Form_Main = Start_Main()
        my_Main.TSM_Donate.PerformClick()
        Assert.True(Forms.Form_Donate.Visible)
        Assert.Contains("has not donated", Forms.Form_Donate.Label_Donate.Text)
    End Sub

End Class
