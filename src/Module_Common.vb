''' <summary>
''' Holds state and helpers shared across the program: start-up flags, the data folder, a key=value
''' settings file, a log, unique file names, in-memory image loading, a responsive pause and the
''' per-user autostart entry. Init_PRG_Data should run first, because DAT_Path begins every default
''' path for the settings file, the log and the write check. Config_Read, Config_Save and the
''' autostart routines send their failures to Update_LOG, which swallows its own errors, so these
''' calls do not throw to callers. AutoStartup_AddRemove flips the autostart value according to the
''' menu's current check, then calls AutoStartup_Verify so the check shows what the registry holds.
''' </summary>
Module Module_Common

    Public PRG_Loading As Boolean = False                   ' Form_Main_Load is running
    Public PRG_Loaded As Boolean = False                    ' Form_Main_Load has finished
    Public PRG_Exit As Boolean = False                      ' The program is closing
    ''' <summary>
    ''' Timer_SystrayRecreate_Tick raises this count and re-arms its timer only while the count is
    ''' below 2.
    ''' </summary>
    Public ICON_SysTray_Recreate As Integer = 0             ' How often the systray icon was recreated

    Public DAT_Path As String = ""                          ' Data folder (the program's own folder), ending in "\"
    Public DAT_Bundle_Question_Wait As Boolean = False      ' Form_Bundle_Q is open and its opener waits

    Private Const DAT_Autostart_Key As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    '''''''''''''''''''''''''''''''''''
    ' Initialize common program data
    '''''''''''''''''''''''''''''''''''
    Public Sub Init_PRG_Data(my_ExePath As String)
        ' The trailing backslash lets callers append a file name directly, so "C:\Tools\app.exe"
        ' gives "C:\Tools\".
        DAT_Path = IO.Path.GetDirectoryName(my_ExePath) & "\"
        PRG_Title = PRG_Name & " v" & PRG_Version
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' The data is kept beside the program: ensure it can be written
    '''''''''''''''''''''''''''''''''''
    Public Function Admin_Rights_Check() As Boolean
        Try
            ' Writing a file and then deleting it tests write access. Any exception, such as
            ' access denied, shows the message and returns False.
            Dim my_File As String = DAT_Path & "write_check.tmp"
            IO.File.WriteAllText(my_File, PRG_Name)
            IO.File.Delete(my_File)
            Return True
        Catch ex As Exception
            my_MsgBox(PRG_Name & " needs write access to its folder:" & ControlChars.CrLf & DAT_Path & ControlChars.CrLf & ControlChars.CrLf & "Please run it as administrator or move it to another folder.", MessageBoxIcon.Error, False)
            Return False
        End Try
    End Function

    '''''''''''''''''''''''''''''''''''
    ' Read a "key=value" line ("" when missing)
    '''''''''''''''''''''''''''''''''''
    Public Function Config_Read(my_Key As String, my_File As String, my_Unused As Boolean) As String
        If my_File = "" Then my_File = DAT_Path & "Config.ini"
        Try
            If IO.File.Exists(my_File) Then
                For Each my_Line As String In IO.File.ReadAllLines(my_File)
                    ' The match needs the key followed by "=", so key "blink" does not match
                    ' "blinkSeconds=10". The first matching line wins, and the value keeps any
                    ' later "=". A missing file, a missing key or a read error all return "".
                    If my_Line.StartsWith(my_Key & "=") Then Return my_Line.Substring(my_Key.Length + 1)
                Next
            End If
        Catch ex As Exception
            Update_LOG("ERROR [Config_Read] [" & ex.Message & "]", False, "", False)
        End Try
        Return ""
    End Function

    '''''''''''''''''''''''''''''''''''
    ' Replace or add a "key=value" line
    '''''''''''''''''''''''''''''''''''
    Public Sub Config_Save(my_Key As String, my_Value As String, my_File As String, my_Unused As Boolean, my_Unused2 As Boolean)
        If my_File = "" Then my_File = DAT_Path & "Config.ini"
        Try
            Dim my_Lines As New List(Of String)
            If IO.File.Exists(my_File) Then my_Lines.AddRange(IO.File.ReadAllLines(my_File))
            ' Only the first matching line is replaced, and the other lines keep their order. A
            ' new key is appended, and the whole file is rewritten on every save.
            Dim my_Index As Integer = my_Lines.FindIndex(Function(my_Line) my_Line.StartsWith(my_Key & "="))
            If my_Index < 0 Then
                my_Lines.Add(my_Key & "=" & my_Value)
            Else
                my_Lines(my_Index) = my_Key & "=" & my_Value
            End If
            IO.File.WriteAllLines(my_File, my_Lines)
        Catch ex As Exception
            Update_LOG("ERROR [Config_Save] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Append to the log, and tell the user if asked: never throws
    '''''''''''''''''''''''''''''''''''
    Public Sub Update_LOG(my_Text As String, my_Show As Boolean, my_File As String, my_Unused As Boolean)
        Try
            If my_File = "" Then my_File = DAT_Path & "Log.txt"
            IO.File.AppendAllText(my_File, my_Get_Date() & " " & my_Get_Time() & " " & my_Text & ControlChars.CrLf)
        Catch ex As Exception
        End Try
        Try
            ' A failure to show the message box is swallowed too.
            If my_Show Then my_MsgBox(my_Text, MessageBoxIcon.Error, False)
        Catch ex As Exception
        End Try
    End Sub

    Public Function my_MsgBox(my_Text As String, my_Icon As MessageBoxIcon, my_YesNo As Boolean) As DialogResult
        If my_YesNo Then Return MessageBox.Show(my_Text, PRG_Name, MessageBoxButtons.YesNo, my_Icon)
        Return MessageBox.Show(my_Text, PRG_Name, MessageBoxButtons.OK, my_Icon)
    End Function

    '''''''''''''''''''''''''''''''''''
    ' A new file name that sorts after the ones made before
    '''''''''''''''''''''''''''''''''''
    Public Function Get_Unique_Filename(my_Prefix As String, my_Ext As String) As String
        ' The stamp goes down to milliseconds. A second name made in the same millisecond gets
        ' "_001", then "_002", placed before the extension.
        Dim my_Stamp As String = Now.ToString("yyyyMMdd_HHmmss_fff")
        Dim my_File As String = my_Prefix & my_Stamp & "." & my_Ext
        Dim my_Count As Integer = 0
        Do While IO.File.Exists(my_File)
            my_Count += 1
            my_File = my_Prefix & my_Stamp & "_" & my_Count.ToString("000") & "." & my_Ext
        Loop
        Return my_File
    End Function

    Public Sub Hide_Form(my_Form As Form)
        my_Form.Hide()
    End Sub

    Public Sub show_myForm(my_Form As Form, my_Position As String, my_TopMost As Boolean)
        ' "C" centres the form on the primary screen
        If my_Position = "C" Then
            Dim my_Area As Rectangle = Screen.PrimaryScreen.WorkingArea
            ' Integer division centres the form in the working area, and adding its X and Y
            ' respects a taskbar on the top or left. Any other position string leaves the location
            ' unchanged.
            my_Form.Location = New Point(my_Area.X + (my_Area.Width - my_Form.Width) \ 2, my_Area.Y + (my_Area.Height - my_Form.Height) \ 2)
        End If
        my_Form.TopMost = my_TopMost
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Load an image into memory, so the file stays free to be deleted or overwritten
    '''''''''''''''''''''''''''''''''''
    Public Function Read_Image(my_File As String, my_Unused As Boolean) As Image
        ' The image is copied into a new Bitmap before the stream and the decoded image are
        ' disposed, so the result needs neither of them and the file is not held open.
        Using my_Stream As New IO.MemoryStream(IO.File.ReadAllBytes(my_File)), my_Image As Image = Image.FromStream(my_Stream)
            Return New Bitmap(my_Image)
        End Using
    End Function

    '''''''''''''''''''''''''''''''''''
    ' Wait while the window stays responsive
    '''''''''''''''''''''''''''''''''''
    Public Sub my_Pause(my_Seconds As Double)
        Dim my_End As Date = Now.AddSeconds(my_Seconds)
        Do While Now < my_End
            ' DoEvents runs pending window messages, so event handlers can run during the pause.
            ' The 20 ms sleep sets how finely the end time is checked.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Autostart: the PRG_Name value under HKCU\...\Run
    '''''''''''''''''''''''''''''''''''
    Public Sub AutoStartup_Verify(my_MenuItem As ToolStripMenuItem)
        Try
            ' CreateSubKey opens the Run key for writing and creates it if it is absent.
            Using my_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(DAT_Autostart_Key)
                ' The item is checked only when the stored value equals the quoted executable path
                ' exactly. A missing value reads as "" and leaves the item unchecked.
                my_MenuItem.Checked = (my_Key.GetValue(PRG_Name, "") = ControlChars.Quote & Application.ExecutablePath & ControlChars.Quote)
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [AutoStartup_Verify] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Public Sub AutoStartup_AddRemove(my_MenuItem As ToolStripMenuItem)
        Try
            Using my_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(DAT_Autostart_Key)
                If my_MenuItem.Checked Then
                    ' A checked item means the program is registered, so the click removes it.
                    ' Passing False makes DeleteValue skip an absent value without throwing.
                    my_Key.DeleteValue(PRG_Name, False)
                Else
                    my_Key.SetValue(PRG_Name, ControlChars.Quote & Application.ExecutablePath & ControlChars.Quote)
                End If
            End Using
        Catch ex As Exception
            ' Errors here are also shown to the user, because my_Show is True.
            Update_LOG("ERROR [AutoStartup_AddRemove] [" & ex.Message & "]", True, "", False)
        End Try
        ' Reading the key again keeps the check matched to the registry, even after a failed
        ' write.
        AutoStartup_Verify(my_MenuItem)
    End Sub

End Module
