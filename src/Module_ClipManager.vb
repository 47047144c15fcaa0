Option Explicit On
Imports System.Drawing.Imaging

Module Module_ClipManager

    Public CFG_PwdBytes() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

    Public PRG_Name As String = "Free Clipboard Manager"
    Public PRG_Version As String = "4.01"
    Public PRG_Title As String = ""
    Public PRG_Copyright As String = "(C) 2011 / 2016 FennoMex"

    Public PRG_PayPal_Logo As Boolean = False
    Public PRG_Donate_Days As Integer = 1
    Public PRG_Donate_WEBHTML As String = ""
    Public PRG_Sponsor_WEBHTML As String = ""

    Public PRG_Freeware As Boolean = False
    Public PRG_APIKEY As String = ""

    Public PRG_KEY_DataFile As String = "freeclipboardmanager.txt"
    Public PRG_KEY_Version As String = "#freeclipboardmanager.ver:|#"
    Public PRG_KEY_MD5 As String = "#freeclipboardmanager.md5_"
    Public PRG_KEY_UPD_URL As String = "#freeclipboardmanager.upd:|#"
    Public PRG_KEY_UPD_DAT As String = "#freeclipboardmanager.upd.dat:|#"
    Public PRG_KEY_UPD_MD5 As String = "#freeclipboardmanager.upd.md5:|#"
    Public PRG_KEY_UPD_NEW As String = "#freeclipboardmanager.upd.new:|#"

    Public GA_ID As String = "UA-XXXXXXXX-X"
    Public GA_Domain As String = "fennomex.com"
    Public GA_Active_Threads As Integer = 0
    Public GA_Max_Threads As Integer = 20
    Public PRG_KEY_WebName As String = "freeclipboardmanager"

    Public PATH_Clipboard As String = ""
    Public PATH_ClipboardAll As String = ""
    Public PATH_Favorites As String = ""
    Public PATH_Preview As String = ""

    Public DAT_PreviewW As Integer
    Public DAT_PreviewH As Integer

    Public DAT_TimerText As Integer = 500
    Public DAT_TimerImage As Integer = 2000
    Public DAT_TimerClear As Integer
    Public DAT_TimerClear_Init As Integer = 60
    Public DAT_HTML_Format As Boolean
    Public DAT_ClearClipboard As Boolean

    Public DAT_Icons As String = "Icons by Icon Artist One - http://www.icons-one.example"
    Public DAT_Icons_URL As String = "http://www.icons-one.example"
    Public DAT_Icons2 As String = "and Icon Artist Two - http://www.icons-two.example"
    Public DAT_Icons_URL2 As String = "http://www.icons-two.example"
    Public DAT_Icons3 As String = "and Icon Artist Three - http://www.icons-three.example"
    Public DAT_Icons_URL3 As String = "http://www.icons-three.example"
    Public DAT_Icons4 As String = "and Icon Artist Four - http://www.icons-four.example"
    Public DAT_Icons_URL4 As String = "http://www.icons-four.example"

    Public DAT_ConfigCommander As String
    Public DAT_ClipCommander As Boolean
    Public DAT_ClipComm_LSpaces As Boolean
    Public DAT_ClipComm_RSpaces As Boolean
    Public DAT_ClipComm_LCRLF As Boolean
    Public DAT_ClipComm_RCRLF As Boolean
    Public DAT_ClipComm_LTABS As Boolean
    Public DAT_ClipComm_RTABS As Boolean
    Public DAT_ClipComm_TQuotationMarks As Boolean
    Public DAT_ClipComm_TApostrophe As Boolean
    Public DAT_ClipComm_THypen As Boolean
    Public DAT_ClipComm_IndentTabs As Boolean
    Public DAT_ClipComm_IndentSpaces As Boolean
    Public DAT_ClipComm_Replace_CRLF_Spaces As Boolean
    Public DAT_ClipComm_Replace_TABS_Spaces As Boolean
    ''' <summary>
    ''' Cleans clipboard text by applying each enabled rule and repeating full passes until a pass
    ''' changes nothing, so rules can act on what earlier rules exposed. For example, with LSpaces,
    ''' RSpaces and TApostrophe on, " 'x' " loses its outer spaces, then both apostrophes, giving
    ''' "x" in the first pass; the second pass finds nothing and returns "x". Each change either
    ''' shortens the text or turns tabs and line breaks into spaces, and no rule puts those back, so
    ''' the loop ends.
    ''' </summary>
    Public Function Parse_ClipCommander(my_Text As String) As String

        ' Empty text is returned at once, and with the master switch off the text comes back
        ' unchanged whatever the other flags say.
        If my_Text = "" Then Return "" : Exit Function
        If DAT_ClipCommander = False Then Return my_Text : Exit Function

        Dim reloop As Boolean = True
        ' The flag is cleared at the start of every pass and set again by any rule that changed
        ' the text.
        While reloop = True : reloop = False

            ' The VB LTrim and RTrim remove only spaces, so tabs and line breaks are left for
            ' their own rules.
            If DAT_ClipComm_LSpaces = True And my_Text.StartsWith(" ") = True Then ' Left Trim Spaces
                my_Text = LTrim(my_Text) : reloop = True
            End If

            If DAT_ClipComm_RSpaces = True And my_Text.EndsWith(" ") = True Then ' Right Trim Spaces
                my_Text = RTrim(my_Text) : reloop = True
            End If

            ' Only a leading CR starts this rule, and one LF right after it is taken with it, so a
            ' text that opens with a bare LF is not trimmed here.
            If DAT_ClipComm_LCRLF = True And my_Text.StartsWith(vbCr) = True Then ' Left Trim CRLF
                my_Text = Mid(my_Text, 2)
                If my_Text.StartsWith(vbLf) = True Then my_Text = Mid(my_Text, 2)
                reloop = True
            End If

            ' The mirror of the left rule: a trailing LF starts it and one CR just before it goes
            ' too, while a bare trailing CR is kept.
            If DAT_ClipComm_RCRLF = True And my_Text.EndsWith(vbLf) = True Then ' Right Trim CRLF
                my_Text = Left(my_Text, my_Text.Length - 1)
                If my_Text.EndsWith(vbCr) = True Then my_Text = Left(my_Text, my_Text.Length - 1)
                reloop = True
            End If

            If DAT_ClipComm_LTABS = True And my_Text.StartsWith(vbTab) = True Then ' Left Trim Tabs
                my_Text = Mid(my_Text, 2) : reloop = True
            End If

            If DAT_ClipComm_RTABS = True And my_Text.EndsWith(vbTab) = True Then ' Right Trim Tabs
                my_Text = Left(my_Text, my_Text.Length - 1) : reloop = True
            End If

            ' The quote, apostrophe and hyphen rules remove one character per side per pass, and
            ' the loop peels further ones; "--a--" needs two passes before a third confirms no
            ' change.
            If DAT_ClipComm_TQuotationMarks = True And my_Text.StartsWith(ControlChars.Quote) = True Then ' Trim Quotation marks left
                my_Text = Mid(my_Text, 2) : reloop = True
            End If
            If DAT_ClipComm_TQuotationMarks = True And my_Text.EndsWith(ControlChars.Quote) = True Then ' Trim Quotation marks right
                my_Text = Left(my_Text, my_Text.Length - 1) : reloop = True
            End If

            If DAT_ClipComm_TApostrophe = True And my_Text.StartsWith("'") = True Then ' Trim Apostrophe left
                my_Text = Mid(my_Text, 2) : reloop = True
            End If
            If DAT_ClipComm_TApostrophe = True And my_Text.EndsWith("'") = True Then ' Trim Apostrophe right
                my_Text = Left(my_Text, my_Text.Length - 1) : reloop = True
            End If

            If DAT_ClipComm_THypen = True And my_Text.StartsWith("-") = True Then ' Trim Hyphen left
                my_Text = Mid(my_Text, 2) : reloop = True
            End If
            If DAT_ClipComm_THypen = True And my_Text.EndsWith("-") = True Then ' Trim Hyphen right
                my_Text = Left(my_Text, my_Text.Length - 1) : reloop = True
            End If

            ' One pass removes one tab after each CRLF, so deeper indents shrink one level per
            ' pass until none are left.
            If DAT_ClipComm_IndentTabs = True Then ' Remove Indentations Tabs
                If my_Text.Contains(vbCrLf & vbTab) = True Then
                    my_Text = my_Text.Replace(vbCrLf & vbTab, vbCrLf)
                    reloop = True
                End If
            End If
            ' Only indents that follow a CRLF count; spaces at the very start of the text are
            ' handled by LSpaces instead.
            If DAT_ClipComm_IndentSpaces = True Then ' Remove Indentations Spaces
                If my_Text.Contains(vbCrLf & " ") = True Then
                    my_Text = my_Text.Replace(vbCrLf & " ", vbCrLf)
                    reloop = True
                End If
            End If

            ' CRLF pairs are replaced first so each pair becomes one space rather than two; lone
            ' LFs then become spaces, while a lone CR stays.
            If DAT_ClipComm_Replace_CRLF_Spaces = True Then ' Replace CRLF by Spaces
                If my_Text.Contains(vbCrLf) = True Or my_Text.Contains(vbLf) = True Then
                    my_Text = my_Text.Replace(vbCrLf, " ")
                    If my_Text.Contains(vbLf) = True Then my_Text = my_Text.Replace(vbLf, " ")
                    reloop = True
                End If
            End If

            ' Each tab becomes four spaces; if IndentSpaces is on as well, tab indents after a
            ' CRLF are then removed as spaces on the next pass.
            If DAT_ClipComm_Replace_TABS_Spaces = True Then ' Replace Tabs by Spaces
                If my_Text.Contains(vbTab) = True Then
                    my_Text = my_Text.Replace(vbTab, Space(4))
                    reloop = True
                End If
            End If

        End While

        Return my_Text

    End Function

    ''' <summary>
    ''' Loads the cleaning flags that Parse_ClipCommander reads, so it must run before cleaning uses
    ''' new settings. A flag is on only when Config_Read returns exactly "Y" for its key with
    ''' DAT_ConfigCommander as the second argument; any other value, empty included, switches it
    ''' off. The master switch DAT_ClipCommander is not set here.
    ''' </summary>
    Public Sub Read_ClipCommander_INI()

        If Config_Read("LSpaces", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_LSpaces = True Else DAT_ClipComm_LSpaces = False
        If Config_Read("RSpaces", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_RSpaces = True Else DAT_ClipComm_RSpaces = False
        If Config_Read("LCRLF", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_LCRLF = True Else DAT_ClipComm_LCRLF = False
        If Config_Read("RCRLF", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_RCRLF = True Else DAT_ClipComm_RCRLF = False
        If Config_Read("LTABS", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_LTABS = True Else DAT_ClipComm_LTABS = False
        If Config_Read("RTABS", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_RTABS = True Else DAT_ClipComm_RTABS = False
        If Config_Read("TQuotationMarks", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_TQuotationMarks = True Else DAT_ClipComm_TQuotationMarks = False
        If Config_Read("TApostrophe", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_TApostrophe = True Else DAT_ClipComm_TApostrophe = False
        If Config_Read("THypen", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_THypen = True Else DAT_ClipComm_THypen = False
        ' The stored keys for the indent rules carry an extra "R" prefix that the flag names do
        ' not.
        If Config_Read("RIndentTabs", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_IndentTabs = True Else DAT_ClipComm_IndentTabs = False
        If Config_Read("RIndentSpaces", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_IndentSpaces = True Else DAT_ClipComm_IndentSpaces = False
        If Config_Read("Replace_CRLF_Spaces", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_Replace_CRLF_Spaces = True Else DAT_ClipComm_Replace_CRLF_Spaces = False
        If Config_Read("Replace_TABS_Spaces", DAT_ConfigCommander, False) = "Y" Then DAT_ClipComm_Replace_TABS_Spaces = True Else DAT_ClipComm_Replace_TABS_Spaces = False

    End Sub

    ''' <summary>
    ''' Walks the encoders installed on the system and returns the first one whose FormatID matches
    ''' the Guid of the given format, or Nothing when none does, so callers must check for Nothing
    ''' before saving with it.
    ''' </summary>
    Public Function GetImageEncoder(ByVal format As ImageFormat) As ImageCodecInfo

        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length - 1
            If encoders(j).FormatID = format.Guid Then Return encoders(j)
        Next j

        Return Nothing

    End Function

    ''' <summary>
    ''' Closes a full-size image window when its picture is clicked by disposing the picture box's
    ''' parent form; any error during the late-bound call is ignored.
    ''' </summary>
    Private Sub Full_Image_Click(sender As Object, e As MouseEventArgs)
        Try : sender.parent.dispose() : Catch ex As Exception : End Try
    End Sub

    '''''''''''''''''''''''''''''''''''
    ' Show an image at full size: a click on it closes the window
    '''''''''''''''''''''''''''''''''''
    Public Sub ShowFull_Image(my_File As String, my_Title As String, my_Unused As Boolean, my_Unused2 As Boolean)
        ' The form is not kept in any variable; it stays open until the picture click handler
        ' disposes it, and any error while building it is logged instead of raised.
        Try
            Dim my_Form As New Form
            Dim my_Pic As New PictureBox
            ' AutoSize makes the picture box take the image's own size, which is then copied to
            ' the form's client size.
            my_Pic.SizeMode = PictureBoxSizeMode.AutoSize
            my_Pic.Image = Read_Image(my_File, True)
            AddHandler my_Pic.MouseClick, AddressOf Full_Image_Click

            ' Larger than the screen? Scroll it
            my_Form.AutoScroll = True
            my_Form.Controls.Add(my_Pic)
            my_Form.Text = my_Title
            my_Form.Icon = Form_Main.Icon
            ' The working-area cap keeps a large image's window on screen, and AutoScroll then
            ' shows scroll bars for the part that does not fit.
            my_Form.MaximumSize = Screen.PrimaryScreen.WorkingArea.Size
            my_Form.ClientSize = my_Pic.Size
            my_Form.StartPosition = FormStartPosition.CenterScreen
            my_Form.TopMost = True
            my_Form.Show()
        Catch ex As Exception
            Update_LOG("ERROR [ShowFull_Image] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' The default value, midnight of the first day of year one, acts as a marker meaning "use the
    ''' current time"; any other value is formatted as given.
    ''' </summary>
    Public Function my_Get_Time(Optional my_Date As DateTime = #12:00:00 AM#) As String

        If my_Date = #12:00:00 AM# Then my_Date = Now()
        ' Each part is padded to two digits by prefixing "0" and keeping the last two characters,
        ' so 9 hours, 5 minutes and 3 seconds give "09:05:03", while 15 stays "15".
        Return Right("0" & my_Date.Hour, 2) & ":" & Right("0" & my_Date.Minute, 2) & ":" & Right("0" & my_Date.Second, 2)

    End Function

    ''' <summary>
    ''' With no argument this returns today's year, month and day joined by hyphens; with a value it
    ''' returns only that value's month and day joined by a slash, each padded to two digits the
    ''' same way as in my_Get_Time.
    ''' </summary>
    Public Function my_Get_Date(Optional my_NotYearDate As DateTime = #12:00:00 AM#) As String

        If my_NotYearDate = #12:00:00 AM# Then Return Now().Year & "-" & Right("0" & Now().Month, 2) & "-" & Right("0" & Now().Day, 2)
        Return Right("0" & my_NotYearDate.Month, 2) & "/" & Right("0" & my_NotYearDate.Day, 2)

    End Function

End Module
