''' <summary>
''' Shows a message that depends on whether this copy has donated, opens the site's donate page in
''' the default handler, and closes when asked.
''' </summary>
Public Class Form_Donate

    Private Sub Form_Donate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = PRG_Title
        ' The title and icon come from the program globals and Form_Main, so this window matches
        ' the main one.
        Me.Icon = Form_Main.Icon

        ' The donate state only comes from Donate_Check
        If PRG_Donate Then
            Label_Donate.Text = "This copy of " & PRG_Name & " has donated: thank you!" & ControlChars.CrLf & ControlChars.CrLf & "Further donations are always welcome."
        Else
            Label_Donate.Text = "This copy of " & PRG_Name & " has not donated yet." & ControlChars.CrLf & ControlChars.CrLf & PRG_Name & " is free: donations are welcome and keep it going."
        End If

    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        Try
            ' The URL is handed to the system's default handler. Any failure is logged instead of
            ' shown, and the form stays open.
            System.Diagnostics.Process.Start(WEB_Site_URL & "donate.html")
        Catch ex As Exception
            Update_LOG("ERROR [Form_Donate.Button_Donate_Click] [" & ex.Message & "]", True, "", False)
        End Try
    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Close()
    End Sub

End Class
