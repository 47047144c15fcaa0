' Handles the main window's toolbar, list and context-menu events: pausing or resuming clipboard
' capture, previewing entries, marking them, moving them to favorites, and toggling options. Most
' option handlers flip a menu check, mirror it into a form-level flag where one exists, and store
' it with Config_Save as "Y"/"N" or as the clicked item's Tag. setWindowTransparency and
' setBlinkTimer read those stored values back to apply them. Previews appear in the shared
' Form_Preview window, which is placed by calling its Timer_POS_Tick directly and then disabling
' Timer_POS. Edit menu items, double-clicks and the Delete key reuse other handlers by passing a
' menu item as sender, while Timer_Resize, Timer_Clear and Timer_SystrayRecreate drive the resize
' drag, the clipboard auto-clear countdown and the tray icon refresh.
Imports System.IO
Imports System.Text

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Pause -> Play Start/Stop Clipboard Monitoring"
    'start/stop clipboard monitoring
    Private Sub PB_StartStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_StartStop.Click

        'PAUSED
        If PRV_ClipRecording = True Then
            ' Pausing swaps the button to the record image and the tray icon to the red variant,
            ' and stopping Timer_Monitor is the step that halts its ticks.
            PB_StartStop.Image = PB_Record.Image
            NotifyIcon_ClipMan.Icon = NotifyIcon_ClipRed.Icon
            PRV_ClipRecording = False
            Timer_Monitor.Enabled = False
            Label_Title.Text = PRG_Title & " *PAUSED*"
            Show_SysTray_Msg("Clipboard monitoring paused", " ", ToolTipIcon.Info)

            'RESUMED
        Else
            ' Resuming clears the clipboard before Timer_Monitor is re-enabled, so monitoring
            ' restarts from an empty clipboard and anything copied while paused is dropped.
            Clipboard.Clear() 'clear all the current clipboard
            PB_StartStop.Image = PB_Pause.Image
            NotifyIcon_ClipMan.Icon = NotifyIcon_Clip.Icon
            PRV_ClipRecording = True
            Timer_Monitor.Enabled = True
            Label_Title.Text = PRG_Title
            Show_SysTray_Msg("Clipboard monitoring resumed", " ", ToolTipIcon.Info)
        End If

    End Sub

#End Region

#Region "ListView_Clip"

    'double click >> launch copy
    Private Sub ListView_Clip_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Clip.DoubleClick
        ' The menu item is passed as sender so TSM_Copy_Click can tell which list to act on; the
        ' favorites double-click does the same with TSMF_Copy.
        TSM_Copy_Click(TSM_Copy, Nothing)
    End Sub

    'copy from favorites - double click
    Private Sub ListView_Favorites_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Favorites.DoubleClick
        TSM_Copy_Click(TSMF_Copy, Nothing)
    End Sub

    'delete using keys
    Private Sub ListView_Clip_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView_Clip.KeyUp, ListView_Favorites.KeyUp

        If e.KeyCode = Keys.Delete Then
            ' Delete reuses the menu delete handler, and the matching menu item tells it which
            ' list to act on.
            If sender Is ListView_Clip Then TSM_Delete_Click(TSM_Delete, Nothing) Else TSM_Delete_Click(TSMF_Delete, Nothing)
        End If

    End Sub

    'preview item
    Private Sub ListView_Clip_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_Clip.MouseClick, _
                                                                                                                         ListView_Favorites.MouseClick

        ' e is Nothing when TSM_Edit_Click calls this handler directly; for real mouse clicks,
        ' right clicks are ignored here.
        If e Is Nothing OrElse e.Button <> Windows.Forms.MouseButtons.Right Then


            Dim seek_Filename As String = ""
            Dim seek_List As String = ""

            'extract filename
            If sender Is ListView_Clip Or sender Is TSM_Edit Then
                ' Edit menu calls skip both the preview-enabled setting and the empty-selection
                ' check, so TSM_Edit_Click checks the selection count itself, which
                ' SelectedItems(0) below needs.
                If sender IsNot TSM_Edit Then
                    If PRV_Preview = False OrElse ListView_Clip.SelectedItems.Count = 0 Then
                        Form_Preview.Close()
                        Exit Sub
                    End If
                End If
                ' The item's Tag is used as the path of its stored file; an entry with an empty
                ' Tag falls through to the last branch and closes the preview.
                seek_Filename = ListView_Clip.SelectedItems(0).Tag
                ' seek_List is used only to label log messages.
                seek_List = "ListView_Clip"
            ElseIf sender Is ListView_Favorites Or sender Is TSMF_Edit Then
                If sender IsNot TSMF_Edit Then
                    If PRV_Preview_Favorites = False OrElse ListView_Favorites.SelectedItems.Count = 0 Then
                        Form_Preview.Close()
                        Exit Sub
                    End If
                End If
                seek_Filename = ListView_Favorites.SelectedItems(0).Tag
                seek_List = "ListView_Favorites"
            End If

            'display as text
            If seek_Filename.ToUpper.EndsWith(".TXT") Or seek_Filename.ToUpper.EndsWith(".HTM") Then
                Try
                    'open the file with TextBox (readonly) control
                    Dim sr As StreamReader = New StreamReader(seek_Filename, Encoding.UTF8)
                    Dim dat As String = ""
                    ' Only the first 32000 characters are shown, and longer files are cut without
                    ' notice.
                    dat = Strings.Left(sr.ReadToEnd(), 32000)
                    sr.Close()

                    Form_Preview.Show()
                    Form_Preview.Label_Title.Text = "Preview"
                    Form_Preview.PB_Save.Visible = True
                    Form_Preview.PictureBox_Preview.Visible = False
                    Form_Preview.LinkLabel_URL.Visible = False
                    Form_Preview.TextBox_Preview.Visible = True

                    Form_Preview.TextBox_Preview.Text = dat
                    Form_Preview.Width = DAT_PreviewW
                    Form_Preview.Height = DAT_PreviewH

                    ' Text starting with an http, https or ftp scheme is also shown as a link
                    ' label, and the text box is pushed down from 18 to 35 pixels to make room;
                    ' its height is the form height minus that offset, for example 300 - 35 = 265.
                    If Strings.Left(dat, 7).ToUpper = "HTTP://" _
                    Or Strings.Left(dat, 8).ToUpper = "HTTPS://" _
                    Or Strings.Left(dat, 6).ToUpper = "FTP://" Then
                        Form_Preview.LinkLabel_URL.Visible = True
                        Form_Preview.LinkLabel_URL.Text = dat
                        Form_Preview.TextBox_Preview.Location = New Point(0, 35)
                        Form_Preview.TextBox_Preview.Size = New Point(Form_Preview.Width, Form_Preview.Height - Form_Preview.TextBox_Preview.Location.Y)
                    Else
                        Form_Preview.TextBox_Preview.Location = New Point(0, 18)
                        Form_Preview.TextBox_Preview.Size = New Point(Form_Preview.Width, Form_Preview.Height - Form_Preview.TextBox_Preview.Location.Y)
                    End If

                    ' Calling the tick handler directly places the preview once, and disabling
                    ' Timer_POS afterwards keeps it from repeating.
                    Form_Preview.Timer_POS_Tick(Nothing, Nothing)
                    Form_Preview.Timer_POS.Enabled = False

                Catch ex As Exception
                    ' Read or display failures are logged with the source list and reported in the
                    ' tray, and the preview is not reset.
                    Update_LOG("ERROR [" & seek_List & "(txt)] " & ex.Message, False, "", False)
                    Show_SysTray_Msg("ERROR: cannot read txt file", " ", ToolTipIcon.Error)
                End Try
                'display as image
            ElseIf seek_Filename.ToUpper.EndsWith(".PNG") Or seek_Filename.ToUpper.EndsWith(".JPG") Then
                Try
                    ' PB_Save is hidden for images and shown for text.
                    Dim img As Image = Read_Image(seek_Filename, True)

                    Form_Preview.Show()
                    Form_Preview.Label_Title.Text = "Preview"
                    Form_Preview.PB_Save.Visible = False
                    Form_Preview.LinkLabel_URL.Visible = False
                    Form_Preview.TextBox_Preview.Visible = False
                    Form_Preview.PictureBox_Preview.Visible = True
                    Form_Preview.PictureBox_Preview.SizeMode = PictureBoxSizeMode.AutoSize
                    Form_Preview.PictureBox_Preview.Image = img
                    ' With AutoSize on, MaximumSize set to the image's own size keeps the box from
                    ' growing past the picture before ResizePreviewImage adjusts it.
                    Form_Preview.PictureBox_Preview.MaximumSize = img.Size
                    Form_Preview.ResizePreviewImage()
                    Form_Preview.Timer_POS_Tick(Nothing, Nothing)
                    Form_Preview.Timer_POS.Enabled = False
                Catch ex As Exception
                    Update_LOG("ERROR [" & seek_List & "(img)] " & ex.Message, False, "", False)
                    Show_SysTray_Msg("ERROR: cannot read image file", " ", ToolTipIcon.Error)
                End Try
                'nothing selected
            ElseIf seek_Filename = "" Then
                Form_Preview.Close()
            End If

            'pass the filename to the form
            Form_Preview.Label_Title.Tag = seek_Filename

        End If

    End Sub


#End Region

#Region " TSM_EDIT "

    ''' <summary>
    ''' Both edit items reach the preview handler with the item itself as sender, which makes that
    ''' handler skip its preview-enabled check; nothing happens when the matching list has no
    ''' selection.
    ''' </summary>
    Private Sub TSM_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Edit.Click, TSMF_Edit.Click

        If sender Is TSM_Edit Then
            If ListView_Clip.SelectedItems.Count <> 0 Then ListView_Clip_Click(TSM_Edit, Nothing)
        Else
            If ListView_Favorites.SelectedItems.Count <> 0 Then ListView_Clip_Click(TSMF_Edit, Nothing)
        End If

    End Sub

#End Region

#Region "TRANSPARENCY TSM"

#Region " TSM_TRANSPARENT "

    'configure transparency
    Private Sub TSM_Transparent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Transparent0.Click, _
                                                                                                   TSM_Transparent25.Click, _
                                                                                                   TSM_Transparent50.Click, _
                                                                                                   TSM_Transparent75.Click

        ' The clicked item's Tag is stored as the transparency value; all four checks are then
        ' cleared, setWindowTransparency re-checks one from the stored value, and only then is the
        ' sender checked.
        Config_Save("windowTransparency", sender.tag, "", False, False)

        TSM_Transparent0.Checked = False
        TSM_Transparent25.Checked = False
        TSM_Transparent50.Checked = False
        TSM_Transparent75.Checked = False

        setWindowTransparency()

        sender.checked = True

    End Sub

    ''' <summary>
    ''' Maps the stored value to opacity: "25" gives 0.25 and checks TSM_Transparent75, "50" gives
    ''' 0.5, "75" gives 0.75 and checks TSM_Transparent25; any other value, including an unset one,
    ''' gives full opacity.
    ''' </summary>
    Public Sub setWindowTransparency()

        Select Case Config_Read("windowTransparency", "", False)
            Case "25"
                Me.Opacity = 0.25
                TSM_Transparent75.Checked = True
            Case "50"
                Me.Opacity = 0.5
                TSM_Transparent50.Checked = True
            Case "75"
                Me.Opacity = 0.75
                TSM_Transparent25.Checked = True
            Case Else
                Me.Opacity = 1
                TSM_Transparent0.Checked = True
        End Select
        Me.Refresh()

        'refresh preview window
        Try
            ' An open preview window gets the same opacity, and errors are ignored so a preview
            ' problem cannot stop the main window change.
            If Form_Preview.Visible = True Then
                Form_Preview.Opacity = Me.Opacity
                Form_Preview.Refresh()
            End If
        Catch ex As Exception
            'nothing
        End Try

    End Sub

#End Region

#Region " TSM_MARK "

    'configure TSM_Mark
    Private Sub TSM_Mark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Mark.Click, TSMF_Mark.Click

        ' Returns early only when neither list has a selection; sender then picks the list, and an
        ' empty selection in that list makes the loop run zero times.
        If ListView_Clip.SelectedItems.Count = 0 And ListView_Favorites.SelectedItems.Count = 0 Then Exit Sub

        Dim i As Integer

        If sender Is TSM_Mark Then

            'change background color
            For i = 0 To ListView_Clip.SelectedItems.Count - 1
                ' Each selected item toggles between Gold and White, and an item with any other
                ' background becomes Gold.
                If ListView_Clip.SelectedItems(i).BackColor = Color.Gold Then
                    ListView_Clip.SelectedItems(i).BackColor = Color.White
                Else
                    ListView_Clip.SelectedItems(i).BackColor = Color.Gold
                End If
            Next

        Else

            'change background color
            For i = 0 To ListView_Favorites.SelectedItems.Count - 1
                If ListView_Favorites.SelectedItems(i).BackColor = Color.Gold Then
                    ListView_Favorites.SelectedItems(i).BackColor = Color.White
                Else
                    ListView_Favorites.SelectedItems(i).BackColor = Color.Gold
                End If
            Next

        End If

    End Sub

#End Region

#Region " TSM_SAVESINGLE "

    'configure TSM_SaveSingleText
    Private Sub TSM_SaveSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_SaveSingle.Click

        ' Unlike the auto-hide and balloon options, this toggle keeps no form-level flag; only the
        ' menu check and the stored "Y"/"N" change.
        If TSM_SaveSingle.Checked = True Then
            TSM_SaveSingle.Checked = False
            Config_Save("saveSingle", "N", "", False, False)
        Else
            TSM_SaveSingle.Checked = True
            Config_Save("saveSingle", "Y", "", False, False)
        End If

    End Sub

#End Region

#Region " TSM_CLIPBOARD_CHARS "

    'configure TSM_Clipboard_Chars
    Private Sub TSM_Clipboard_Chars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Clipboard_Chars.Click

        ' Same pattern: the setting is stored as "Y"/"N" under minimumClipboardChars, with no
        ' separate flag.
        If TSM_Clipboard_Chars.Checked = True Then
            TSM_Clipboard_Chars.Checked = False
            Config_Save("minimumClipboardChars", "N", "", False, False)
        Else
            TSM_Clipboard_Chars.Checked = True
            Config_Save("minimumClipboardChars", "Y", "", False, False)
        End If

    End Sub

#End Region

#Region " TSM BLINK "

    'configure TSM_BLink
    Private Sub TSM_Blink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Blink0.Click, TSM_Blink1.Click, TSM_Blink2.Click

        ' Same order as the transparency handler: store the tag, clear the three checks, let
        ' setBlinkTimer re-check one from the stored value, then check the sender.
        Config_Save("blinkSeconds", sender.tag, "", False, False)

        TSM_Blink0.Checked = False
        TSM_Blink1.Checked = False
        TSM_Blink2.Checked = False

        setBlinkTimer()

        sender.checked = True

    End Sub

    ''' <summary>
    ''' Maps the stored blinkSeconds to PRV_BlinkSeconds: "0" gives 0, "10" gives 10 * 2 = 20 with
    ''' TSM_Blink2 checked, and any other value, including an unset one, gives 10 with TSM_Blink1
    ''' checked.
    ''' </summary>
    Private Sub setBlinkTimer()

        Select Case Config_Read("blinkSeconds", "", False)
            Case "0"
                PRV_BlinkSeconds = 0
                TSM_Blink0.Checked = True
            Case "10"
                PRV_BlinkSeconds = 10 * 2
                TSM_Blink2.Checked = True
            Case Else
                PRV_BlinkSeconds = 10
                TSM_Blink1.Checked = True
        End Select

    End Sub


#End Region

#End Region

#Region " FAVORITES "

    'add to favorites - move entry to clipboard
    Private Sub TSM_Favorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Favorites.Click

        ' Always works on SelectedItems(0); removing that row at the end of each pass makes the
        ' next selected row index 0, so the loop ends once the selection is empty.
        Do Until ListView_Clip.SelectedItems.Count = 0

            Dim path_source As String = ListView_Clip.SelectedItems(0).Tag

            Try
                ' The text is whatever follows the first "]" and the character after it: for
                ' "[12:00] hello", InStr gives 7 and Mid starts at 9, giving "hello"; with no "]",
                ' InStr gives 0 and Mid starts at 2.
                Dim path_target As String = ""
                Dim ext As String = ""

                'extract clipboard text
                Dim text As String = Mid(ListView_Clip.SelectedItems(0).Text, InStr(ListView_Clip.SelectedItems(0).Text, "]") + 2)

                'prepare (and add link image later)
                Dim isImage As Boolean = False

                Try
                    'move file
                    If path_source = "" Then               'text only

                        ' Text-only entries have no source file, so the extracted text is written
                        ' to a new uniquely named .txt file in PATH_Favorites.
                        ext = "txt"
                        path_target = Get_Unique_Filename(PATH_Favorites & "ClipData_", ext)
                        Dim sw As StreamWriter = New StreamWriter(path_target, False)
                        sw.Write(text)
                        sw.Close()

                    Else                                   'regular file

                        ' The extension is the last three characters of the path, such as "png"
                        ' from ".png"; anything other than txt or htm is flagged as an image for
                        ' Add_ListItem.
                        ext = Strings.Right(path_source, 3)
                        path_target = Get_Unique_Filename(PATH_Favorites & "ClipData_", ext)

                        If ext.ToUpper <> "TXT" And ext.ToUpper <> "HTM" Then
                            isImage = True                 'process images
                        End If

                        ' If the source file is missing, nothing is copied but the favorite is
                        ' still added with the new target path; an existing .pvw file is copied
                        ' alongside it under the target name.
                        If System.IO.File.Exists(path_source) Then
                            System.IO.File.Copy(path_source, path_target)

                            'copy additional preview to reduce processing time
                            If System.IO.File.Exists(path_source & ".pvw") Then
                                System.IO.File.Copy(path_source & ".pvw", path_target & ".pvw")
                            End If
                        End If

                    End If

                    'add item
                    Add_ListItem(ListView_Favorites, path_target, text, isImage)

                Catch ex As Exception
                    ' On a failure the entry stays in the clip list, the loop stops, and any
                    ' remaining selected rows are left untouched.
                    Update_LOG("ERROR [TSM_Favorites_Click] " & ex.Message, False, "", False)
                    Show_SysTray_Msg("ERROR:", "cannot add item " & Strings.Left(ListView_Clip.SelectedItems(0).Text, InStr(ListView_Clip.SelectedItems(0).Text, "]")) & " to favorites", ToolTipIcon.Error)
                    Exit Sub
                End Try

            Catch ex As Exception
                ' The outer handler also catches exceptions thrown while building the error
                ' message above, and it ends quietly.
                Exit Sub
            End Try

            'remove item
            ListView_DeleteItem(path_source, False)
            ' ListView_DeleteItem receives the source path with False before the row itself is
            ' removed from the clip list.
            ListView_Clip.SelectedItems(0).Remove()

        Loop

    End Sub


#End Region

#Region " FORM_MAIN "

    'save position change
    Private Sub Form_Main_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        ' ResizeEnd is also raised when the user finishes moving the window, which is why the
        ' position is stored here; saving waits for PRG_Loaded, so changes made during start-up
        ' are not written.
        If PRG_Loaded = True Then
            Config_Save("positionX", Location.X, "", False, False)
            Config_Save("positionY", Location.Y, "", False, False)
        End If

    End Sub

#Region " TSM Restore "

    'restore window position
    Private Sub TSM_Restore_Window_Pos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Restore_Window_Pos.Click

        ' Shows the window with FRM_Visible set to match, then moves it to (1,1); a move made in
        ' code does not raise ResizeEnd, so the stored position stays unchanged.
        Me.Visible = True
        FRM_Visible = True

        'change window location
        Me.Location = New Point(1, 1)

        'position the preview window
        Form_Preview.Timer_POS_Tick(Nothing, Nothing)
        ' One direct tick repositions the preview next to the moved window, and then its timer is
        ' turned off.
        Form_Preview.Timer_POS.Enabled = False

    End Sub

#End Region

#End Region

#Region " TSM AUTOHIDE "

    'AUTOHIDE
    Private Sub TSM_AutoHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_AutoHide.Click

        ' The menu check, FRM_AutoHide and the stored "autoHide" setting are kept in step on every
        ' click.
        If TSM_AutoHide.Checked = True Then
            TSM_AutoHide.Checked = False
            FRM_AutoHide = False
            Config_Save("autoHide", "N", "", False, False)
        Else
            TSM_AutoHide.Checked = True
            FRM_AutoHide = True
            Config_Save("autoHide", "Y", "", False, False)
        End If

    End Sub

#End Region

#Region " TSM_Show_Copy_Balloon "

    'copy balloon
    Private Sub TSM_Show_Copy_Balloon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Show_Copy_Balloon.Click

        ' Same three-way toggle for the copy balloon: menu check, FRM_Show_Copy_Balloon and
        ' "showCopyBalloon".
        If TSM_Show_Copy_Balloon.Checked = True Then
            TSM_Show_Copy_Balloon.Checked = False
            FRM_Show_Copy_Balloon = False
            Config_Save("showCopyBalloon", "N", "", False, False)
        Else
            TSM_Show_Copy_Balloon.Checked = True
            FRM_Show_Copy_Balloon = True
            Config_Save("showCopyBalloon", "Y", "", False, False)
        End If

    End Sub

#End Region

#Region " TSM_ClipCommander "

    'CLIPCOMMANDER
    Private Sub TSM_ClipCommander_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_ClipCommander.Click

        ' Same toggle for DAT_ClipCommander and the stored "clipboardCommander" value.
        If TSM_ClipCommander.Checked = True Then
            TSM_ClipCommander.Checked = False
            DAT_ClipCommander = False
            Config_Save("clipboardCommander", "N", "", False, False)
        Else
            TSM_ClipCommander.Checked = True
            DAT_ClipCommander = True
            Config_Save("clipboardCommander", "Y", "", False, False)
        End If

    End Sub

#End Region

#Region " TSM_Clipboard_AutoClear "

    'clear clipboard automatically
    Private Sub TSM_Clipboard_AutoClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Clipboard_AutoClear.Click

        ' Enabling resets the countdown to DAT_TimerClear_Init before starting Timer_Clear, so
        ' each activation starts a full countdown; disabling stops the timer without touching the
        ' clipboard.
        If TSM_Clipboard_AutoClear.Checked = True Then
            DAT_ClearClipboard = False
            Config_Save("clipboardClear", "N", "", False, False)
            Timer_Clear.Enabled = False
        Else
            DAT_ClearClipboard = True
            Config_Save("clipboardClear", "Y", "", False, False)
            DAT_TimerClear = DAT_TimerClear_Init
            Timer_Clear.Enabled = True
        End If

        ' The check is set from DAT_ClearClipboard after the branch, so the menu and the flag
        ' cannot disagree.
        TSM_Clipboard_AutoClear.Checked = DAT_ClearClipboard

    End Sub

#End Region

#Region " TRACK RESIZE "

    ''' <summary>
    ''' While the left button is held on the corner grip, Timer_Resize polls the cursor, and release
    ''' stops it.
    ''' </summary>
    Private Sub PB_Resize_BR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Resize_BR.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_Resize.Enabled = True
        End If
    End Sub

    Private Sub PB_Resize_BR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Resize_BR.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The size is saved once on release rather than on every tick, and the preview is then
            ' repositioned for the new size.
            Timer_Resize.Enabled = False
            'save size
            Config_Save("windowSizeW", Me.Width, "", False, False)
            Config_Save("windowSizeH", Me.Height, "", False, False)

            'reposition the preview window
            Form_Preview.Timer_POS_Tick(Nothing, Nothing)
            Form_Preview.Timer_POS.Enabled = False
        End If
    End Sub

    Private Sub Timer_Resize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Resize.Tick
        ' The bottom-right corner follows the cursor: with the window at (100, 50) and the cursor
        ' at (600, 450), the size becomes 500 by 400.
        Me.Size = New Point(Cursor.Position.X - Me.Location.X, Cursor.Position.Y - Me.Location.Y)
        ' Each list's first column is kept 25 pixels narrower than the list as it resizes.
        ListView_Clip.Columns(0).Width = ListView_Clip.Width - 25
        ListView_Favorites.Columns(0).Width = ListView_Favorites.Width - 25
    End Sub

#End Region

#Region "AUTO CLEAR CLIPBOARD"

    'CONFIGURE
    Private Sub TSM_Config_ClipCommander_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Config_ClipCommander.Click
        ' Show opens the commander settings window without waiting for it to close.
        Form_ConfigCommander.Show()
    End Sub

    'CONTROL CLEAR CLIPBOARD
    Private Sub Timer_Clear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Clear.Tick

        'count down until the clipboard is cleared
        Timer_Clear.Enabled = False
        ' The timer is off while the counter updates and is re-armed only while the count is 0 or
        ' more, so starting from 3 it goes 2, 1, 0, then -1 and clears on the fourth tick; after
        ' that the timer stays off until it is re-enabled.
        DAT_TimerClear = DAT_TimerClear - 1
        If DAT_TimerClear < 0 Then
            Try
                ' Clipboard access can fail while another process holds the clipboard; that
                ' failure is ignored and no retry follows.
                Clipboard.Clear()
            Catch ex As Exception
                'do nothing
            End Try
        Else
            Timer_Clear.Enabled = True
        End If

    End Sub

#End Region

#Region " SYSTRAY ICON "

    Private Sub Timer_SystrayRecreate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_SystrayRecreate.Tick

        ' Each tick hides and re-shows the tray icon with my_Pause(1) in between, and counts its
        ' runs in ICON_SysTray_Recreate.
        Timer_SystrayRecreate.Enabled = False
        ICON_SysTray_Recreate = ICON_SysTray_Recreate + 1

        NotifyIcon_ClipMan.Visible = False
        my_Pause(1)
        NotifyIcon_ClipMan.Visible = True

        'restart timer
        If ICON_SysTray_Recreate < 2 Then
            ' The timer restarts only while the count is below 2: from 0, the first tick takes it
            ' to 1 and restarts, and the second takes it to 2 and stops.
            Timer_SystrayRecreate.Enabled = True
        End If

    End Sub

    Private Sub TSM_SysTray_Recreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_SysTray_Recreate.Click
        ' Only the stored "recreateSystray" setting and the check change here; this toggle neither
        ' starts nor stops Timer_SystrayRecreate.
        If TSM_SysTray_Recreate.Checked = True Then
            Config_Save("recreateSystray", "N", "", False, False)
            TSM_SysTray_Recreate.Checked = False
        Else
            Config_Save("recreateSystray", "Y", "", False, False)
            TSM_SysTray_Recreate.Checked = True
        End If
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose call, and Finally makes sure the
            ' base Form disposal runs even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
