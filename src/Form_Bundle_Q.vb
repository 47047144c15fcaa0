''' <summary>
''' Shows a prompt with the program name filled in, brought to the front once on load, that lets the
''' user continue or open Form_Donate.
''' </summary>
Public Class Form_Bundle_Q

    ''' <summary>
    ''' This runs on every close path, including both buttons and the window's close box, so the
    ''' shared wait flag is cleared whichever one is used.
    ''' </summary>
    Private Sub Form_Bundle_Q_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DAT_Bundle_Question_Wait = False
    End Sub

    Private Sub Form_Bundle_Q_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = PRG_Title
        Me.Icon = Form_Main.Icon
        Me.WindowState = FormWindowState.Normal

        Label_Bundle.Text = Label_Bundle.Text.Replace("%PRGNAME%", PRG_Name)

        ' Setting TopMost and letting DoEvents run before clearing it brings the window to the
        ' front without pinning it above other windows.
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False

    End Sub

    Private Sub Button_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Continue.Click
        Close()
    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        Form_Donate.Show()
        Close()
    End Sub

End Class
