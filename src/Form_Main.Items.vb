' Runs the main form's clipboard history and favorites lists. It drags the form with the cursor,
' shows and hides it from the tray icon, and toggles menu settings stored through Config_Save.
' Refresh_ClipboardItems rebuilds ListView_Clip and ListView_Favorites from the files in
' PATH_Clipboard and PATH_Favorites. The copy and delete handlers then read each item's file path
' back from its Tag. TSM_Copy_Click pauses Timer_Monitor while it puts an item back on the
' clipboard, and records what it copied in the PRV_LastClip* fields. FRM_Visible tracks whether
' the form is shown, and PRV_ClipID and PRV_FavoritesID are reset whenever their list is emptied.
Imports System.Security.Cryptography
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the form so it keeps the offset PRV_DeltaX/PRV_DeltaY from the cursor, and keeps it
    ''' inside the primary screen's working area. The timer is paused during the move and restarted
    ''' at the end. Example: cursor X 50 with PRV_DeltaX 80 gives -30, which is clamped to 0.
    ''' </summary>
    Private Sub Timer_POS_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_POS.Tick
        Timer_POS.Enabled = False
        Dim my_PosX As Integer = Cursor.Position.X - PRV_DeltaX
        Dim my_PosY As Integer = Cursor.Position.Y - PRV_DeltaY
        If my_PosX < 0 Then
            my_PosX = 0
        ElseIf Screen.AllScreens.Length = 1 And (my_PosX + Width > Screen.PrimaryScreen.WorkingArea.Width) Then
            my_PosX = Screen.PrimaryScreen.WorkingArea.Width - Width
        End If
        If my_PosY < 0 Then
            my_PosY = 0
        ElseIf (my_PosY + Height) > Screen.PrimaryScreen.WorkingArea.Height Then
            my_PosY = Screen.PrimaryScreen.WorkingArea.Height - Height
        End If
        Location = New Point(my_PosX, my_PosY)
        Timer_POS.Enabled = True
    End Sub

    Private Sub PB_Close_Click(sender As System.Object, e As System.EventArgs) Handles PB_Close.Click
        ' Closing only hides the form; the program keeps running in the tray.
        setFormLocation(True)
    End Sub

    ''' <summary>
    ''' Always empties the clipboard list and its counter. Files are deleted only when
    ''' my_DeleteFiles is set, and with my_DeleteDaily only files created more than 24 hours ago are
    ''' deleted. CLIPDATA.TXT is kept in every case. A failure on one file is logged and the loop
    ''' moves on to the next.
    ''' </summary>
    Private Sub Clear_ItemsClipboard(my_DeleteFiles As Boolean, Optional my_DeleteDaily As Boolean = False)
        Try
            ListView_Clip.Items.Clear()
            PRV_ClipID = 0
            If my_DeleteFiles Then
                Dim my_DeleteItem As Boolean
                For Each FL In System.IO.Directory.GetFiles(PATH_Clipboard, "*.*", SearchOption.TopDirectoryOnly)
                    my_DeleteItem = False
                    Try
                        If my_DeleteDaily = False Then
                            my_DeleteItem = True
                        Else
                            Dim myFileInfo As FileInfo = New FileInfo(FL)
                            ' Example: a file created 30 hours ago is older than Now minus 24
                            ' hours and is deleted; one created 10 hours ago is kept.
                            If myFileInfo.CreationTime < DateTime.Now.AddHours(-24) Then my_DeleteItem = True
                        End If
                        If my_DeleteItem Then
                            Try
                                ' The name is upper-cased before the test, so any spelling of
                                ' clipdata.txt is skipped.
                                If FL.ToUpper.EndsWith("CLIPDATA.TXT") = False Then
                                    File.Delete(FL)
                                End If
                            Catch ex As Exception
                                Update_LOG("ERROR [Clear_ItemsClipboard.Delete] [" & ex.Message & "]", False, "", False)
                            End Try
                        End If
                    Catch ex As Exception
                        Update_LOG("ERROR [Clear_ItemsClipboard.FileInfo] [" & ex.Message & "]", False, "", False)
                    End Try
                Next
            End If

        Catch ex As Exception
            ' Only failures outside the per-file handlers reach here, such as the folder listing
            ' itself failing.
            GA_Report_ERR("Clear_ItemsClipboard [" & ex.Message & "]")
            Update_LOG("ERROR [Clear_ItemsClipboard] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Private Sub TSMF_DeleteFavorites_Click(sender As System.Object, e As System.EventArgs) Handles TSMF_DeleteFavorites.Click
        Try
            ' Answering No leaves both the list and the files untouched.
            If my_MsgBox("Delete all favorites items?", MessageBoxIcon.Warning, True) = Windows.Forms.DialogResult.No Then Exit Sub
            ' The list is cleared before the files are deleted, so a file that cannot be deleted
            ' stays on disk but is not listed again until the next refresh.
            ListView_Favorites.Items.Clear()
            PRV_FavoritesID = 0

            For Each FL In System.IO.Directory.GetFiles(PATH_Favorites, "*.*", SearchOption.TopDirectoryOnly)
                Try
                    File.Delete(FL)
                Catch ex As Exception
                    Update_LOG("ERROR [TSMF_DeleteFavorites_Click.Delete] [" & ex.Message & "]", False, "", False)
                End Try
            Next

        Catch ex As Exception
            Update_LOG("ERROR [TSMF_DeleteFavorites_Click] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from disk. Pass IDX 0 reads the clipboard folder and pass 1 reads the
    ''' favorites folder; each pass handles only .txt, .htm, .png and .jpg files.
    ''' </summary>
    Public Sub Refresh_ClipboardItems()
        ListView_Clip.Items.Clear()
        ListView_Favorites.Items.Clear()
        PRV_ClipID = 0
        PRV_FavoritesID = 0
        For IDX As Integer = 0 To 1
            Dim my_AllFiles() As String

            If IDX = 0 Then
                my_AllFiles = System.IO.Directory.GetFiles(PATH_Clipboard, "*.*", SearchOption.TopDirectoryOnly)
            Else
                my_AllFiles = System.IO.Directory.GetFiles(PATH_Favorites, "*.*", SearchOption.TopDirectoryOnly)
            End If
            ' The names begin with the copy's date and time, so sorted they follow the copies.
            Array.Sort(my_AllFiles)

            'add all items to listview
            For Each FL In my_AllFiles
                ' Text entries are .txt and .htm files, excluding CLIPDATA.TXT.
                If (FL.ToUpper.EndsWith(".TXT") Or FL.ToUpper.EndsWith(".HTM")) And FL.ToUpper.EndsWith("CLIPDATA.TXT") = False Then
                    Try

                        ' Only the first 100 bytes are read to build the label. For .htm files a
                        ' ".pvw" file beside it is read instead when one exists.
                        Dim my_Bytes(100) As Byte
                        Dim my_LineText As String = ""
                        Dim my_File As String = FL
                        If FL.ToUpper.EndsWith(".HTM") Then
                            If System.IO.File.Exists(FL & ".pvw") Then my_File = FL & ".pvw"
                        End If
                        Dim my_Read = New BinaryReader(File.OpenRead(my_File), System.Text.Encoding.UTF8)
                        my_Bytes = my_Read.ReadBytes(100)
                        my_Read.Close()

                        If my_Bytes IsNot Nothing Then
                            If my_Bytes.Length > 0 Then
                                Try
                                    ' The cut at 100 bytes can split a multi-byte UTF-8 character;
                                    ' the decoder replaces the broken bytes instead of failing.
                                    my_LineText = System.Text.Encoding.UTF8.GetString(my_Bytes)
                                Catch ex As Exception
                                    my_LineText = ""
                                End Try
                            End If
                        End If

                        ' An empty file is labelled with its file name.
                        If my_LineText = "" Then my_LineText = Path.GetFileName(FL)

                        If IDX = 0 Then
                            ' CR becomes a space, LF is removed and tab becomes a space, so "a CR
                            ' LF b" shows as "a b". The result is then limited to 100 characters
                            ' and trimmed.
                            Add_ListItem(ListView_Clip, FL, Trim(Strings.Left(my_LineText.Replace(Chr(13), " ").Replace(Chr(10), "").Replace(Chr(9), " "), 100)), False)
                        Else
                            Add_ListItem(ListView_Favorites, FL, Trim(Strings.Left(my_LineText.Replace(Chr(13), " ").Replace(Chr(10), "").Replace(Chr(9), " "), 100)), False)
                        End If

                    Catch ex As Exception
                        'invalid file

                    End Try
                ElseIf FL.ToUpper.EndsWith(".PNG") Or FL.ToUpper.EndsWith(".JPG") Then
                    ' Images are not read here; they get the fixed label "[image]" and the image
                    ' flag.
                    If IDX = 0 Then
                        Add_ListItem(ListView_Clip, FL, "[image]", True)
                    Else
                        Add_ListItem(ListView_Favorites, FL, "[image]", True)
                    End If
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Each tick toggles the tray icon between the normal and blank icons until PRV_BlinkCount
    ''' reaches PRV_BlinkSeconds. It then restores the normal icon, resets the count and leaves the
    ''' timer stopped. Example with 4: four ticks show blank, clip, blank, clip, and the fifth tick
    ''' stops. With 0 the first tick stops at once.
    ''' </summary>
    Private Sub Timer_Blink_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_Blink.Tick
        Timer_Blink.Enabled = False
        If PRV_BlinkCount >= PRV_BlinkSeconds Or PRV_BlinkSeconds = 0 Then
            NotifyIcon_ClipMan.Icon = NotifyIcon_Clip.Icon
            PRV_BlinkCount = 0
        Else
            PRV_BlinkCount += 1
            ' PRV_BlinkIcon is not reset when blinking stops, so after an odd count the next run
            ' begins by showing the normal icon.
            If PRV_BlinkIcon = 0 Then
                NotifyIcon_ClipMan.Icon = NotifyIcon_Blank.Icon
                PRV_BlinkIcon = 1
            Else
                NotifyIcon_ClipMan.Icon = NotifyIcon_Clip.Icon
                PRV_BlinkIcon = 0
            End If
            Timer_Blink.Enabled = True
        End If
    End Sub

    Private Sub NotifyIcon_ClipMan_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon_ClipMan.MouseClick

        ' Left click toggles the form; other buttons do nothing here.
        If e.Button = Windows.Forms.MouseButtons.Left Then      'leftclick
            If FRM_Visible Then
                setFormLocation(True)
            Else
                setFormLocation(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' With my_Hide, closes any open preview (errors ignored) and hides the form. Otherwise it
    ''' shows the form at the saved position, or at the bottom-right corner of the primary working
    ''' area on first run, and then pulls it back inside that area.
    ''' </summary>
    Private Sub setFormLocation(Optional my_Hide As Boolean = False)
        If my_Hide Then
            FRM_Visible = False
            Try
                If Form_Preview.Visible Then
                    Form_Preview.Close()
                End If
            Catch ex As Exception
            End Try
            Hide_Form(Me)
        Else
            Dim myX As String = Config_Read("positionX", "", False)
            Dim myY As String = Config_Read("positionY", "", False)
            FRM_Visible = True
            Me.Visible = True
            If myX = "" Or myY = "" Then                        'default on first run
                Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
            Else
                ' Convert.ToInt16 limits saved coordinates to -32768..32767.
                Me.Location = New Point(Convert.ToInt16(myX), Convert.ToInt16(myY))
            End If
            If Screen.AllScreens.Length = 1 Then
                ' The right-edge clamp runs only with one monitor and leaves a 1-pixel gap.
                ' Example: width 1920, form 300, saved X 1800 gives 1619.
                If (Me.Location.X + Me.Width) > Screen.PrimaryScreen.WorkingArea.Width Then
                    Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 1, Me.Location.Y)
                End If
            End If
            ' The bottom edge is clamped on any monitor setup. Negative saved positions are left
            ' as they are.
            If (Me.Location.Y + Me.Height) > Screen.PrimaryScreen.WorkingArea.Height Then
                Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
            End If

        End If
    End Sub

    Private Sub TSM_Clear_Clipboard_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Clear_Clipboard.Click, TSM_ClearClipboard2.Click
        ' Clears everything at once, not in daily mode; CLIPDATA.TXT still stays.
        Clear_ItemsClipboard(True)
    End Sub

    ''' <summary>
    ''' "clipboardDaily" holds "Y" (daily), "A" (always) or "N". Checking this item unchecks Delete
    ''' Always, and unchecking either item writes "N".
    ''' </summary>
    Private Sub TSM_Clipboard_Daily_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Clipboard_Daily.Click
        If TSM_Clipboard_Daily.Checked Then
            TSM_Clipboard_Daily.Checked = False
            Config_Save("clipboardDaily", "N", "", False, False)
        Else
            TSM_Clipboard_Daily.Checked = True
            TSM_Clipboard_DeleteAlways.Checked = False
            Config_Save("clipboardDaily", "Y", "", False, False)
        End If
    End Sub

    Private Sub TSM_Clipboard_DeleteAlways_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Clipboard_DeleteAlways.Click
        If TSM_Clipboard_DeleteAlways.Checked Then
            TSM_Clipboard_DeleteAlways.Checked = False
            Config_Save("clipboardDaily", "N", "", False, False)
        Else
            TSM_Clipboard_DeleteAlways.Checked = True
            TSM_Clipboard_Daily.Checked = False
            Config_Save("clipboardDaily", "A", "", False, False)
        End If
    End Sub

    ''' <summary>
    ''' Both menus share this handler; the sender decides which list is used, and only the first
    ''' selected item is copied.
    ''' </summary>
    Private Sub TSM_Copy_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Copy.Click, TSMF_Copy.Click
        Dim my_FL As String = ""
        Dim my_Text As String = ""

        If sender Is TSM_Copy Then
            If ListView_Clip.SelectedItems.Count = 0 Then Exit Sub
            my_FL = ListView_Clip.SelectedItems.Item(0).Tag
            my_Text = ListView_Clip.SelectedItems.Item(0).Text
        Else
            If ListView_Favorites.SelectedItems.Count = 0 Then Exit Sub
            my_FL = ListView_Favorites.SelectedItems.Item(0).Tag
            my_Text = ListView_Favorites.SelectedItems.Item(0).Text
        End If

        ' my_Start bounds both retry loops to about 10 seconds from here.
        Dim my_Start As DateTime = Now()
        Dim my_Title As String = Label_Title.Text
        Dim my_Error As Boolean = False

        ' Monitoring stays off for the whole copy. Every path after this point reaches the
        ' re-enable at the end (only while recording), because the only early exits come before it.
        Timer_Monitor.Enabled = False

        Label_Title.Text = "Copying data..."
        Cursor = Cursors.WaitCursor
        ' Lets the new title and wait cursor paint before the file read blocks the UI thread.
        Application.DoEvents()

        ' An item with an empty path has no file and is copied as text taken from its label.
        If my_FL.ToUpper.EndsWith(".TXT") Or my_FL.ToUpper.EndsWith(".HTM") Or my_FL = "" Then
            'text to clipboard
            Try
                Dim my_IsHTML As Boolean = False
                If my_FL = "" Then
                    ' The text after "] " is used: "[12:00] hello" gives an InStr of 7, so Mid
                    ' starts at 9 and returns "hello". Without a "]" InStr is 0 and Mid starts at
                    ' 2.
                    PRV_LastClipText = Mid(my_Text, InStr(my_Text, "]") + 2)
                Else
                    Dim sr As New StreamReader(my_FL, System.Text.Encoding.UTF8)
                    PRV_LastClipText = sr.ReadToEnd()
                    sr.Close()
                    If my_FL.ToUpper.EndsWith(".HTM") Then my_IsHTML = True
                End If

                ' Only plain text goes through Parse_ClipCommander; HTML is put on the clipboard
                ' unchanged.
                If my_IsHTML = False Then PRV_LastClipText = Parse_ClipCommander(PRV_LastClipText)

                ' The last-copied record now describes text only, so the picture fields are
                ' cleared.
                PRV_LastClipPicSize = Nothing
                PRV_LastClipPicHash = Nothing
                PRV_LastClipPic = Nothing

                ' The clipboard can be held by another process. Any exception waits 250 ms and
                ' retries until 10 seconds have passed since my_Start, and success jumps past the
                ' failure balloon.
                Do
                    Try
                        If my_IsHTML Then
                            Dim my_PlainText As String = ""
                            Try
                                ' The plain-text file sits beside the HTML file: "x.htm" becomes
                                ' "x.txt". If it is missing, the Text format is an empty string.
                                Dim myFile As String = Strings.Left(my_FL, my_FL.Length - 3) & "txt"
                                If System.IO.File.Exists(myFile) Then
                                    Dim sr As New StreamReader(myFile)
                                    my_PlainText = sr.ReadToEnd()
                                    sr.Close()
                                End If
                            Catch ex As Exception
                                Update_LOG("ERROR [TSM_Copy_Click.read_PlainText] " & ex.Message, False, "", False)
                            End Try

                            ' One DataObject carries both Text and Html, so the target program
                            ' picks the format it supports.
                            Dim myDOB As New DataObject()
                            myDOB.SetData(DataFormats.Text, my_PlainText)
                            myDOB.SetData(DataFormats.Html, PRV_LastClipText)
                            Clipboard.SetDataObject(myDOB)
                            If FRM_Show_Copy_Balloon Then
                                Show_SysTray_Msg("HTML copied to clipboard")
                            End If
                        Else
                            Clipboard.SetText(PRV_LastClipText)
                            If FRM_Show_Copy_Balloon Then
                                Show_SysTray_Msg("Text copied to clipboard")
                            End If
                        End If

                        GoTo Text_Copied
                    Catch ex As Exception
                        Threading.Thread.Sleep(250)
                        Application.DoEvents()
                    End Try
                Loop While my_Start.AddSeconds(10) >= Now()

                Show_SysTray_Msg("ERROR: Cannot copy text to clipboard", , ToolTipIcon.Error)
Text_Copied:

            Catch ex As Exception
                Update_LOG("ERROR [TSM_Copy_Click.text] " & ex.Message, False, "", False)
                Show_SysTray_Msg("ERROR: Cannot copy text to clipboard", , ToolTipIcon.Error)
                my_Error = True
            End Try
        ElseIf my_FL.ToUpper.EndsWith(".PNG") Or my_FL.ToUpper.EndsWith(".JPG") Then
            'pic to clipboard
            Try
                ' my_ByteImg only supplies the Byte() type that ConvertTo needs.
                Dim my_ImgCast As New ImageConverter
                Dim my_MD5 As New MD5CryptoServiceProvider
                Dim my_ByteImg() As Byte = {1}

                Dim my_Pic As Image = Read_Image(my_FL, True)
                PRV_LastClipPic = my_Pic
                PRV_LastClipPicSize = my_Pic.Size
                PRV_LastClipText = ""

                Do
                    Try
                        Clipboard.SetImage(my_Pic)
                        ' The image is read back from the clipboard before hashing, so the MD5
                        ' describes the image as the clipboard returns it. The hash is stored in
                        ' Base64 together with the size.
                        my_Pic = Clipboard.GetImage()

                        PRV_LastClipPicHash = Convert.ToBase64String(my_MD5.ComputeHash(my_ImgCast.ConvertTo(my_Pic, my_ByteImg.GetType())))
                        If FRM_Show_Copy_Balloon Then
                            Show_SysTray_Msg("Image copied to clipboard")
                        End If

                        GoTo Image_Copied
                    Catch ex As Exception
                        ' Waits 200 ms between tries, under the same 10-second limit as the text
                        ' loop.
                        Threading.Thread.Sleep(200)
                        Application.DoEvents()
                    End Try
                Loop While my_Start.AddSeconds(10) >= Now()

                Show_SysTray_Msg("ERROR: cannot copy image to clipboard", , ToolTipIcon.Error)
Image_Copied:

            Catch ex As Exception
                Update_LOG("ERROR [TSM_Copy_Click.image] " & ex.Message, False, "", False)
                Show_SysTray_Msg("ERROR: cannot copy image to clipboard", , ToolTipIcon.Error)
                my_Error = True
            End Try
        Else
            ' An unknown extension only shows a message; my_Error stays False, so auto-hide can
            ' still happen.
            my_MsgBox("Error, file type not supported (?!)", MessageBoxIcon.Error, False)
        End If

        Label_Title.Text = my_Title
        Cursor = Cursors.Default

        ' Auto-hide is skipped only when an outer Catch set my_Error; a retry timeout does not set
        ' it.
        If FRM_AutoHide And Not my_Error Then setFormLocation(True)
        ' Monitoring comes back only while recording is on.
        If PRV_ClipRecording Then Timer_Monitor.Enabled = True
    End Sub

    Public Sub Show_SysTray_Msg(my_MsgTitle As String, Optional my_Msg As String = " ", Optional my_ToolTipIcon As System.Windows.Forms.ToolTipIcon = Windows.Forms.ToolTipIcon.None)
        ' The balloon is shown for 2000 ms. The default message is a single space because
        ' ShowBalloonTip rejects empty text.
        NotifyIcon_ClipMan.ShowBalloonTip(2000, my_MsgTitle, my_Msg, my_ToolTipIcon)
    End Sub

    Private Sub TSM_Delete_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Delete.Click, TSMF_Delete.Click
        If sender Is TSM_Delete Then
            ' Always takes index 0, because removing an item shrinks SelectedItems. The loop stops
            ' at the first failed delete so a locked file cannot make it loop forever.
            Do While ListView_Clip.SelectedItems.Count <> 0
                Dim my_FL As String = ListView_Clip.SelectedItems.Item(0).Tag
                If ListView_DeleteItem(my_FL) Then
                    ListView_Clip.SelectedItems.Item(0).Remove()
                Else
                    Exit Do
                End If

            Loop
        Else
            Do While ListView_Favorites.SelectedItems.Count <> 0
                Dim my_FL As String = ListView_Favorites.SelectedItems.Item(0).Tag
                If ListView_DeleteItem(my_FL) Then
                    ListView_Favorites.SelectedItems.Item(0).Remove()
                Else
                    Exit Do
                End If

            Loop
        End If
    End Sub

    ''' <summary>
    ''' If the preview shows this file (matched through Label_Title.Tag), its image is released and
    ''' the window closed before deleting. The item file and its ".pvw" file are deleted when
    ''' present. Missing files and an empty name still return True; any exception is logged,
    ''' optionally shown, and returns False.
    ''' </summary>
    Private Function ListView_DeleteItem(my_Filename As String, Optional my_ShowError As Boolean = True) As Boolean
        Try
            If Form_Preview.Visible Then
                If my_Filename = Form_Preview.Label_Title.Tag Then
                    Form_Preview.PictureBox_Preview.Image = Nothing
                    Form_Preview.Dispose()
                    Form_Preview.Close()
                    Application.DoEvents()
                End If
            End If
            If my_Filename <> "" Then
                If System.IO.File.Exists(my_Filename) Then
                    File.Delete(my_Filename)
                End If
                If System.IO.File.Exists(my_Filename & ".pvw") Then
                    File.Delete(my_Filename & ".pvw")
                End If
            End If
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [TSM_Delete_Click] " & ex.Message, False, "", False)
            If my_ShowError Then
                Call Show_SysTray_Msg("ERROR:", "cannot delete clipboard item (file locked?)", ToolTipIcon.Error)
            End If
            Return False
        End Try
    End Function

    Private Sub TSM_Exit_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Exit.Click
        ' PRG_Exit is set before Application.Exit is called.
        PRG_Exit = True
        Application.Exit()
    End Sub

    Private Sub TSM_Autostart_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Autostart.Click
        AutoStartup_AddRemove(TSM_Autostart)
    End Sub

    Private Sub TSM_CkUpdate_Click(sender As System.Object, e As System.EventArgs) Handles TSM_CkUpdate.Click
        WEB_CheckUpdate(False, NotifyIcon_ClipMan)
    End Sub

    Private Sub TSM_Donate_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Donate.Click
        Form_Donate.Show()
    End Sub

    Private Sub TSM_Minimum_Chars_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Minimum_Chars.Click
        ' Turning the option off needs a Yes in the warning dialog; turning it on happens at once.
        If TSM_Minimum_Chars.Checked Then
            If MessageBox.Show("Disabling this option may be dangerous! Users and passwords will be also saved to hard drive!" & vbNewLine & vbNewLine & "Are you sure you want to disable it?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                TSM_Minimum_Chars.Checked = False
                Config_Save("minimumChars", "N", "", False, False)
            End If
        Else
            TSM_Minimum_Chars.Checked = True
            Config_Save("minimumChars", "Y", "", False, False)
        End If
    End Sub

    Private Sub TSM_Preview_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Preview.Click
        ' Checked means preview is off, so PRV_Preview is always the opposite of the new Checked
        ' state. Turning preview off also closes an open preview.
        If TSM_Preview.Checked Then
            TSM_Preview.Checked = False
            PRV_Preview = True
            Config_Save("showPreview", "Y", "", False, False)
        Else
            TSM_Preview.Checked = True
            PRV_Preview = False
            Config_Save("showPreview", "N", "", False, False)
            Try
                If Form_Preview.Visible Then
                    Form_Preview.Close()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub TSM_Preview_Favorites_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Preview_Favorites.Click
        ' Uses the same inverted rule as TSM_Preview, applied to favorites.
        If TSM_Preview_Favorites.Checked Then
            TSM_Preview_Favorites.Checked = False
            PRV_Preview_Favorites = True
            Config_Save("showPreviewFavorites", "Y", "", False, False)
        Else
            TSM_Preview_Favorites.Checked = True
            PRV_Preview_Favorites = False
            Config_Save("showPreviewFavorites", "N", "", False, False)
            Try
                If Form_Preview.Visible Then
                    Form_Preview.Close()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub TSM_Disable_HTML_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Disable_HTML.Click
        ' Checked means HTML is disabled, so DAT_HTML_Format is the opposite of the new Checked
        ' state.
        If TSM_Disable_HTML.Checked Then
            TSM_Disable_HTML.Checked = False
            DAT_HTML_Format = True
            Config_Save("copyHTMLformat", "Y", "", False, False)
        Else
            TSM_Disable_HTML.Checked = True
            DAT_HTML_Format = False
            Config_Save("copyHTMLformat", "N", "", False, False)
        End If

    End Sub

    Private Sub TSM_About_Click(sender As System.Object, e As System.EventArgs) Handles TSM_About.Click
        Form_About.Show()
    End Sub

    Private Sub TSM_StartMinimized_Click(sender As System.Object, e As System.EventArgs) Handles TSM_StartMinimized.Click
        If TSM_StartMinimized.Checked Then
            TSM_StartMinimized.Checked = False
            Config_Save("startMinimized", "N", "", False, False)
        Else
            TSM_StartMinimized.Checked = True
            Config_Save("startMinimized", "Y", "", False, False)
        End If
    End Sub

    Private Sub TSM_Browse_Click(sender As System.Object, e As System.EventArgs) Handles TSM_Browse.Click, TSM_Browse2.Click
        System.Diagnostics.Process.Start(PATH_Clipboard)
    End Sub

    Private Sub TSMF_BrowseFavorites_Click(sender As System.Object, e As System.EventArgs) Handles TSM_BrowseFavorites.Click, TSMF_BrowseFavorites.Click
        System.Diagnostics.Process.Start(PATH_Favorites)
    End Sub

    Private Sub TSM_ImgFormat_Click(sender As System.Object, e As System.EventArgs) Handles TSM_ImgFormat_PNG.Click, TSM_ImgFormat_JPG90.Click, TSM_ImgFormat_JPG80.Click
        ' The three format items share one handler and are kept exclusive: all are unchecked, then
        ' the sender is checked. sender is used late-bound through its Tag.
        Config_Save("imageFormat", sender.tag, "", False, False)
        TSM_ImgFormat_PNG.Checked = False
        TSM_ImgFormat_JPG90.Checked = False
        TSM_ImgFormat_JPG80.Checked = False
        sender.checked = True

        ' The first three characters of the tag are the format and the rest is the quality.
        ' Example: a tag "JPG80" gives format "JPG" and quality 80.
        PRV_ImageFormat = Strings.Left(sender.tag, 3)

        ' With "PNG", PRV_ImageQuality keeps its previous value.
        If sender.tag <> "PNG" Then
            PRV_ImageQuality = Convert.ToInt16(Mid(sender.tag, 4))
        End If

    End Sub

End Class
