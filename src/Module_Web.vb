''' <summary>
''' Talks to the program's web site and to the analytics collect address. Every request goes through
''' WEB_Download, which uses the default proxy and a 10-second timeout. WEB_CheckUpdate reads the
''' site's data file as key/value lines with WEB_Get_Value, asks the user, and passes the offered
''' URL and MD5 to WEB_Install_Update. That sub checks the download with WEB_MD5_File before
''' starting it and enabling Form_Main's close timer. Donate_Check keeps its result in PRG_Donate
''' and PRG_Donate_Last_State, and the GA_ hits run on background threads counted in
''' GA_Active_Threads.
''' </summary>
Module Module_Web

    ''' <summary>
    ''' Built from GA_Domain when the module is first used; the trailing slash lets names such as
    ''' the data file or donate_check.php be appended directly.
    ''' </summary>
    Public WEB_Site_URL As String = "http://www." & GA_Domain & "/"
    Private Const WEB_Donate_Service As String = "donate_check.php"         ' Answers "Y" when this copy has donated
    Private Const GA_Collect_URL As String = "http://www.google-analytics.com/collect"
    ''' <summary>
    ''' A new GUID each run of the program, so all hits sent in one run share one client id.
    ''' </summary>
    Private GA_Client_ID As String = Guid.NewGuid().ToString()

    Public PRG_Donate As Boolean = False                    ' Has this copy donated? Only Donate_Check sets it
    Public PRG_Donate_Last_State As String = ""             ' Last answer of the donate service, "E" when it can't be reached

    Public GLB_Timer_CK_count As Integer = 0                ' Ticks of Timer_Update
    Public GLB_Timer_CK_onlyStats As Boolean = False        ' Update check done: later ticks only send stats

    '''''''''''''''''''''''''''''''''''
    ' Download an address (through the system's proxy, if any)
    '''''''''''''''''''''''''''''''''''
    Private Function WEB_Download(my_URL As String) As Byte()
        Dim my_Request As Net.WebRequest = Net.WebRequest.Create(my_URL)
        ' The timeout is in milliseconds, so GetResponse throws after 10 seconds; each caller in
        ' this module catches that exception.
        my_Request.Timeout = 10000
        Using my_Response As Net.WebResponse = my_Request.GetResponse(), my_Data As New IO.MemoryStream
            ' The whole body is copied into memory before returning, so the response can be closed
            ' when the Using block ends.
            my_Response.GetResponseStream().CopyTo(my_Data)
            Return my_Data.ToArray()
        End Using
    End Function

    '''''''''''''''''''''''''''''''''''
    ' The site's data file ("" when it can't be read)
    '''''''''''''''''''''''''''''''''''
    Private Function WEB_Read_DataFile() As String
        Try
            ' Any network or decoding failure becomes "" plus a log line, which callers read as
            ' "site not reachable".
            Return System.Text.Encoding.UTF8.GetString(WEB_Download(WEB_Site_URL & PRG_KEY_DataFile))
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Read_DataFile] [" & ex.Message & "]", False, "", False)
            Return ""
        End Try
    End Function

    ' Value of a "<key><value>" line of the data file
    Private Function WEB_Get_Value(my_Data As String, my_Key As String) As String
        ' Splitting on CR and LF alike makes CRLF, LF and CR line ends all work. The first line
        ' that starts with the key wins, and the rest of that line is trimmed: key "K=" and line
        ' "K= 1.5 " give "1.5".
        For Each my_Line As String In my_Data.Split(New Char() {ControlChars.Cr, ControlChars.Lf})
            If my_Line.StartsWith(my_Key) Then Return my_Line.Substring(my_Key.Length).Trim()
        Next
        Return ""
    End Function

    Private Function WEB_MD5_File(my_File As String) As String
        Using my_MD5 As New Security.Cryptography.MD5CryptoServiceProvider, my_Stream As IO.FileStream = IO.File.OpenRead(my_File)
            ' Gives 32 lowercase hex digits, the form both callers compare against after lowering
            ' the published checksum.
            Return BitConverter.ToString(my_MD5.ComputeHash(my_Stream)).Replace("-", "").ToLower()
        End Using
    End Function

    '''''''''''''''''''''''''''''''''''
    ' Check for a new version: False when the site can't be read
    '''''''''''''''''''''''''''''''''''
    Public Function WEB_CheckUpdate(my_Silent As Boolean, my_NotifyIcon As NotifyIcon) As Boolean
        Dim my_Data As String = WEB_Read_DataFile()
        ' An unreadable site yields "" here, so the check returns False and shows a balloon only
        ' when not silent.
        If my_Data = "" Then
            If Not my_Silent Then my_NotifyIcon.ShowBalloonTip(3000, PRG_Name, "Cannot check for a new version: the web site cannot be reached.", ToolTipIcon.Error)
            Return False
        End If

        Dim my_Version As String = WEB_Get_Value(my_Data, PRG_KEY_Version)
        ' Val reads the leading number of each string, so versions compare as decimals: "9.99"
        ' beats "1.5", a missing version key gives 0 and never offers an update, and "1.10" counts
        ' as below "1.9".
        If Val(my_Version) > Val(PRG_Version) Then
            ' Only a Yes answer starts the download; the question shows the new version with its
            ' UPD_DAT and UPD_NEW values.
            If my_MsgBox("A new version is available: " & PRG_Name & " v" & my_Version & " (" & WEB_Get_Value(my_Data, PRG_KEY_UPD_DAT) & ")" & ControlChars.CrLf & ControlChars.CrLf & WEB_Get_Value(my_Data, PRG_KEY_UPD_NEW) & ControlChars.CrLf & ControlChars.CrLf & "Download and install it now?", MessageBoxIcon.Question, True) = DialogResult.Yes Then
                WEB_Install_Update(WEB_Get_Value(my_Data, PRG_KEY_UPD_URL), WEB_Get_Value(my_Data, PRG_KEY_UPD_MD5))
            End If
        ElseIf Not my_Silent Then
            my_NotifyIcon.ShowBalloonTip(3000, PRG_Name, "You have the latest version: v" & PRG_Version, ToolTipIcon.Info)
        End If
        ' True means only that the site was read, whether or not an update was offered, accepted
        ' or installed.
        Return True
    End Function

    '''''''''''''''''''''''''''''''''''
    ' Download the update into DAT_Path, verify and start it
    '''''''''''''''''''''''''''''''''''
    Private Sub WEB_Install_Update(my_URL As String, my_MD5 As String)
        Try
            Dim my_File As String = DAT_Path & IO.Path.GetFileName(New Uri(my_URL).LocalPath)
            ' Overwrites any earlier file of that name.
            IO.File.WriteAllBytes(my_File, WEB_Download(my_URL))
            ' The file is hashed from disk and compared in lowercase, so a checksum published in
            ' capitals still matches; on a mismatch Exit Sub skips the start and leaves
            ' Timer_Close off.
            If Not WEB_MD5_File(my_File) = my_MD5.ToLower() Then
                IO.File.Delete(my_File)
                my_MsgBox("The downloaded update is damaged (wrong checksum) and was deleted." & ControlChars.CrLf & "Please try again later.", MessageBoxIcon.Error, False)
                Exit Sub
            End If
            ' Started through the shell, so the file's type decides how it runs; the close timer
            ' is enabled only after this call succeeds.
            Process.Start(my_File)
            ' Close the program 10 seconds later for the installer
            Form_Main.Timer_Close.Enabled = True
        Catch ex As Exception
            Update_LOG("ERROR: cannot download or start the update [" & ex.Message & "]", True, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Enabling the timer moves the network work off this call, so the caller never waits on the
    ''' site.
    ''' </summary>
    Public Sub PRG_CheckUpdates(my_Unused As Boolean)
        ' Timer_Update does the check, then the stats
        Form_Main.Timer_Update.Enabled = True
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Warn when the running exe differs from the published one
    '''''''''''''''''''''''''''''''''''
    Public Sub WEB_Verify_MD5_EXE()
        Try
            ' The key is PRG_KEY_MD5, the running version and ":|#", so each version has its own
            ' checksum line; an unreadable site also gives "" and takes the INFO branch rather
            ' than a warning.
            Dim my_MD5 As String = WEB_Get_Value(WEB_Read_DataFile(), PRG_KEY_MD5 & PRG_Version & ":|#")
            If my_MD5 = "" Then
                Update_LOG("INFO [WEB_Verify_MD5_EXE] no checksum for v" & PRG_Version, False, "", False)
            ElseIf Not my_MD5.ToLower() = WEB_MD5_File(Application.ExecutablePath) Then
                my_MsgBox("WARNING: the program file was altered (damaged or infected)!" & ControlChars.CrLf & Application.ExecutablePath & ControlChars.CrLf & ControlChars.CrLf & "Please download it again from " & WEB_Site_URL, MessageBoxIcon.Warning, False)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Verify_MD5_EXE] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Ask the donate service whether this copy has donated
    '''''''''''''''''''''''''''''''''''
    Public Sub Donate_Check(my_Days As Integer)
        Try
            ' Program name and key are URL-escaped; Trim drops a trailing line end, so "Y"
            ' followed by a newline still counts.
            Dim my_Answer As String = System.Text.Encoding.UTF8.GetString(WEB_Download(WEB_Site_URL & WEB_Donate_Service & "?prg=" & Uri.EscapeDataString(PRG_KEY_WebName) & "&key=" & Uri.EscapeDataString(PRG_APIKEY) & "&days=" & my_Days)).Trim()
            ' Only an exact "Y" counts as donated; "N", "y" or any other text clears it, while the
            ' raw answer is kept below.
            PRG_Donate = (my_Answer = "Y")
            PRG_Donate_Last_State = my_Answer
        Catch ex As Exception
            ' A failed request also clears an earlier donated state, and "E" tells it apart from
            ' any answer the service gave.
            PRG_Donate = False
            PRG_Donate_Last_State = "E"
            Update_LOG("ERROR [Donate_Check] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Usage stats: page views sent in the background, never blocking
    '''''''''''''''''''''''''''''''''''
    Public Sub GA_Track_APP()
        ' The page path is "/", the web name, "/", the version, titled with PRG_Title.
        GA_Send_Hit("/" & PRG_KEY_WebName & "/" & PRG_Version, PRG_Title)
    End Sub

    Public Sub GA_Report_ERR(my_Text As String)
        ' Errors go to the same path with "/error" added, with the error text as the title.
        GA_Send_Hit("/" & PRG_KEY_WebName & "/" & PRG_Version & "/error", my_Text)
    End Sub

    Private Sub GA_Send_Hit(my_Page As String, my_Title As String)
        Try
            ' Drops the hit instead of queueing it when GA_Max_Threads hits are already in flight.
            If GA_Active_Threads >= GA_Max_Threads Then Exit Sub
            ' Each value is URL-escaped; the title is cut to its first 1000 characters before
            ' escaping.
            Dim my_URL As String = GA_Collect_URL & "?v=1&t=pageview&tid=" & Uri.EscapeDataString(GA_ID) & "&cid=" & GA_Client_ID & "&dh=" & Uri.EscapeDataString(GA_Domain) & "&dp=" & Uri.EscapeDataString(my_Page) & "&dt=" & Uri.EscapeDataString(Strings.Left(my_Title, 1000))
            Dim my_Thread As New Threading.Thread(Sub()
                                                      Try
                                                          ' Failures are ignored, so a missing network never
                                                          ' reaches the user.
                                                          WEB_Download(my_URL)
                                                      Catch ex As Exception
                                                      End Try
                                                      ' Runs after the Try whether the hit worked or not,
                                                      ' so the counter comes back down.
                                                      Threading.Interlocked.Decrement(GA_Active_Threads)
                                                  End Sub)
            ' A background thread does not keep the process alive when the program exits.
            my_Thread.IsBackground = True
            ' Counted before Start, so the thread's decrement cannot come first.
            Threading.Interlocked.Increment(GA_Active_Threads)
            my_Thread.Start()
        Catch ex As Exception
        End Try
    End Sub

End Module
