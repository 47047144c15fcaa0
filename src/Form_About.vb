Public Class Form_About

    Private Sub Form_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = Form_Main.Icon

        Me.Text = " " & PRG_Name & " - About"

        Me.Label_Title.Text = PRG_Name & " v" & PRG_Version
        Me.Label_C.Text = PRG_Copyright & " - " & WEB_Site_URL

        ' Each credit label pairs by number with a DAT_Icons_URL constant in the click handlers
        ' below, so adding or reordering credits means changing both places.
        Me.Label_Icons.Text = DAT_Icons
        Me.Label_Icons2.Text = DAT_Icons2
        Me.Label_Icons3.Text = DAT_Icons3
        Me.Label_Icons4.Text = DAT_Icons4

    End Sub

    Private Sub Label_C_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_C.Click
        System.Diagnostics.Process.Start(WEB_Site_URL)
    End Sub

    Private Sub Label_Icons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Icons.Click
        System.Diagnostics.Process.Start(DAT_Icons_URL)
    End Sub

    Private Sub Label_Icons2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Icons2.Click
        System.Diagnostics.Process.Start(DAT_Icons_URL2)
    End Sub

    Private Sub Label_Icons3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Icons3.Click
        System.Diagnostics.Process.Start(DAT_Icons_URL3)
    End Sub

    Private Sub Label_Icons4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Icons4.Click
        System.Diagnostics.Process.Start(DAT_Icons_URL4)
    End Sub

End Class
