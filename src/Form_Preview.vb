Public Class Form_Preview
    'DEVELOPER NOTES: >> This IS (and MUST BE...for now) A SINGLE FORM IN MEMORY "TOOL WINDOW"...      
    '                    DO NOT CREATE CONTENTS FOR THE TEXTBOX USING FILE LOADS
    '                       INSTEAD, ALWAYS LOAD CONTENT VIA (TEXTBOX_PREVIEW.TEXT = FILE_READ)
    Private Sub Form_Preview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set background color of the form's "background" color
        BackColor = Color.White
        'i made the preview window behave exactly like the editor...
        '               SO, NOW IT HAS THE SAME "ON TOP" PROPERTIES TOO
        TopMost = True
        Form_Main.setWindowTransparency()
        'LOAD LAST SIZE......      
        Dim tmpW As String = Config_Read("previewSizeW", "", False) : Dim tmpH As String = Config_Read("previewSizeH", "", False)
        If tmpW = "" Or tmpH = "" Then
            'FETCHING SIZE DATA FAILED
            Me.Size = New Point(260, 238)
        Else
            Try
                ' ToInt16 throws on non-numeric text or values above 32767, and the catch falls
                ' back to 260x238.
                Me.Size = New Point(Convert.ToInt16(tmpW), Convert.ToInt16(tmpH))
            Catch ex As Exception : Me.Size = New Point(260, 238)
            End Try
        End If
        Me.Refresh() : Application.DoEvents()
        'FIX PREVIEW SIZE TO LAST KNOWN SIZE...
        DAT_PreviewW = Me.Width : DAT_PreviewH = Me.Height
        ' Timer_POS_Tick re-enables Timer_POS on exit, so it has to be switched off straight after
        ' the call to snap the window only once.
        Timer_POS_Tick(Nothing, Nothing) : Timer_POS.Enabled = False 'stop the position timer once it snaps alone with the parent...
        'FIX for 'missing' textbox (image container was placed on TOP of the textbox when hidden...)
        PictureBox_Preview.BackColor = Color.Transparent
        ' Row 18 is just below the 18 px title label.
        PictureBox_Preview.Location = New Point(0, 18)
        PictureBox_Preview.Size = New Point(Me.Width, Me.Height - PictureBox_Preview.Location.Y)
        PictureBox_Preview.Visible = False : LinkLabel_URL.Visible = False : TextBox_Preview.Visible = False
    End Sub
    Private Sub PB_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Close.Click
        'ABORT CLOSING PREVIEW WINDOW...
        Me.Close()
    End Sub
    Sub Timer_POS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_POS.Tick
        Timer_POS.Enabled = False
        'RESPONSIBLE FOR POSITIONING THE PREVIEW WINDOW'S LOCATION...      
        Dim tmpX As Integer = Form_Main.Location.X - Me.Width - 1
        Dim tmpY As Integer = Form_Main.Location.Y
        ' If the window would start left of screen X 0, it goes to the right of the main window
        ' instead, with the same 1 px gap.
        If tmpX < 0 Then tmpX = Form_Main.Location.X + Form_Main.Width + 1
        Me.Location = New Point(tmpX, tmpY) : Timer_POS.Enabled = True
    End Sub
    Private Sub PictureBox_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Preview.Click
        ShowFull_Image(Label_Title.Tag, IO.Path.GetFileName(Label_Title.Tag), False, False)
    End Sub
    Private Sub PB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Save.Click
        Dim my_File As String = Label_Title.Tag
        ' Label_Title.Tag holds the shown item's file path. Without one there is nothing to save.
        If my_File = "" Then Exit Sub
        'ok, attempt to save to FPATH......
        'NO UNDO STUFF HERE, SAVING IS SAVING
        Try
            ' False overwrites the file instead of appending. StreamWriter writes UTF-8 without a
            ' BOM.
            Dim sw As New IO.StreamWriter(my_File, False)
            sw.Write(TextBox_Preview.Text)
            sw.Close()
            ' Right("0" & n, 2) pads to two digits, so 9 becomes "09".
            Label_Title.Text = "Preview - (saved @ " & Microsoft.VisualBasic.Right("0" & Now.Hour, 2) & ":" & Microsoft.VisualBasic.Right("0" & Now.Minute, 2) & ":" & Microsoft.VisualBasic.Right("0" & Now.Second, 2) & ")"
            'if save is from editor; then need to refresh clipboard list (this "handles" the preview window save anyway!!
            Form_Main.Refresh_ClipboardItems()
        Catch ex As Exception
            ' On failure the title and clipboard list stay unchanged.
            Update_LOG("ERROR [preview.txt.Save] [" & ex.Message & "]", True, "", False)
        End Try
    End Sub
    Private Sub TextBox_Preview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Preview.KeyDown
        ' Ctrl+S goes through the same path as the save button.
        If e.Control And e.KeyCode = Keys.S Then PB_Save_Click(Nothing, Nothing)
    End Sub
    Private Sub LinkLabel_URL_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_URL.LinkClicked
        System.Diagnostics.Process.Start(LinkLabel_URL.Text)
    End Sub
    '=========================================================================================
    'CORRECTED THE PREVIEW FORM RESIZE...IT'S A BORDERLESS WINDOW!
    Private Sub PB_Resize_BR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Resize_BR.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Timer_Resize.Enabled = True
    End Sub
    Private Sub PB_Resize_BR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Resize_BR.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        'STOP RESIZE FORM
        Timer_Resize.Enabled = False
        'text -must- start visible
        TextBox_Preview.Select(0, 0) '<<USE THIS TO SET-UP TEXTBOX PROPERTIES (RESIZED...BUT EMPTY TEXTBOX)
        'SAVE NEW SIZE
        DAT_PreviewW = Me.Width : DAT_PreviewH = Me.Height
        ' These are the keys read back on Load.
        Config_Save("previewSizeW", Me.Width, "", False, False) : Config_Save("previewSizeH", Me.Height, "", False, False)
        If PictureBox_Preview.Visible = True Then
            ' MaximumSize holds the image's full size and gives the aspect ratio below, so its
            ' width and height must be nonzero. The box is reset to full size before scaling.
            PictureBox_Preview.Size = PictureBox_Preview.MaximumSize
            ResizePreviewImage()
        End If
        ' The width may have changed, which moves the snapped left-side position.
        Timer_POS_Tick(Nothing, Nothing) : Timer_POS.Enabled = False 'stop the position timer once it snaps alone with the parent...
    End Sub
    Private Sub Timer_Resize_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Resize.Tick
        ' The grip is at the bottom-right, so the size is the cursor's distance from the window's
        ' top-left. The clamp matches MinimumSize of 200x100.
        Dim NewWidth As Integer = Cursor.Position.X - Me.Location.X
        Dim NewHeight As Integer = Cursor.Position.Y - Me.Location.Y
        If NewWidth < 200 Then NewWidth = 200
        If NewHeight < 100 Then NewHeight = 100
        Me.Size = New Point(NewWidth, NewHeight)
    End Sub
    '********************************************************************
    Sub ResizePreviewImage()
        'RESCALES AN IMAGE TO FIT ITS EXPECTED BOUNDARIES....
        Dim maxW As Integer = DAT_PreviewW : Dim maxH As Integer = DAT_PreviewH
        ' Height left below the picture box's top edge, for example 238 - 18 = 220.
        Dim maxPicH As Integer = maxH - PictureBox_Preview.Location.Y
        With PictureBox_Preview
            If .Width > maxW Then
                'width > maxwidth and height needs resizing...
                Dim newW As Integer = maxW
                ' Scale to the width cap, keeping the aspect ratio: 800x600 into maxW 242 gives
                ' newH = Floor(242*600/800) = 181.
                Dim newH As Integer = Math.Floor((newW * .MaximumSize.Height) / .MaximumSize.Width)
                If newH > maxPicH Then
                    'UPDATE INTO HEIGHT
                    newH = maxPicH : newW = Math.Floor((newH * .MaximumSize.Width) / .MaximumSize.Height)
                End If
                .SizeMode = PictureBoxSizeMode.StretchImage
                .Width = newW : .Height = newH
            ' When the image fits both ways, the size and SizeMode stay as they are.
            ElseIf .Height > maxPicH Then
                'IMAGE REQUIRES HEIGHT UPDATES
                Dim newH As Integer = maxPicH
                Dim newW As Integer = Math.Floor((newH * .MaximumSize.Width) / .MaximumSize.Height)
                If newW > maxW Then
                    'UPDATE INTO WIDTH
                    newW = maxW : newH = Math.Floor((newW * .MaximumSize.Height) / .MaximumSize.Width)
                End If
                .SizeMode = PictureBoxSizeMode.StretchImage
                .Width = newW : .Height = newH
            End If
        End With
        'RESIZE FORM ACORDINGLY BABY
        Me.Width = PictureBox_Preview.Width : Me.Height = PictureBox_Preview.Location.Y + PictureBox_Preview.Height
    End Sub
End Class
