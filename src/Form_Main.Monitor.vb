' Records new clipboard contents into files and a list on the main form, and loads the stored
' settings that control that recording. Form_Main_Load reads each option from the configuration,
' sets up the folders and tray icon, then starts Timer_Monitor, so capture begins only after every
' option is known. Each Timer_Monitor tick reads the clipboard as text or HTML, or as an image. It
' skips content that matches the last capture, may rewrite text through the clip commander, saves
' it to disk and adds a numbered entry through Add_ListItem. Timer_Update handles update and stats
' checks, Timer_Close ends the program, and the title label handlers let the borderless window be
' dragged.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Threading
Imports System.Security.Cryptography

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Events"

    '''''''''''''''''''''''''''''''''''
    ' Starting main form load
    '''''''''''''''''''''''''''''''''''
    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Mark loading
        PRG_Loading = True

        ' Initialize common program data
        Init_PRG_Data(System.Windows.Forms.Application.ExecutablePath)

        ' Init clipboard commander data file path
        DAT_ConfigCommander = DAT_Path & "Clipboard_Commander.ini"

        ' Init clipboard path
        PATH_Clipboard = DAT_Path & "clipboard\"
        ' PATH_ClipboardAll is the single combined file that Timer_Monitor appends each text to
        ' when the SaveSingle option is checked, while the individual ClipData files go into
        ' PATH_Clipboard.
        PATH_ClipboardAll = PATH_Clipboard & "ClipData.txt"

        ' Init favorites path
        PATH_Favorites = DAT_Path & "favorites\"

        ' Ensure Admin Rights
        If Admin_Rights_Check() = False Then
            ' Exit program
            Application.Exit()
        Else

            ' Ensure clipboard path exists
            Try
                ' Both folders must exist before anything writes into them; if either cannot be
                ' created, the error is shown and the program is asked to exit.
                If Directory.Exists(PATH_Clipboard) = False Then Directory.CreateDirectory(PATH_Clipboard)
                If Directory.Exists(PATH_Favorites) = False Then Directory.CreateDirectory(PATH_Favorites)
            Catch ex As Exception
                my_MsgBox("ERROR: cannot create clipboard directory!" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, MessageBoxIcon.Error, False)
                ' Exit program
                Application.Exit()
            End Try

            ' Verify access
            AutoStartup_Verify(TSM_Autostart)

            ' Clean clipboards
            System.Windows.Forms.Clipboard.Clear()

            ' Initialize data
            Label_Title.Text = PRG_Title
            PB_StartStop.BackColor = Color.Transparent
            PB_StartStop.Image = PB_Pause.Image
            Me.BackColor = Color.White

            ' Load form size
            Dim DAT_W As String = Config_Read("windowSizeW", "", False)
            ' Width and height are stored as strings; if either is missing, the default size of
            ' 260x238 is used.
            Dim DAT_H As String = Config_Read("windowSizeH", "", False)
            If DAT_W = "" Or DAT_H = "" Then
                Me.Size = New Point(260, 238)
            Else
                Try
                    ' Convert.ToInt16 throws on non-numeric text or on values above 32767, and the
                    ' Catch then falls back to the same 260x238 default.
                    Me.Size = New Point(Convert.ToInt16(DAT_W), Convert.ToInt16(DAT_H))
                Catch ex As Exception
                    Me.Size = New Point(260, 238)
                End Try
            End If
            ' Repainting and pumping messages lets the new size take effect before the column
            ' widths below are taken from the list views.
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()

            ' Calculate listview width
            ListView_Clip.Columns(0).Width = ListView_Clip.Width - 25
            ' Each single column is made 25 pixels narrower than its list; for example, a list 235
            ' wide gets a column of 210.
            ListView_Favorites.Columns(0).Width = ListView_Favorites.Width - 25

            ' Set Form OnTop
            Me.TopMost = True

            ' Start blink timer
            setBlinkTimer()

            ' Hide form
            Me.Location = New Point(Me.Location.X, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height + 100)
            ' The form is shown 100 pixels below the bottom of the primary screen, so it is live
            ' but out of sight until setFormLocation positions it further down.
            Me.Show()

            ' Set Notify Icon ClipMan
            NotifyIcon_ClipMan.Icon = NotifyIcon_Clip.Icon
            ' The tray icon reuses the image of NotifyIcon_Clip and shows the program title as its
            ' tooltip.
            NotifyIcon_ClipMan.Text = PRG_Title

            ' Load the image format
            Select Case Config_Read("imageFormat", "", False)
                ' Only "JPG80" and "JPG90" select JPEG, with quality 80 or 90; any other stored
                ' value, including an empty one, selects PNG and leaves PRV_ImageQuality
                ' unchanged. Timer_Monitor uses both values when it saves an image.
                Case "JPG80"
                    PRV_ImageFormat = "JPG"
                    PRV_ImageQuality = 80
                    TSM_ImgFormat_JPG80.Checked = True
                Case "JPG90"
                    PRV_ImageFormat = "JPG"
                    PRV_ImageQuality = 90
                    TSM_ImgFormat_JPG90.Checked = True
                Case Else
                    PRV_ImageFormat = "PNG"
                    TSM_ImgFormat_PNG.Checked = True
            End Select

            ' Load clipboard data
            If Config_Read("clipboardClear", "", False) = "Y" Then
                ' DAT_ClearClipboard decides whether Timer_Monitor starts Timer_Clear after each
                ' new capture.
                DAT_ClearClipboard = True
            Else
                DAT_ClearClipboard = False
            End If
            TSM_Clipboard_AutoClear.Checked = DAT_ClearClipboard

            If Config_Read("clipboardCommander", "", False) = "Y" Then
                DAT_ClipCommander = True
            Else
                DAT_ClipCommander = False
            End If
            TSM_ClipCommander.Checked = DAT_ClipCommander

            If Config_Read("saveSingle", "", False) = "Y" Then
                TSM_SaveSingle.Checked = True
            Else
                TSM_SaveSingle.Checked = False
            End If

            ' Load minimum chars
            If Config_Read("minimumChars", "", False) = "N" Then
                ' minimumChars defaults to checked unless it is stored as "N". In Timer_Monitor,
                ' this option only stops texts of 20 characters or fewer from being written to
                ' files; they are still listed.
                TSM_Minimum_Chars.Checked = False
            Else
                TSM_Minimum_Chars.Checked = True
            End If

            ' minimumClipboardChars defaults to unchecked. When checked, Timer_Monitor ignores
            ' texts of 20 characters or fewer entirely, so nothing is saved or listed for them.
            If Config_Read("minimumClipboardChars", "", False) = "Y" Then
                TSM_Clipboard_Chars.Checked = True
            Else
                TSM_Clipboard_Chars.Checked = False
            End If

            ' Load the autohide data
            If Config_Read("autoHide", "", False) = "Y" Then
                TSM_AutoHide.Checked = True
                ' FRM_AutoHide mirrors the menu check so that other code can test the option
                ' without reading the menu item.
                FRM_AutoHide = True
            Else
                TSM_AutoHide.Checked = False
                FRM_AutoHide = False
            End If

            ' Load the display close balloon
            If Config_Read("showCopyBalloon", "", False) = "N" Then
                TSM_Show_Copy_Balloon.Checked = False
                FRM_Show_Copy_Balloon = False
            Else
                TSM_Show_Copy_Balloon.Checked = True
                ' The copy balloon, systray recreation, preview, favorites preview and HTML
                ' options all default to on, and only an explicit "N" turns them off.
                FRM_Show_Copy_Balloon = True
            End If

            ' Load the recreate systray data
            If Config_Read("recreateSystray", "", False) = "N" Then
                TSM_SysTray_Recreate.Checked = False
                Timer_SystrayRecreate.Enabled = False
            Else
                TSM_SysTray_Recreate.Checked = True
                Timer_SystrayRecreate.Enabled = True
            End If

            ' Load the preview data
            If Config_Read("showPreview", "", False) = "N" Then
                ' These menu items have inverted meaning: a checked TSM_Preview means the preview
                ' is off. The same holds for TSM_Preview_Favorites and TSM_Disable_HTML below.
                TSM_Preview.Checked = True
                PRV_Preview = False
            Else
                TSM_Preview.Checked = False
                PRV_Preview = True
            End If

            ' Load the preview favorites data
            If Config_Read("showPreviewFavorites", "", False) = "N" Then
                TSM_Preview_Favorites.Checked = True
                PRV_Preview_Favorites = False
            Else
                TSM_Preview_Favorites.Checked = False
                PRV_Preview_Favorites = True
            End If

            ' Load the HML format
            If Config_Read("copyHTMLformat", "", False) = "N" Then
                TSM_Disable_HTML.Checked = True
                DAT_HTML_Format = False
            Else
                TSM_Disable_HTML.Checked = False
                ' When DAT_HTML_Format is False, Timer_Monitor still detects HTML content but
                ' saves and lists only the plain text.
                DAT_HTML_Format = True
            End If

            ' Load the clipboard daily data
            If Config_Read("clipboardDaily", "", False) = "Y" Then
                TSM_Clipboard_Daily.Checked = True
                TSM_Clipboard_DeleteAlways.Checked = False
                ' clipboardDaily takes three values: "Y" calls Clear_ItemsClipboard(True, True),
                ' "A" calls it with (True, False), and any other value calls it with (False,
                ' False). The menu checks are set to match.
                Clear_ItemsClipboard(True, True)
            ElseIf Config_Read("clipboardDaily", "", False) = "A" Then
                TSM_Clipboard_Daily.Checked = False
                TSM_Clipboard_DeleteAlways.Checked = True
                Clear_ItemsClipboard(True, False)
            Else
                TSM_Clipboard_Daily.Checked = False
                TSM_Clipboard_DeleteAlways.Checked = False
                ' After this, the clip commander rules are loaded, the favorites list is emptied,
                ' and Refresh_ClipboardItems refills the lists from disk.
                Clear_ItemsClipboard(False, False)
            End If

            ' Load CC command data
            Read_ClipCommander_INI()

            ' do not include any favorites existing yet
            ListView_Favorites.Items.Clear()

            ' Refresh the clipboard items
            Refresh_ClipboardItems()

            ' Set the transparency
            setWindowTransparency()

            ' Set form location
            If Not Config_Read("startMinimized", "", False) = "Y" Then
                ' Unless startMinimized is "Y", setFormLocation is called with False; otherwise
                ' the menu item is checked and it is called with True.
                setFormLocation(False)
            Else
                TSM_StartMinimized.Checked = True
                setFormLocation(True)
            End If

            ' Check for updates
            PRG_CheckUpdates(False)

            ' Verify EXE checksum
            WEB_Verify_MD5_EXE()

            ' Prepare donate functionality
            Donate_Check(PRG_Donate_Days)
            ' Donate_Check runs first, so that Donate_Set sees the current PRG_Donate value when
            ' deciding whether to ask its question.
            Donate_Set()

            ' Reset Preview doubleclick
            PRV_Doubleclick = Now

            ' Initialize monitor timer
            Timer_Monitor.Interval = DAT_TimerText
            ' The monitor timer is enabled last, so no clipboard content is captured before the
            ' image format, filters and commander rules above are in place.
            Timer_Monitor.Enabled = True
        End If

        ' Set loaded
        PRG_Loading = False
        PRG_Loaded = True

        ' Exit program
        If PRG_Exit Then
            ' PRG_Exit may have been set while loading, for example by Timer_Close_Tick during one
            ' of the message pumps. The exit is honoured only once loading is marked as done.
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Donate_Set asks its question only when the user has not donated and it has never been asked
    ''' before. It blocks the caller until DAT_Bundle_Question_Wait is set back to False elsewhere.
    ''' </summary>
    Public Sub Donate_Set()
        ' Not donated: ask once, and wait until the question is closed
        If PRG_Donate = False And Not Config_Read("bundleQuestion", "", False) = "Y" Then
            ' The flag is saved before the form is shown, so the question is never asked a second
            ' time, even if the program ends while the form is open.
            Config_Save("bundleQuestion", "Y", "", False, False)
            DAT_Bundle_Question_Wait = True
            Form_Bundle_Q.Show()
            ' my_Pause is called every 0.1 seconds, and the loop has no timeout, so it ends only
            ' when the wait flag is cleared.
            Do While DAT_Bundle_Question_Wait
                my_Pause(0.1)
            Loop
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Timer Update Elapsed
    '''''''''''''''''''''''''''''''''''
    Private Sub Timer_Update_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick
        ' Timer_Update has two phases that share GLB_Timer_CK_count. First it retries
        ' WEB_CheckUpdate; after that it sends the stats once, and then it stops.
        Try
            ' First halts the timer
            Timer_Update.Enabled = False
            ' The timer is disabled during the work, and later ticks come every 30 seconds. If an
            ' exception occurs, the re-enable at the end is skipped, so the timer stays off.
            Timer_Update.Interval = 30000

            ' Keep the timer running by default
            Dim my_timerNotify As Boolean = True

            ' Increase check count
            GLB_Timer_CK_count += 1

            ' Check first for online stats
            If GLB_Timer_CK_onlyStats Then
                ' Check for internet connection
                If My.Computer.Network.IsAvailable Or GLB_Timer_CK_count > 5 Then

                    ' Available or forced check? Try it
                    my_timerNotify = False
                    ' Once stats are sent, my_timerNotify is False, so this is the last tick. The
                    ' check runs even without a network once the count passes 5.
                    GA_Track_APP()

                    ' Check for update
                    If Not PRG_Freeware Then
                        ' The donation state is rechecked only for non-freeware builds whose last
                        ' state is "E" or empty. Donate_Set is called only when PRG_Donate
                        ' actually changed.
                        If PRG_Donate_Last_State = "E" Or PRG_Donate_Last_State = "" Then
                            ' Check for donate and set status
                            Dim my_donate_state As Boolean = PRG_Donate
                            Donate_Check(PRG_Donate_Days)
                            If Not my_donate_state = PRG_Donate Then Donate_Set()
                        End If
                    End If

                End If
            Else
                ' No check done? Try to do it!
                If WEB_CheckUpdate(True, Nothing) Then
                    ' A successful update check switches to stats mode. Because the counter is
                    ' shared, a switch forced by passing 10 ticks is followed at once by a forced
                    ' stats send on the next tick, since the count is then over 5.
                    GLB_Timer_CK_onlyStats = True
                Else
                    If GLB_Timer_CK_count > 10 Then GLB_Timer_CK_onlyStats = True
                End If
            End If

            ' reactivate update timer
            Timer_Update.Enabled = my_timerNotify

        Catch ex As Exception
            ' Errors are reported and logged only. The timer stays disabled because it was turned
            ' off at the start of the Try.
            GA_Report_ERR("Timer_Update_Tick_" & ex.Message)
            Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Timer Close Elapsed
    '''''''''''''''''''''''''''''''''''
    Private Sub Timer_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        Try
            ' Close program
            PRG_Exit = True
            ' PRG_Exit is raised before exiting, so that code testing it, such as the end of
            ' Form_Main_Load, sees a requested exit.
            Application.Exit()
        Catch ex As Exception
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Main clipboard monitor timer Elapsed
    '''''''''''''''''''''''''''''''''''
    Private Sub Timer_Monitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Monitor.Tick

        ' Halt clipboard timer
        Timer_Monitor.Enabled = False
        ' The timer is stopped for the whole tick, because the DoEvents calls inside could
        ' otherwise start a second, overlapping tick. It is restarted at the end only while
        ' PRV_ClipRecording is set.
        Try
            ' Init Data
            Dim DAT_FilePath_TXT As String = ""
            Dim DAT_FilePath_HTM As String = ""
            ' DAT_NewCopy becomes True only when a text or image was actually captured this tick,
            ' and it decides whether the clear countdown starts.
            Dim DAT_NewCopy As Boolean = False

            ' Text data in clipboard
            If System.Windows.Forms.Clipboard.ContainsText Then

                ' Reset image timer and data
                Timer_Monitor.Interval = DAT_TimerText

                ' Try to get the text
                Dim DAT_Clipboard As String = ""
                Dim DAT_ClipboardHTML As String = ""
                Dim DAT_IsHTML As Boolean = False
                Dim my_DateTime As Date = Now
                ' Reading the clipboard can fail while another program holds it open, so the read
                ' is retried every 50 ms for up to 5 seconds.
                Do
                    Try
                        If System.Windows.Forms.Clipboard.ContainsData(System.Windows.Forms.DataFormats.Html) Then
                            DAT_IsHTML = True
                            ' When HTML is present, it is read together with the plain text, and
                            ' DAT_IsHTML switches the duplicate check to the HTML payload.
                            DAT_ClipboardHTML = System.Windows.Forms.Clipboard.GetData(System.Windows.Forms.DataFormats.Html)
                        End If
                        DAT_Clipboard = System.Windows.Forms.Clipboard.GetText
                        Exit Do
                    Catch ex As Exception
                        Thread.Sleep(50)
                        System.Windows.Forms.Application.DoEvents()
                    End Try
                    ' Failed to read
                    If my_DateTime.AddSeconds(5) < Now Then
                        ' Log the error
                        Update_LOG("ERROR [clipboard.monitor.GetText] cannot read clipboard", False, "", False)
                        ' With an empty text, the filter below skips this tick. That filter needs
                        ' non-blank text longer than 20 characters unless TSM_Clipboard_Chars is
                        ' unchecked, so a 15-character copy is ignored while the option is on.
                        DAT_Clipboard = ""
                        Exit Do
                    End If
                Loop

                ' Consider only texts of more than 20 chars
                If (Not Trim(DAT_Clipboard) = "") And ((DAT_Clipboard.Length > 20) Or TSM_Clipboard_Chars.Checked = False) Then

                    ' New clipboard data
                    If (DAT_IsHTML And (Not DAT_ClipboardHTML = PRV_LastClipText)) Or (Not DAT_IsHTML And (Not DAT_Clipboard = PRV_LastClipText)) Then
                        ' Store the new data
                        If DAT_IsHTML Then
                            ' PRV_LastClipText is the duplicate key: the HTML payload for HTML
                            ' copies, the plain text otherwise. The same content seen on later
                            ' ticks is therefore captured only once.
                            PRV_LastClipText = DAT_ClipboardHTML
                        Else
                            PRV_LastClipText = DAT_Clipboard
                        End If

                        ' Parse it for command usage
                        DAT_Clipboard = Parse_ClipCommander(DAT_Clipboard)
                        ' Parse_ClipCommander may rewrite the text. When the result differs from
                        ' the stored key, the rewritten text is put back on the clipboard.
                        If Not DAT_Clipboard = PRV_LastClipText Then

                            ' Text has changed? Renew last html!
                            If DAT_IsHTML = False Then
                                ' For plain text, the key becomes the rewritten text, so writing
                                ' it back does not count as a new copy on the next tick.
                                PRV_LastClipText = DAT_Clipboard
                            End If

                            ' Clean clipboard after the ClipData processing
                            If DAT_Clipboard = "" Then
                                ' An empty result from the commander means the clip is consumed:
                                ' the clipboard is cleared and the tick ends early. This skips
                                ' saving, listing and the clear countdown, but the timer is still
                                ' restarted first.
                                Try : System.Windows.Forms.Clipboard.Clear() : Catch ex As Exception : End Try
                                If PRV_ClipRecording Then Timer_Monitor.Enabled = True
                                Exit Sub
                            End If

                            ' Restore the clipboard
                            my_DateTime = Now
                            ' Writing back is retried every 200 ms for up to 10 seconds. After
                            ' that, only a tray error is shown, and the rewritten text is still
                            ' saved below.
                            Do
                                Try
                                    If DAT_IsHTML Then
                                        Dim dataObj As New DataObject()
                                        dataObj.SetData(DataFormats.Text, DAT_Clipboard)
                                        ' The original HTML is kept next to the new text, so on
                                        ' the next tick the HTML still matches PRV_LastClipText
                                        ' and is not captured again.
                                        dataObj.SetData(DataFormats.Html, PRV_LastClipText)
                                        Clipboard.SetDataObject(dataObj)
                                    Else
                                        System.Windows.Forms.Clipboard.SetText(DAT_Clipboard)
                                    End If
                                    Exit Do
                                Catch ex As Exception
                                    Thread.Sleep(200)
                                    System.Windows.Forms.Application.DoEvents()
                                End Try
                                If my_DateTime.AddSeconds(10) < Now Then
                                    ' Error processing the clipboard
                                    Show_SysTray_Msg("ERROR:", "cannot copy processed text back to clipboard", ToolTipIcon.Error)
                                    Exit Do
                                End If
                            Loop
                        End If

                        ' Save the text to file
                        If DAT_Clipboard.Length > 20 Or TSM_Minimum_Chars.Checked = False Then
                            ' Save the single copy to file...
                            Try
                                ' The text file is written even when the HTML version is saved
                                ' too. Add_ListItem later skips a .txt entry whose .htm file
                                ' exists.
                                DAT_FilePath_TXT = Get_Unique_Filename(PATH_Clipboard & "ClipData_", "txt")
                                Dim sw As New System.IO.StreamWriter(DAT_FilePath_TXT, False)
                                sw.Write(DAT_Clipboard)
                                sw.Close()

                                ' Save also the html version (if any)
                                If DAT_IsHTML And (Not DAT_ClipboardHTML = "") And DAT_HTML_Format Then
                                    ' The HTML path swaps the last three characters of the text
                                    ' path, so "x.txt" becomes "x.htm".
                                    DAT_FilePath_HTM = Strings.Left(DAT_FilePath_TXT, DAT_FilePath_TXT.Length - 3) & "htm"
                                    Dim sw_html As New System.IO.StreamWriter(DAT_FilePath_HTM, False)
                                    sw_html.Write(DAT_ClipboardHTML)
                                    sw_html.Close()
                                End If
                            Catch ex As Exception
                                ' Log the error
                                Show_SysTray_Msg("ERROR: Cannot save text to file", " ", ToolTipIcon.Error)
                                Update_LOG("ERROR [clipboard.txt.Save] [" & ex.Message & "]", False, "", False)
                            End Try

                            ' And save it in the global list
                            If TSM_SaveSingle.Checked Then
                                my_DateTime = Now
                                Do
                                    Try
                                        ' Appending to the combined file is retried every 200 ms
                                        ' for up to 5 seconds. Each entry is followed by a "---"
                                        ' line that separates it from the next.
                                        Dim sw As New System.IO.StreamWriter(PATH_ClipboardAll, True)
                                        sw.WriteLine(DAT_Clipboard)
                                        sw.WriteLine("---")
                                        sw.Close()
                                        Exit Do
                                    Catch ex As Exception
                                        Thread.Sleep(200)
                                        System.Windows.Forms.Application.DoEvents()
                                    End Try
                                    ' Failed to write
                                    If my_DateTime.AddSeconds(5) < Now Then
                                        ' Log the error
                                        Show_SysTray_Msg("ERROR: Cannot save text to file", " ", ToolTipIcon.Error)
                                        Update_LOG("ERROR [clipboard.txt.SaveAll] cannot save text to " & PATH_ClipboardAll, False, "", False)
                                        Exit Do
                                    End If
                                Loop
                            End If
                        End If

                        ' Add an entry to the listbox
                        Dim DAT_Preview = Trim(Strings.Left(DAT_Clipboard.Replace(ControlChars.Cr, " ").Replace(ControlChars.Lf, "").Replace(ControlChars.Tab, " "), 100))

                        ' Add a preview file
                        If DAT_IsHTML And (Not DAT_FilePath_HTM = "") And DAT_HTML_Format Then
                            ' The preview has CR turned into a space, LF removed and tabs turned
                            ' into spaces, is cut to 100 characters, and is then trimmed. "a" CR
                            ' LF "b" becomes "a b".
                            Add_ListItem(ListView_Clip, DAT_FilePath_HTM, DAT_Preview)
                            Try
                                ' The preview text is also stored in a .pvw file beside the HTML
                                ' file.
                                Dim my_sw As New System.IO.StreamWriter(DAT_FilePath_HTM & ".pvw", False)
                                my_sw.Write(DAT_Preview)
                                my_sw.Close()
                            Catch ex As Exception
                                ' Log the error
                                Show_SysTray_Msg("ERROR: Cannot save preview text to file", " ", ToolTipIcon.Error)
                                Update_LOG("ERROR [clipboard.txt.Save] [" & ex.Message & "]", False, "", False)
                            End Try
                        Else
                            Add_ListItem(ListView_Clip, DAT_FilePath_TXT, DAT_Preview)
                        End If

                        ' Enable blink
                        Timer_Blink.Enabled = True

                        ' Save that we have a new copy done
                        DAT_NewCopy = True
                    End If

                    ' Clear the last image data
                    PRV_LastClipPicSize = Nothing
                    ' Clearing the image state means that copying the same image again after a
                    ' text is captured as new.
                    PRV_LastClipPicHash = Nothing
                    PRV_LastClipPic = Nothing
                End If

            ElseIf System.Windows.Forms.Clipboard.ContainsImage Then

                ' Image data in clipboard
                ' Set the correct timer
                Timer_Monitor.Interval = DAT_TimerImage

                ' Try to get the image!
                Dim DAT_Clipboard_Image As System.Drawing.Image = Nothing
                Dim DAT_Clipboard_Changed As Boolean = False
                Dim imageConverter As New ImageConverter()
                Dim md5obj As New MD5CryptoServiceProvider
                ' The one-byte array marks "hash not computed yet", since an MD5 hash is 16 bytes.
                ' Its type also tells ImageConverter to produce a byte array.
                Dim byteHash() As Byte = New Byte() {1}

                Dim my_DateTime As Date = Now
                Do
                    Try
                        ' The image is read with the same 5-second retry as text.
                        DAT_Clipboard_Image = System.Windows.Forms.Clipboard.GetImage
                        Exit Do
                    Catch ex As Exception
                        Thread.Sleep(50)
                        System.Windows.Forms.Application.DoEvents()
                    End Try
                    ' Failed to read
                    If my_DateTime.AddSeconds(5) < Now Then
                        ' Log the error
                        Update_LOG("ERROR [clipboard.monitor.GetImage] cannot read clipboard", False, "", False)
                        DAT_Clipboard_Image = Nothing
                        Exit Do
                    End If
                Loop

                ' Make sure image is set (not reset or failed to read)
                If (Not DAT_Clipboard_Image Is Nothing) Then
                    ' Compare with the last known image, only if needed
                    If Not PRV_LastClipPicSize = DAT_Clipboard_Image.Size Then
                        ' A different size already proves the image changed, so the costly hash is
                        ' computed only when the size equals the last one.
                        DAT_Clipboard_Changed = True
                    Else
                        ' The image size is the same, check if the image data changed
                        byteHash = md5obj.ComputeHash(imageConverter.ConvertTo(DAT_Clipboard_Image, byteHash.GetType()))
                        ' The hash is compared in Base64 form, the same form it is stored in
                        ' below.
                        If Not Convert.ToBase64String(byteHash) = PRV_LastClipPicHash Then
                            DAT_Clipboard_Changed = True
                        End If
                    End If

                    ' If image changes or never assigned?
                    If DAT_Clipboard_Changed = True Then

                        DAT_FilePath_TXT = Get_Unique_Filename(PATH_Clipboard & "ClipData_", PRV_ImageFormat.ToLower)
                        ' When the size alone decided the change, the hash is still computed here,
                        ' so PRV_LastClipPicHash always holds a real 16-byte hash.
                        If byteHash.Length = 1 Then
                            byteHash = md5obj.ComputeHash(imageConverter.ConvertTo(DAT_Clipboard_Image, byteHash.GetType()))
                        End If

                        ' Save the image to file
                        Try
                            If PRV_ImageFormat = "PNG" Then
                                ' Try to create a png
                                DAT_Clipboard_Image.Save(DAT_FilePath_TXT, System.Drawing.Imaging.ImageFormat.Png)
                            Else
                                ' save as jpg
                                Dim my_encoder As System.Drawing.Imaging.ImageCodecInfo = GetImageEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
                                Dim my_encoder_params As New System.Drawing.Imaging.EncoderParameters(1)
                                ' JPEG quality comes from the loaded format option, 80 or 90, as
                                ' the encoder's Quality parameter.
                                my_encoder_params.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, PRV_ImageQuality)
                                DAT_Clipboard_Image.Save(DAT_FilePath_TXT, my_encoder, my_encoder_params)
                            End If
                        Catch ex As Exception
                            ' Log the error
                            Update_LOG("ERROR [clipboard.img.Save] [" & ex.Message & "]", True, "", False)
                        End Try

                        ' Store the new image data
                        PRV_LastClipPic = DAT_Clipboard_Image
                        ' The size and hash are stored even if saving failed, so the same image is
                        ' not retried on the next tick.
                        PRV_LastClipPicSize = DAT_Clipboard_Image.Size
                        PRV_LastClipPicHash = Convert.ToBase64String(byteHash)
                        ' Emptying the text key means that copying the last text again after an
                        ' image is captured as new.
                        PRV_LastClipText = ""

                        ' Add the image in the listbox
                        Add_ListItem(ListView_Clip, DAT_FilePath_TXT, "[Image] " & DAT_Clipboard_Image.Width & "x" & DAT_Clipboard_Image.Height, True)

                        ' Enable blink
                        Timer_Blink.Enabled = True

                        ' Save that we have a new copy done
                        DAT_NewCopy = True
                    End If

                End If

            End If

            ' Start clear timer if needed to clear the clipboard after given time
            If DAT_ClearClipboard And DAT_NewCopy Then
                ' Each new capture restarts the countdown from DAT_TimerClear_Init, so the
                ' clipboard is cleared that long after the latest copy.
                DAT_TimerClear = DAT_TimerClear_Init
                Timer_Clear.Enabled = True
            End If

        Catch ex As Exception

            ' Log the error
            Update_LOG("ERROR [clipboard.monitor] [" & ex.Message & "]", False, "", False)
        End Try

        ' Process pending messages
        Application.DoEvents()

        ' Restart clipboard timer
        If PRV_ClipRecording Then
            ' When recording is off, the timer stays stopped until something else enables it.
            Timer_Monitor.Enabled = True
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Add a listbox item
    '''''''''''''''''''''''''''''''''''
    Private Sub Add_ListItem(ByRef my_ListView As System.Windows.Forms.ListView, ByVal my_ID As String, ByVal my_Text As String, Optional ByVal my_IsPic As Boolean = False)

        ' Add_ListItem numbers the entry per list, tags it with its file path and colours it by
        ' kind. The ListView is compared by reference only, to choose which counter to use.
        Try
            ' Init object
            Dim my_Item As New ListViewItem
            Dim my_Item_ID As Integer

            ' Prepare the entry ID
            If my_ListView Is ListView_Clip Then
                ' The counter is advanced before the .txt check below, so a skipped file still
                ' uses up a number. The number is shown as four digits with zero padding, so 7
                ' becomes "0007" and 12345 becomes "2345".
                PRV_ClipID += 1
                my_Item_ID = PRV_ClipID
            Else
                PRV_FavoritesID += 1
                my_Item_ID = PRV_FavoritesID
            End If

            ' Check for HTML files reformat or TXT files cleanup
            If my_ID.ToUpper.EndsWith(".HTM") Then
                ' HTML entries get a "[HTML] " prefix only once, so previews that already carry it
                ' are not marked twice.
                If Not my_Text.StartsWith("[HTML] ") Then my_Text = "[HTML] " & my_Text
            ElseIf my_ID.ToUpper.EndsWith(".TXT") Then
                ' A text file with a matching .htm file beside it is not listed, so each HTML copy
                ' appears once, as its HTML entry.
                If File.Exists(Strings.Left(my_ID, my_ID.Length - 3) & "htm") Then Exit Sub
            End If

            ' Set item text with its ID
            my_Item.Text = "[" & Strings.Right("0000" & my_Item_ID, 4) & "] " & my_Text
            ' Set the file path as tag
            my_Item.Tag = my_ID
            ' Set backcolor
            If my_IsPic Then
                my_Item.BackColor = Color.Yellow
            Else
                If my_ID.ToUpper.EndsWith(".HTM") Then
                    my_Item.BackColor = Color.LawnGreen
                ElseIf Strings.Left(my_Text, 7).ToUpper = "HTTP://" Or Strings.Left(my_Text, 8).ToUpper = "HTTPS://" Or Strings.Left(my_Text, 6).ToUpper = "FTP://" Then
                    my_Item.BackColor = Color.LightCyan
                Else
                    my_Item.BackColor = Color.White
                End If
            End If

            ' Add the item
            my_ListView.Items.Add(my_Item)

        Catch ex As Exception
            GA_Report_ERR("Add_ListItem [" & ex.Message & "]")
            Update_LOG("ERROR [Add_ListItem()] [" & ex.Message & "]", True, "", False)
            ' A failure is reported, logged and shown to the user, and the item is not added.
            my_MsgBox("Fatal error! Cannot add clipboard item. Error details:" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, MessageBoxIcon.Error, False)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Moving the window
    '''''''''''''''''''''''''''''''''''
    Private Sub Label_Title_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The offset between the cursor and the form's top-left corner is stored; a cursor at
            ' X 500 over a form at X 450 gives 50. Timer_POS is then enabled.
            PRV_DeltaX = System.Windows.Forms.Cursor.Position.X - Me.Location.X
            PRV_DeltaY = System.Windows.Forms.Cursor.Position.Y - Me.Location.Y
            Timer_POS.Enabled = True

            ' Start moving the preview window also
            If Form_Preview.Visible Then Form_Preview.Timer_POS.Enabled = True
        End If
    End Sub
    Private Sub Label_Title_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Timer_POS.Enabled = False

            ' Stop moving the preview window also
            If Form_Preview.Visible Then
                ' One last position tick is run before the preview's timer stops, so the preview
                ' ends up aligned with the form's final position.
                Form_Preview.Timer_POS_Tick(Nothing, Nothing)
                Form_Preview.Timer_POS.Enabled = False
            End If

            ' Save window position
            ' The position is saved only when the mouse button is released, not while moving.
            Config_Save("positionX", Me.Location.X, "", False, False)
            Config_Save("positionY", Me.Location.Y, "", False, False)
        End If
    End Sub

#End Region

End Class
