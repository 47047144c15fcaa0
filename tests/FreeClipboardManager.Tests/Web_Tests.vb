''' <summary>
''' Tests Module_Web against a local HTTP server that Start_Site points the default proxy at; a
''' proxy on Closed_Port makes every request fail instead. An update check for the current version
''' returns True and asks nothing, and an unreachable site returns False silently. An offer of
''' version 9.99 whose checksum, given in capitals, matches "update of setup.exe" is kept, while a
''' different checksum deletes the file, leaves Timer_Close off and produces two dialogs: the
''' question and the damaged-file warning. Donate_Check takes the served "N", or "E" when it cannot
''' connect.
''' </summary>
Public Class Web_Tests
    Inherits Program_Test

    <Fact>
    Public Sub Update_Check_Reads_The_Site_And_Asks_Nothing_For_The_Current_Version()
        Dim my_Main As Form_Main = Start_Main()
        Start_Site(PRG_KEY_Version & PRG_Version)
        Assert.True(WEB_CheckUpdate(False, my_Main.NotifyIcon_ClipMan))
        Assert.Equal(0, Dialog_Count)

        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Closed_Port())
        Assert.False(WEB_CheckUpdate(True, Nothing))
    End Sub

    <Fact>
    Public Sub Update_Download_Is_Kept_Only_When_Its_MD5_Matches()
        Dim my_Main As Form_Main = Start_Main()
        Dim my_MD5 As String = BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("update of setup.exe"))).Replace("-", "")
        Dim my_Offer As String = PRG_KEY_Version & "9.99" & vbLf & PRG_KEY_UPD_URL & "http://www." & GA_Domain & "/setup.exe" & vbLf & PRG_KEY_UPD_MD5
        Dialog_Answer = DialogResult.Yes

        ' The right MD5 (in capitals): kept, and started (Mono can't start it, and says so)
        Start_Site(my_Offer & my_MD5, "setup.exe")
        Assert.True(WEB_CheckUpdate(True, Nothing))
        Assert.True(IO.File.Exists(DAT_Path & "setup.exe"))
        IO.File.Delete(DAT_Path & "setup.exe")

        Dialog_Count = 0
        Start_Site(my_Offer & New String("0"c, 32), "setup.exe")
        Assert.True(WEB_CheckUpdate(True, Nothing))
        Assert.False(IO.File.Exists(DAT_Path & "setup.exe"))
        Assert.False(my_Main.Timer_Close.Enabled)
        Assert.Equal(2, Dialog_Count)
    End Sub

    <Fact>
    Public Sub Donate_Check_Takes_The_Service_Answer_Or_E()
        Start_Main()
        Start_Site("")
        Donate_Check(PRG_Donate_Days)
        Assert.False(PRG_Donate)
        Assert.Equal("N", PRG_Donate_Last_State)

        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Closed_Port())
        Donate_Check(PRG_Donate_Days)
        Assert.False(PRG_Donate)
        Assert.Equal("E", PRG_Donate_Last_State)
    End Sub

End Class
