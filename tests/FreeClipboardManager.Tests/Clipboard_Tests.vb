''' <summary>
''' Drives Form_Main through the real clipboard and checks what lands in the clipboard and favorites
''' folders and in the lists. Capture happens through window messages, so tests wait with Pump_Until
''' for a condition, or pause 1.5 seconds before asserting that nothing changed.
''' Start_With_Saved_Copy writes one text file named in the ClipData_ pattern, refreshes the list
''' and selects the entry, so Copy, Favorites, Delete and the preview have something to act on.
''' Load_Main restarts the form on the same data to check what is read back at start.
''' </summary>
Public Class Clipboard_Tests
    Inherits Program_Test

    Private Const Earlier_Copy As String = "Text saved by an earlier copy"

    ' Form_Main listing one text file saved before, selected
    Private Function Start_With_Saved_Copy() As Form_Main
        Dim my_Main As Form_Main = Start_Main()
        ' The file is written after the form loaded, so the list only shows it after
        ' Refresh_ClipboardItems.
        IO.File.WriteAllText(PATH_Clipboard & "ClipData_20260101_000000_000.txt", Earlier_Copy)
        my_Main.Refresh_ClipboardItems()
        ' Menu commands act on the selected entry, here the only one at index 0.
        my_Main.ListView_Clip.Items(0).Selected = True
        Return my_Main
    End Function

    <Fact>
    Public Sub Capture_Saves_A_New_Text_Once_And_No_Short_Text()
        Dim my_Main As Form_Main = Start_Main()
        Clipboard.SetText("A text copied by the user, long enough")
        ' The first text is 38 characters, above the 20 that the last step shows are not saved, so
        ' it is written to disk.
        Assert.True(Pump_Until(Function() Files_In(PATH_Clipboard).Length = 1))
        Assert.Equal("A text copied by the user, long enough", IO.File.ReadAllText(Files_In(PATH_Clipboard)(0)))
        Assert.Equal(1, my_Main.ListView_Clip.Items.Count)

        ' Copying the same text again must add nothing; the pause gives the monitor time to react
        ' before counting.
        Clipboard.SetText("A text copied by the user, long enough")
        my_Pause(1.5)
        Assert.Equal(1, my_Main.ListView_Clip.Items.Count)

        ' Listed, but not saved to disk
        Clipboard.SetText("20 chars or less....")
        ' "20 chars or less...." is exactly 20 characters: it gets a second list entry, but the
        ' folder still holds one file.
        Assert.True(Pump_Until(Function() my_Main.ListView_Clip.Items.Count = 2))
        Assert.Single(Files_In(PATH_Clipboard))
    End Sub

    <Fact>
    Public Sub Capture_Saves_An_HTML_Copy_As_Text_And_HTML()
        Dim my_Main As Form_Main = Start_Main()
        Dim my_Data As New DataObject()
        my_Data.SetData(DataFormats.Text, "An HTML copy, as plain text")
        ' One DataObject carries both formats, as a browser copy does; the expected result is an
        ' .htm file holding the HTML and a .txt file with the same base name holding the plain
        ' text.
        my_Data.SetData(DataFormats.Html, "<b>An HTML copy</b>, as plain text")
        Clipboard.SetDataObject(my_Data)
        Assert.True(Pump_Until(Function() my_Main.ListView_Clip.Items.Count = 1))

        ' An entry's Tag holds the path of its saved file.
        Dim my_File As String = my_Main.ListView_Clip.Items(0).Tag
        Assert.EndsWith(".htm", my_File)
        Assert.Contains("[HTML] An HTML copy", my_Main.ListView_Clip.Items(0).Text)
        Assert.Equal("<b>An HTML copy</b>, as plain text", IO.File.ReadAllText(my_File))
        ' Swaps the last three characters, so "x.htm" becomes "x.txt".
        Assert.Equal("An HTML copy, as plain text", IO.File.ReadAllText(Strings.Left(my_File, my_File.Length - 3) & "txt"))
    End Sub

    <Fact>
    Public Sub Clipboard_Commander_Rewrites_A_Copy_With_The_Saved_Options()
        Dim my_Main As Form_Main = Start_Main()
        my_Main.TSM_Config_ClipCommander.PerformClick()
        ' The options are saved through the config form's button, then TSM_ClipCommander turns the
        ' commander on.
        With Forms.Form_ConfigCommander
            .CK_LSpaces.Checked = True
            .CK_RSpaces.Checked = True
            .CK_TQM.Checked = True
            .Button_Save.PerformClick()
        End With
        my_Main.TSM_ClipCommander.PerformClick()

        ' Two spaces on each side plus the surrounding quotes; both the saved file and the
        ' clipboard itself must hold the text without them.
        Clipboard.SetText("  ""A quoted text with spaces around it""  ")
        Assert.True(Pump_Until(Function() Files_In(PATH_Clipboard).Length = 1))
        Assert.Equal("A quoted text with spaces around it", IO.File.ReadAllText(Files_In(PATH_Clipboard)(0)))
        Assert.Equal("A quoted text with spaces around it", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub Clipboard_Commander_Rules()
        ' Sets the module's option flags directly, with no form; Finally clears the four options
        ' so later tests start from defaults.
        DAT_ClipCommander = True
        DAT_ClipComm_LCRLF = True : DAT_ClipComm_RCRLF = True : DAT_ClipComm_IndentSpaces = True : DAT_ClipComm_Replace_TABS_Spaces = True
        Try
            ' Input CRLF CRLF "a" CRLF "   b" TAB "c" LF: the leading line breaks and the trailing
            ' LF go, the three spaces before "b" go, and the tab becomes four spaces, giving "a"
            ' CRLF "b    c".
            Assert.Equal("a" & vbCrLf & "b" & Space(4) & "c", Parse_ClipCommander(vbCrLf & vbCrLf & "a" & vbCrLf & "   b" & vbTab & "c" & vbLf))
            DAT_ClipCommander = False
            ' With the commander off, the text comes back unchanged, spaces included.
            Assert.Equal(" a ", Parse_ClipCommander(" a "))
        Finally
            DAT_ClipComm_LCRLF = False : DAT_ClipComm_RCRLF = False : DAT_ClipComm_IndentSpaces = False : DAT_ClipComm_Replace_TABS_Spaces = False
        End Try
    End Sub

    <Fact>
    Public Sub Copy_Puts_The_Saved_Text_Back_Without_Saving_It_Again()
        Dim my_Main As Form_Main = Start_With_Saved_Copy()
        ' Copy puts the saved text on the clipboard; the monitor sees that change, yet the folder
        ' must still hold one file after the pause.
        my_Main.TSM_Copy.PerformClick()
        Assert.Equal(Earlier_Copy, Clipboard.GetText())
        my_Pause(1.5)
        Assert.Single(Files_In(PATH_Clipboard))
    End Sub

    <Fact>
    Public Sub Copy_While_Paused_Records_Nothing_Until_Resumed()
        Dim my_Main As Form_Main = Start_With_Saved_Copy()
        ' Raise_Event calls OnClick, the same path a user's click takes; the first click pauses
        ' the monitor.
        Raise_Event(my_Main.PB_StartStop, "OnClick", EventArgs.Empty)
        my_Main.TSM_Copy.PerformClick()
        Clipboard.SetText("A text copied while the monitor is paused")
        my_Pause(1.5)
        Assert.Single(Files_In(PATH_Clipboard))
        Assert.Equal(1, my_Main.ListView_Clip.Items.Count)

        ' A second click resumes the monitor, and the next copy is saved as a second file.
        Raise_Event(my_Main.PB_StartStop, "OnClick", EventArgs.Empty)
        Clipboard.SetText("A text copied after the monitor is resumed")
        Assert.True(Pump_Until(Function() Files_In(PATH_Clipboard).Length = 2))
    End Sub

    <Fact>
    Public Sub List_Follows_The_Order_Of_The_Copies_After_A_Restart()
        Start_Main()
        ' Nine files whose names differ only in the seconds digit are written in shuffled order,
        ' e.g. "ClipData_20260101_000006_000.txt".
        For Each my_N As Integer In {6, 9, 5, 4, 7, 3, 1, 2, 8}
            IO.File.WriteAllText(PATH_Clipboard & "ClipData_20260101_00000" & my_N & "_000.txt", "Copy number " & my_N)
        Next
        Dim my_Main As Form_Main = Load_Main()
        For my_N As Integer = 1 To 9
            ' The list is ordered by file name, newest first: copy n sits at index 9 - n, so copy
            ' 9 is at 0 and copy 1, "[0001] Copy number 1", at 8.
            Assert.Equal("[000" & my_N & "] Copy number " & my_N, my_Main.ListView_Clip.Items(9 - my_N).Text)
        Next
    End Sub

    <Fact>
    Public Sub Favorites_Moves_The_Entry_And_Its_File()
        Dim my_Main As Form_Main = Start_With_Saved_Copy()
        ' Favorites moves the file to the favorites folder and the entry to ListView_Favorites,
        ' whose Tag points at the moved file.
        my_Main.TSM_Favorites.PerformClick()
        Assert.Empty(Files_In(PATH_Clipboard))
        Assert.Equal(0, my_Main.ListView_Clip.Items.Count)
        Assert.Single(Files_In(PATH_Favorites))
        Assert.Equal(Earlier_Copy, IO.File.ReadAllText(my_Main.ListView_Favorites.Items.Cast(Of ListViewItem).Single().Tag))
    End Sub

    <Fact>
    Public Sub Delete_Removes_The_Entry_And_Its_File()
        Dim my_Main As Form_Main = Start_With_Saved_Copy()
        my_Main.TSM_Delete.PerformClick()
        Assert.Empty(Files_In(PATH_Clipboard))
        Assert.Equal(0, my_Main.ListView_Clip.Items.Count)
    End Sub

    <Fact>
    Public Sub Delete_On_Startup_Keeps_Only_ClipData_Txt()
        Start_With_Saved_Copy()
        ' Writes the file at PATH_ClipboardAll, then sets clipboardDaily to "A"; after the restart
        ' only ClipData.txt is left and the list is empty.
        IO.File.WriteAllText(PATH_ClipboardAll, Earlier_Copy)
        Config_Save("clipboardDaily", "A", "", False, False)
        Dim my_Main As Form_Main = Load_Main()
        Assert.Equal("ClipData.txt", IO.Path.GetFileName(Files_In(PATH_Clipboard).Single()))
        Assert.Equal(0, my_Main.ListView_Clip.Items.Count)
    End Sub

    <Fact>
    Public Sub Preview_Shows_The_Clicked_Entry_And_Saves_The_Edit()
        Dim my_Main As Form_Main = Start_With_Saved_Copy()
        ' A left click at (5, 5) lands on the first row and opens the preview for it.
        Raise_Event(my_Main.ListView_Clip, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(Forms.Form_Preview.Visible)
        Assert.Equal(Earlier_Copy, Forms.Form_Preview.TextBox_Preview.Text)

        Forms.Form_Preview.TextBox_Preview.Text = "Edited in the preview"
        ' Saving writes the edited text back into the same file, so there is still a single file.
        Raise_Event(Forms.Form_Preview.PB_Save, "OnClick", EventArgs.Empty)
        Assert.Equal("Edited in the preview", IO.File.ReadAllText(Files_In(PATH_Clipboard).Single()))
    End Sub

    <Fact>
    Public Sub Preview_Shows_An_Image_And_Its_Full_Size_Window()
        Dim my_Main As Form_Main = Start_Main()
        ' A 40x30 PNG; Using closes the stream before Refresh_ClipboardItems reads the file.
        Using my_Image As New Bitmap(40, 30), my_File As IO.FileStream = IO.File.Create(PATH_Clipboard & "ClipData_20260101_000000_000.png")
            my_Image.Save(my_File, Imaging.ImageFormat.Png)
        End Using
        my_Main.Refresh_ClipboardItems()
        my_Main.ListView_Clip.Items(0).Selected = True
        Raise_Event(my_Main.ListView_Clip, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(Forms.Form_Preview.PictureBox_Preview.Visible)
        Assert.Equal(New Size(40, 30), Forms.Form_Preview.PictureBox_Preview.Image.Size)

        ' A click on the preview opens the image at full size, a click on that closes it
        Raise_Event(Forms.Form_Preview.PictureBox_Preview, "OnClick", EventArgs.Empty)
        ' The full-size window is found by its title, which is the image's file name.
        Dim my_Full As Form = Application.OpenForms.Cast(Of Form).Single(Function(my_Form) my_Form.Text = "ClipData_20260101_000000_000.png")
        Dim my_Picture As PictureBox = my_Full.Controls.OfType(Of PictureBox).Single()
        Assert.Equal(New Size(40, 30), my_Picture.Size)
        ' A click on the full-size picture closes and disposes its window.
        Raise_Event(my_Picture, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(my_Full.IsDisposed)
    End Sub

End Class
