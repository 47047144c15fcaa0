<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ConfigCommander
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CK_RTABS = New System.Windows.Forms.CheckBox
        Me.CK_LTABS = New System.Windows.Forms.CheckBox
        Me.CK_RCRLF = New System.Windows.Forms.CheckBox
        Me.CK_LCRLF = New System.Windows.Forms.CheckBox
        Me.CK_RSpaces = New System.Windows.Forms.CheckBox
        Me.CK_LSpaces = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CK_THypen = New System.Windows.Forms.CheckBox
        Me.CK_TApostrophe = New System.Windows.Forms.CheckBox
        Me.CK_TQM = New System.Windows.Forms.CheckBox
        Me.Button_Save = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CK_IndentSpaces = New System.Windows.Forms.CheckBox
        Me.CK_IndentTabs = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CK_Replace_Tabs_Spaces = New System.Windows.Forms.CheckBox
        Me.CK_Replace_CRLF_Spaces = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CK_RTABS)
        Me.GroupBox1.Controls.Add(Me.CK_LTABS)
        Me.GroupBox1.Controls.Add(Me.CK_RCRLF)
        Me.GroupBox1.Controls.Add(Me.CK_LCRLF)
        Me.GroupBox1.Controls.Add(Me.CK_RSpaces)
        Me.GroupBox1.Controls.Add(Me.CK_LSpaces)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 115)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Trim"
        '
        'CK_RTABS
        '
        Me.CK_RTABS.AutoSize = True
        Me.CK_RTABS.Location = New System.Drawing.Point(216, 42)
        Me.CK_RTABS.Name = "CK_RTABS"
        Me.CK_RTABS.Size = New System.Drawing.Size(140, 17)
        Me.CK_RTABS.TabIndex = 5
        Me.CK_RTABS.Text = "Remove tabs at the end"
        Me.CK_RTABS.UseVisualStyleBackColor = True
        '
        'CK_LTABS
        '
        Me.CK_LTABS.AutoSize = True
        Me.CK_LTABS.Location = New System.Drawing.Point(216, 19)
        Me.CK_LTABS.Name = "CK_LTABS"
        Me.CK_LTABS.Size = New System.Drawing.Size(168, 17)
        Me.CK_LTABS.TabIndex = 4
        Me.CK_LTABS.Text = "Remove tabs at the beginning"
        Me.CK_LTABS.UseVisualStyleBackColor = True
        '
        'CK_RCRLF
        '
        Me.CK_RCRLF.AutoSize = True
        Me.CK_RCRLF.Location = New System.Drawing.Point(11, 88)
        Me.CK_RCRLF.Name = "CK_RCRLF"
        Me.CK_RCRLF.Size = New System.Drawing.Size(139, 17)
        Me.CK_RCRLF.TabIndex = 3
        Me.CK_RCRLF.Text = "Remove cr/lf at the end"
        Me.CK_RCRLF.UseVisualStyleBackColor = True
        '
        'CK_LCRLF
        '
        Me.CK_LCRLF.AutoSize = True
        Me.CK_LCRLF.Location = New System.Drawing.Point(11, 65)
        Me.CK_LCRLF.Name = "CK_LCRLF"
        Me.CK_LCRLF.Size = New System.Drawing.Size(167, 17)
        Me.CK_LCRLF.TabIndex = 2
        Me.CK_LCRLF.Text = "Remove cr/lf at the beginning"
        Me.CK_LCRLF.UseVisualStyleBackColor = True
        '
        'CK_RSpaces
        '
        Me.CK_RSpaces.AutoSize = True
        Me.CK_RSpaces.Location = New System.Drawing.Point(11, 42)
        Me.CK_RSpaces.Name = "CK_RSpaces"
        Me.CK_RSpaces.Size = New System.Drawing.Size(154, 17)
        Me.CK_RSpaces.TabIndex = 1
        Me.CK_RSpaces.Text = "Remove spaces at the end"
        Me.CK_RSpaces.UseVisualStyleBackColor = True
        '
        'CK_LSpaces
        '
        Me.CK_LSpaces.AutoSize = True
        Me.CK_LSpaces.Location = New System.Drawing.Point(11, 19)
        Me.CK_LSpaces.Name = "CK_LSpaces"
        Me.CK_LSpaces.Size = New System.Drawing.Size(182, 17)
        Me.CK_LSpaces.TabIndex = 0
        Me.CK_LSpaces.Text = "Remove spaces at the beginning"
        Me.CK_LSpaces.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CK_THypen)
        Me.GroupBox2.Controls.Add(Me.CK_TApostrophe)
        Me.GroupBox2.Controls.Add(Me.CK_TQM)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 187)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(400, 90)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Remove chars"
        '
        'CK_THypen
        '
        Me.CK_THypen.AutoSize = True
        Me.CK_THypen.Location = New System.Drawing.Point(9, 65)
        Me.CK_THypen.Name = "CK_THypen"
        Me.CK_THypen.Size = New System.Drawing.Size(206, 17)
        Me.CK_THypen.TabIndex = 5
        Me.CK_THypen.Text = "Remove hypen at the beginning / end"
        Me.CK_THypen.UseVisualStyleBackColor = True
        '
        'CK_TApostrophe
        '
        Me.CK_TApostrophe.AutoSize = True
        Me.CK_TApostrophe.Location = New System.Drawing.Point(9, 42)
        Me.CK_TApostrophe.Name = "CK_TApostrophe"
        Me.CK_TApostrophe.Size = New System.Drawing.Size(230, 17)
        Me.CK_TApostrophe.TabIndex = 4
        Me.CK_TApostrophe.Text = "Remove apostrophe at the beginning / end"
        Me.CK_TApostrophe.UseVisualStyleBackColor = True
        '
        'CK_TQM
        '
        Me.CK_TQM.AutoSize = True
        Me.CK_TQM.Location = New System.Drawing.Point(9, 19)
        Me.CK_TQM.Name = "CK_TQM"
        Me.CK_TQM.Size = New System.Drawing.Size(252, 17)
        Me.CK_TQM.TabIndex = 3
        Me.CK_TQM.Text = "Remove quotation marks at the beginning / end"
        Me.CK_TQM.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(73, 339)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 2
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(284, 339)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancel.TabIndex = 3
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CK_IndentSpaces)
        Me.GroupBox3.Controls.Add(Me.CK_IndentTabs)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 133)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400, 46)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Remove indentation"
        '
        'CK_IndentSpaces
        '
        Me.CK_IndentSpaces.AutoSize = True
        Me.CK_IndentSpaces.Location = New System.Drawing.Point(216, 19)
        Me.CK_IndentSpaces.Name = "CK_IndentSpaces"
        Me.CK_IndentSpaces.Size = New System.Drawing.Size(158, 17)
        Me.CK_IndentSpaces.TabIndex = 4
        Me.CK_IndentSpaces.Text = "Remove spaces indentation"
        Me.CK_IndentSpaces.UseVisualStyleBackColor = True
        '
        'CK_IndentTabs
        '
        Me.CK_IndentTabs.AutoSize = True
        Me.CK_IndentTabs.Location = New System.Drawing.Point(9, 19)
        Me.CK_IndentTabs.Name = "CK_IndentTabs"
        Me.CK_IndentTabs.Size = New System.Drawing.Size(144, 17)
        Me.CK_IndentTabs.TabIndex = 3
        Me.CK_IndentTabs.Text = "Remove tabs indentation"
        Me.CK_IndentTabs.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CK_Replace_Tabs_Spaces)
        Me.GroupBox4.Controls.Add(Me.CK_Replace_CRLF_Spaces)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 283)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(400, 46)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Replace chars"
        '
        'CK_Replace_Tabs_Spaces
        '
        Me.CK_Replace_Tabs_Spaces.AutoSize = True
        Me.CK_Replace_Tabs_Spaces.Location = New System.Drawing.Point(216, 19)
        Me.CK_Replace_Tabs_Spaces.Name = "CK_Replace_Tabs_Spaces"
        Me.CK_Replace_Tabs_Spaces.Size = New System.Drawing.Size(157, 17)
        Me.CK_Replace_Tabs_Spaces.TabIndex = 4
        Me.CK_Replace_Tabs_Spaces.Text = "Replace tabs with 4 spaces"
        Me.CK_Replace_Tabs_Spaces.UseVisualStyleBackColor = True
        '
        'CK_Replace_CRLF_Spaces
        '
        Me.CK_Replace_CRLF_Spaces.AutoSize = True
        Me.CK_Replace_CRLF_Spaces.Location = New System.Drawing.Point(9, 19)
        Me.CK_Replace_CRLF_Spaces.Name = "CK_Replace_CRLF_Spaces"
        Me.CK_Replace_CRLF_Spaces.Size = New System.Drawing.Size(142, 17)
        Me.CK_Replace_CRLF_Spaces.TabIndex = 3
        Me.CK_Replace_CRLF_Spaces.Text = "Replace cr/lf with space"
        Me.CK_Replace_CRLF_Spaces.UseVisualStyleBackColor = True
        '
        'Form_ConfigCommander
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(428, 369)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(436, 403)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(436, 403)
        Me.Name = "Form_ConfigCommander"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configure Clipboard Commander"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CK_RSpaces As System.Windows.Forms.CheckBox
    Friend WithEvents CK_LSpaces As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CK_RTABS As System.Windows.Forms.CheckBox
    Friend WithEvents CK_LTABS As System.Windows.Forms.CheckBox
    Friend WithEvents CK_RCRLF As System.Windows.Forms.CheckBox
    Friend WithEvents CK_LCRLF As System.Windows.Forms.CheckBox
    Friend WithEvents CK_THypen As System.Windows.Forms.CheckBox
    Friend WithEvents CK_TApostrophe As System.Windows.Forms.CheckBox
    Friend WithEvents CK_TQM As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CK_IndentSpaces As System.Windows.Forms.CheckBox
    Friend WithEvents CK_IndentTabs As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CK_Replace_Tabs_Spaces As System.Windows.Forms.CheckBox
    Friend WithEvents CK_Replace_CRLF_Spaces As System.Windows.Forms.CheckBox
End Class
