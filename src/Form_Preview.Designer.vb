<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Preview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Preview))
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PB_Close = New System.Windows.Forms.PictureBox
        Me.TextBox_Preview = New System.Windows.Forms.TextBox
        Me.PictureBox_Preview = New System.Windows.Forms.PictureBox
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        Me.PB_Save = New System.Windows.Forms.PictureBox
        Me.LinkLabel_URL = New System.Windows.Forms.LinkLabel
        Me.PB_Resize_BR = New System.Windows.Forms.PictureBox
        Me.Timer_Resize = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Resize_BR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Title.ForeColor = System.Drawing.Color.Black
        Me.Label_Title.Image = CType(resources.GetObject("Label_Title.Image"), System.Drawing.Image)
        Me.Label_Title.Location = New System.Drawing.Point(0, 0)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(242, 18)
        Me.Label_Title.TabIndex = 7
        Me.Label_Title.Text = "Preview"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Close
        '
        Me.PB_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Close.BackColor = System.Drawing.Color.Transparent
        Me.PB_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Close.Image = CType(resources.GetObject("PB_Close.Image"), System.Drawing.Image)
        Me.PB_Close.Location = New System.Drawing.Point(223, 1)
        Me.PB_Close.Name = "PB_Close"
        Me.PB_Close.Size = New System.Drawing.Size(16, 16)
        Me.PB_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Close.TabIndex = 8
        Me.PB_Close.TabStop = False
        '
        'TextBox_Preview
        '
        Me.TextBox_Preview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Preview.Location = New System.Drawing.Point(0, 35)
        Me.TextBox_Preview.Multiline = True
        Me.TextBox_Preview.Name = "TextBox_Preview"
        Me.TextBox_Preview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Preview.Size = New System.Drawing.Size(242, 203)
        Me.TextBox_Preview.TabIndex = 9
        '
        'PictureBox_Preview
        '
        Me.PictureBox_Preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Preview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Preview.Location = New System.Drawing.Point(12, 54)
        Me.PictureBox_Preview.Name = "PictureBox_Preview"
        Me.PictureBox_Preview.Size = New System.Drawing.Size(155, 155)
        Me.PictureBox_Preview.TabIndex = 10
        Me.PictureBox_Preview.TabStop = False
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 50
        '
        'PB_Save
        '
        Me.PB_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Save.BackColor = System.Drawing.Color.Transparent
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Save.Image = CType(resources.GetObject("PB_Save.Image"), System.Drawing.Image)
        Me.PB_Save.Location = New System.Drawing.Point(198, 1)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.Size = New System.Drawing.Size(16, 16)
        Me.PB_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Save.TabIndex = 11
        Me.PB_Save.TabStop = False
        '
        'LinkLabel_URL
        '
        Me.LinkLabel_URL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_URL.BackColor = System.Drawing.Color.White
        Me.LinkLabel_URL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabel_URL.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel_URL.Location = New System.Drawing.Point(0, 18)
        Me.LinkLabel_URL.Name = "LinkLabel_URL"
        Me.LinkLabel_URL.Size = New System.Drawing.Size(242, 17)
        Me.LinkLabel_URL.TabIndex = 12
        Me.LinkLabel_URL.TabStop = True
        Me.LinkLabel_URL.Text = "http://www."
        Me.LinkLabel_URL.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'PB_Resize_BR
        '
        Me.PB_Resize_BR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Resize_BR.BackColor = System.Drawing.Color.Transparent
        Me.PB_Resize_BR.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PB_Resize_BR.Image = CType(resources.GetObject("PB_Resize_BR.Image"), System.Drawing.Image)
        Me.PB_Resize_BR.Location = New System.Drawing.Point(225, 221)
        Me.PB_Resize_BR.Name = "PB_Resize_BR"
        Me.PB_Resize_BR.Size = New System.Drawing.Size(15, 15)
        Me.PB_Resize_BR.TabIndex = 115
        Me.PB_Resize_BR.TabStop = False
        '
        'Timer_Resize
        '
        Me.Timer_Resize.Interval = 25
        '
        'Form_Preview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.ClientSize = New System.Drawing.Size(242, 238)
        Me.Controls.Add(Me.PB_Resize_BR)
        Me.Controls.Add(Me.LinkLabel_URL)
        Me.Controls.Add(Me.PB_Save)
        Me.Controls.Add(Me.PictureBox_Preview)
        Me.Controls.Add(Me.TextBox_Preview)
        Me.Controls.Add(Me.PB_Close)
        Me.Controls.Add(Me.Label_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(200, 100)
        Me.Name = "Form_Preview"
        Me.ShowInTaskbar = False
        Me.Tag = "242; 238"
        Me.Text = "Form_Preview"
        Me.TopMost = True
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Preview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Resize_BR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PB_Close As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_Preview As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox_Preview As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
    Friend WithEvents PB_Save As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel_URL As System.Windows.Forms.LinkLabel
    Friend WithEvents PB_Resize_BR As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_Resize As System.Windows.Forms.Timer
End Class
