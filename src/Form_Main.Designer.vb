Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[04] [HTML] some code"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LawnGreen, Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[03] test... marked", "text text"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gold, Nothing)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[02] http://url"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LightCyan, Nothing)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[02] [image] 1400x960"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("test")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("test")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("test")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[03] test... marked", "text text"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gold, Nothing)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[02] http://url"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LightCyan, Nothing)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"[02] [image] 1400x960"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.LemonChiffon, Nothing)
        Me.ListView_Clip = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.CMS_Clipboard = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Favorites = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Edit = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Mark = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_ClearClipboard2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Browse2 = New System.Windows.Forms.ToolStripMenuItem
        Me.PB_Close = New System.Windows.Forms.PictureBox
        Me.Label_Title = New System.Windows.Forms.Label
        Me.CMS_SysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Clear_Clipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Browse = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_BrowseFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_ClipCommander = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Config_ClipCommander = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Options = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_AutoHide = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Show_Copy_Balloon = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Preview = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Preview_Favorites = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Disable_HTML = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_SaveSingle = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Clipboard_Daily = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Clipboard_DeleteAlways = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Minimum_Chars = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Clipboard_Chars = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Clipboard_AutoClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_ImgFormat_PNG = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_ImgFormat_JPG90 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_ImgFormat_JPG80 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_WindowStyle = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Restore_Window_Pos = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_SysTray_Recreate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Transparent0 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Transparent25 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Transparent50 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Transparent75 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Blink0 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Blink1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Blink2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_StartMinimized = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Autostart = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_CkUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Donate = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_About = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer_Monitor = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon_ClipMan = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIcon_Blank = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer_Blink = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon_Clip = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PB_Pause = New System.Windows.Forms.PictureBox
        Me.PB_Record = New System.Windows.Forms.PictureBox
        Me.PB_StartStop = New System.Windows.Forms.PictureBox
        Me.ListView_Favorites = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.CMS_Favorites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMF_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMF_Edit = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMF_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMF_Mark = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMF_DeleteFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMF_BrowseFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon_ClipRed = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PB_Resize_BR = New System.Windows.Forms.PictureBox
        Me.Timer_Resize = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Clear = New System.Windows.Forms.Timer(Me.components)
        Me.CMS_FullImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_SystrayRecreate = New System.Windows.Forms.Timer(Me.components)
        Me.CMS_Clipboard.SuspendLayout()
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_SysTray.SuspendLayout()
        CType(Me.PB_Pause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Record, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_StartStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Favorites.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PB_Resize_BR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView_Clip
        '
        Me.ListView_Clip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Clip.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListView_Clip.ContextMenuStrip = Me.CMS_Clipboard
        Me.ListView_Clip.FullRowSelect = True
        Me.ListView_Clip.GridLines = True
        Me.ListView_Clip.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4})
        Me.ListView_Clip.Location = New System.Drawing.Point(3, 3)
        Me.ListView_Clip.Name = "ListView_Clip"
        Me.ListView_Clip.Size = New System.Drawing.Size(260, 268)
        Me.ListView_Clip.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListView_Clip.TabIndex = 2
        Me.ListView_Clip.UseCompatibleStateImageBehavior = False
        Me.ListView_Clip.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Clipboard data"
        Me.ColumnHeader2.Width = 236
        '
        'CMS_Clipboard
        '
        Me.CMS_Clipboard.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CMS_Clipboard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Copy, Me.TSM_Favorites, Me.TSM_Edit, Me.TSM_Delete, Me.TSM_Mark, Me.ToolStripSeparator4, Me.TSM_ClearClipboard2, Me.TSM_Browse2})
        Me.CMS_Clipboard.Name = "CMS_Clipboard"
        Me.CMS_Clipboard.Size = New System.Drawing.Size(216, 164)
        '
        'TSM_Copy
        '
        Me.TSM_Copy.Name = "TSM_Copy"
        Me.TSM_Copy.Size = New System.Drawing.Size(215, 22)
        Me.TSM_Copy.Text = "Copy item to clipboard"
        '
        'TSM_Favorites
        '
        Me.TSM_Favorites.Name = "TSM_Favorites"
        Me.TSM_Favorites.Size = New System.Drawing.Size(215, 22)
        Me.TSM_Favorites.Text = "Add item to favorites"
        '
        'TSM_Edit
        '
        Me.TSM_Edit.Name = "TSM_Edit"
        Me.TSM_Edit.Size = New System.Drawing.Size(215, 22)
        Me.TSM_Edit.Text = "Preview / edit item"
        '
        'TSM_Delete
        '
        Me.TSM_Delete.Name = "TSM_Delete"
        Me.TSM_Delete.Size = New System.Drawing.Size(215, 22)
        Me.TSM_Delete.Text = "Delete item"
        '
        'TSM_Mark
        '
        Me.TSM_Mark.Name = "TSM_Mark"
        Me.TSM_Mark.Size = New System.Drawing.Size(215, 22)
        Me.TSM_Mark.Text = "Mark / unmark item"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(212, 6)
        '
        'TSM_ClearClipboard2
        '
        Me.TSM_ClearClipboard2.Name = "TSM_ClearClipboard2"
        Me.TSM_ClearClipboard2.Size = New System.Drawing.Size(215, 22)
        Me.TSM_ClearClipboard2.Text = "Delete all clipboard items"
        '
        'TSM_Browse2
        '
        Me.TSM_Browse2.Name = "TSM_Browse2"
        Me.TSM_Browse2.Size = New System.Drawing.Size(215, 22)
        Me.TSM_Browse2.Text = "Browse clipboard directory"
        '
        'PB_Close
        '
        Me.PB_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Close.BackColor = System.Drawing.Color.Transparent
        Me.PB_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Close.Image = CType(resources.GetObject("PB_Close.Image"), System.Drawing.Image)
        Me.PB_Close.Location = New System.Drawing.Point(241, 1)
        Me.PB_Close.Name = "PB_Close"
        Me.PB_Close.Size = New System.Drawing.Size(16, 16)
        Me.PB_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Close.TabIndex = 5
        Me.PB_Close.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.ContextMenuStrip = Me.CMS_SysTray
        Me.Label_Title.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Title.Image = CType(resources.GetObject("Label_Title.Image"), System.Drawing.Image)
        Me.Label_Title.Location = New System.Drawing.Point(0, 0)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(260, 18)
        Me.Label_Title.TabIndex = 6
        Me.Label_Title.Text = "Free Clipboard Manager"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMS_SysTray
        '
        Me.CMS_SysTray.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CMS_SysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Clear_Clipboard, Me.TSM_Browse, Me.TSM_BrowseFavorites, Me.ToolStripSeparator6, Me.TSM_ClipCommander, Me.TSM_Config_ClipCommander, Me.ToolStripSeparator12, Me.TSM_Options, Me.TSM_WindowStyle, Me.ToolStripSeparator3, Me.TSM_StartMinimized, Me.TSM_Autostart, Me.ToolStripSeparator1, Me.TSM_CkUpdate, Me.ToolStripSeparator2, Me.TSM_Donate, Me.TSM_About, Me.TSM_Exit})
        Me.CMS_SysTray.Name = "CMS_SysTray"
        Me.CMS_SysTray.Size = New System.Drawing.Size(275, 320)
        '
        'TSM_Clear_Clipboard
        '
        Me.TSM_Clear_Clipboard.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Clear_Clipboard.Name = "TSM_Clear_Clipboard"
        Me.TSM_Clear_Clipboard.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Clear_Clipboard.Text = "Delete all clipboard items"
        '
        'TSM_Browse
        '
        Me.TSM_Browse.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Browse.Name = "TSM_Browse"
        Me.TSM_Browse.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Browse.Text = "Browse clipboard directory"
        '
        'TSM_BrowseFavorites
        '
        Me.TSM_BrowseFavorites.Name = "TSM_BrowseFavorites"
        Me.TSM_BrowseFavorites.Size = New System.Drawing.Size(274, 22)
        Me.TSM_BrowseFavorites.Text = "Browse favorites directory"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(271, 6)
        '
        'TSM_ClipCommander
        '
        Me.TSM_ClipCommander.Name = "TSM_ClipCommander"
        Me.TSM_ClipCommander.Size = New System.Drawing.Size(274, 22)
        Me.TSM_ClipCommander.Text = "Enable Clipboard Commander"
        '
        'TSM_Config_ClipCommander
        '
        Me.TSM_Config_ClipCommander.Name = "TSM_Config_ClipCommander"
        Me.TSM_Config_ClipCommander.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Config_ClipCommander.Text = "Configure Clipboard Commander"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(271, 6)
        '
        'TSM_Options
        '
        Me.TSM_Options.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_AutoHide, Me.TSM_Show_Copy_Balloon, Me.ToolStripSeparator13, Me.TSM_Preview, Me.TSM_Preview_Favorites, Me.ToolStripSeparator15, Me.TSM_Disable_HTML, Me.ToolStripSeparator7, Me.TSM_SaveSingle, Me.TSM_Clipboard_Daily, Me.TSM_Clipboard_DeleteAlways, Me.ToolStripSeparator9, Me.TSM_Minimum_Chars, Me.TSM_Clipboard_Chars, Me.ToolStripSeparator14, Me.TSM_Clipboard_AutoClear, Me.ToolStripSeparator5, Me.TSM_ImgFormat_PNG, Me.TSM_ImgFormat_JPG90, Me.TSM_ImgFormat_JPG80})
        Me.TSM_Options.Name = "TSM_Options"
        Me.TSM_Options.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Options.Text = "Options"
        '
        'TSM_AutoHide
        '
        Me.TSM_AutoHide.Name = "TSM_AutoHide"
        Me.TSM_AutoHide.Size = New System.Drawing.Size(350, 22)
        Me.TSM_AutoHide.Text = "Auto hide window after copying an item"
        '
        'TSM_Show_Copy_Balloon
        '
        Me.TSM_Show_Copy_Balloon.Name = "TSM_Show_Copy_Balloon"
        Me.TSM_Show_Copy_Balloon.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Show_Copy_Balloon.Text = "Show systray balloon afer copying an item"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(347, 6)
        '
        'TSM_Preview
        '
        Me.TSM_Preview.BackColor = System.Drawing.SystemColors.Control
        Me.TSM_Preview.ForeColor = System.Drawing.Color.Black
        Me.TSM_Preview.Name = "TSM_Preview"
        Me.TSM_Preview.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Preview.Text = "Disable clipboard preview"
        '
        'TSM_Preview_Favorites
        '
        Me.TSM_Preview_Favorites.Name = "TSM_Preview_Favorites"
        Me.TSM_Preview_Favorites.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Preview_Favorites.Text = "Disable favorites preview"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(347, 6)
        '
        'TSM_Disable_HTML
        '
        Me.TSM_Disable_HTML.Name = "TSM_Disable_HTML"
        Me.TSM_Disable_HTML.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Disable_HTML.Text = "Disable HTML format (save text only in plain format)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator7.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(347, 6)
        '
        'TSM_SaveSingle
        '
        Me.TSM_SaveSingle.Name = "TSM_SaveSingle"
        Me.TSM_SaveSingle.Size = New System.Drawing.Size(350, 22)
        Me.TSM_SaveSingle.Text = "Save copied text also in a single file (ClipData.txt)"
        '
        'TSM_Clipboard_Daily
        '
        Me.TSM_Clipboard_Daily.BackColor = System.Drawing.SystemColors.Control
        Me.TSM_Clipboard_Daily.ForeColor = System.Drawing.Color.Black
        Me.TSM_Clipboard_Daily.Name = "TSM_Clipboard_Daily"
        Me.TSM_Clipboard_Daily.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Clipboard_Daily.Text = "Delete saved clipboard files after 24h"
        '
        'TSM_Clipboard_DeleteAlways
        '
        Me.TSM_Clipboard_DeleteAlways.Name = "TSM_Clipboard_DeleteAlways"
        Me.TSM_Clipboard_DeleteAlways.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Clipboard_DeleteAlways.Text = "Delete saved clipboard files on startup"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(347, 6)
        '
        'TSM_Minimum_Chars
        '
        Me.TSM_Minimum_Chars.BackColor = System.Drawing.SystemColors.Control
        Me.TSM_Minimum_Chars.ForeColor = System.Drawing.Color.Black
        Me.TSM_Minimum_Chars.Name = "TSM_Minimum_Chars"
        Me.TSM_Minimum_Chars.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Minimum_Chars.Text = "Don't save text with less than 20 chars"
        '
        'TSM_Clipboard_Chars
        '
        Me.TSM_Clipboard_Chars.Name = "TSM_Clipboard_Chars"
        Me.TSM_Clipboard_Chars.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Clipboard_Chars.Text = "Don't list text with less than 20 chars in clipboard"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(347, 6)
        '
        'TSM_Clipboard_AutoClear
        '
        Me.TSM_Clipboard_AutoClear.Name = "TSM_Clipboard_AutoClear"
        Me.TSM_Clipboard_AutoClear.Size = New System.Drawing.Size(350, 22)
        Me.TSM_Clipboard_AutoClear.Text = "Clear copied clipboard item after 60 seconds"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(347, 6)
        '
        'TSM_ImgFormat_PNG
        '
        Me.TSM_ImgFormat_PNG.BackColor = System.Drawing.SystemColors.Control
        Me.TSM_ImgFormat_PNG.ForeColor = System.Drawing.Color.Black
        Me.TSM_ImgFormat_PNG.Name = "TSM_ImgFormat_PNG"
        Me.TSM_ImgFormat_PNG.Size = New System.Drawing.Size(350, 22)
        Me.TSM_ImgFormat_PNG.Tag = "PNG"
        Me.TSM_ImgFormat_PNG.Text = "Save images in PNG format (max quality)"
        '
        'TSM_ImgFormat_JPG90
        '
        Me.TSM_ImgFormat_JPG90.BackColor = System.Drawing.SystemColors.Control
        Me.TSM_ImgFormat_JPG90.ForeColor = System.Drawing.Color.Black
        Me.TSM_ImgFormat_JPG90.Name = "TSM_ImgFormat_JPG90"
        Me.TSM_ImgFormat_JPG90.Size = New System.Drawing.Size(350, 22)
        Me.TSM_ImgFormat_JPG90.Tag = "JPG90"
        Me.TSM_ImgFormat_JPG90.Text = "Save images in JPG format (90% quality)"
        '
        'TSM_ImgFormat_JPG80
        '
        Me.TSM_ImgFormat_JPG80.BackColor = System.Drawing.SystemColors.Control
        Me.TSM_ImgFormat_JPG80.ForeColor = System.Drawing.Color.Black
        Me.TSM_ImgFormat_JPG80.Name = "TSM_ImgFormat_JPG80"
        Me.TSM_ImgFormat_JPG80.Size = New System.Drawing.Size(350, 22)
        Me.TSM_ImgFormat_JPG80.Tag = "JPG80"
        Me.TSM_ImgFormat_JPG80.Text = "Save images in JPG format (80% quality)"
        '
        'TSM_WindowStyle
        '
        Me.TSM_WindowStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_WindowStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Restore_Window_Pos, Me.TSM_SysTray_Recreate, Me.ToolStripSeparator11, Me.TSM_Transparent0, Me.TSM_Transparent25, Me.TSM_Transparent50, Me.TSM_Transparent75, Me.ToolStripSeparator8, Me.ToolStripMenuItem1, Me.TSM_Blink0, Me.TSM_Blink1, Me.TSM_Blink2})
        Me.TSM_WindowStyle.Name = "TSM_WindowStyle"
        Me.TSM_WindowStyle.Size = New System.Drawing.Size(274, 22)
        Me.TSM_WindowStyle.Text = "Window position, style && blink option"
        '
        'TSM_Restore_Window_Pos
        '
        Me.TSM_Restore_Window_Pos.Name = "TSM_Restore_Window_Pos"
        Me.TSM_Restore_Window_Pos.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Restore_Window_Pos.Text = "Restore window position"
        '
        'TSM_SysTray_Recreate
        '
        Me.TSM_SysTray_Recreate.Name = "TSM_SysTray_Recreate"
        Me.TSM_SysTray_Recreate.Size = New System.Drawing.Size(272, 22)
        Me.TSM_SysTray_Recreate.Text = "Recreate systray icon after 30 seconds"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(269, 6)
        '
        'TSM_Transparent0
        '
        Me.TSM_Transparent0.Name = "TSM_Transparent0"
        Me.TSM_Transparent0.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Transparent0.Tag = "100"
        Me.TSM_Transparent0.Text = "Normal window"
        '
        'TSM_Transparent25
        '
        Me.TSM_Transparent25.Name = "TSM_Transparent25"
        Me.TSM_Transparent25.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Transparent25.Tag = "75"
        Me.TSM_Transparent25.Text = "Transparent window (25%)"
        '
        'TSM_Transparent50
        '
        Me.TSM_Transparent50.Name = "TSM_Transparent50"
        Me.TSM_Transparent50.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Transparent50.Tag = "50"
        Me.TSM_Transparent50.Text = "Transparent window (50%)"
        '
        'TSM_Transparent75
        '
        Me.TSM_Transparent75.Name = "TSM_Transparent75"
        Me.TSM_Transparent75.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Transparent75.Tag = "25"
        Me.TSM_Transparent75.Text = "Transparent window (75%)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(269, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem1.Text = "When capturing clipboard:"
        '
        'TSM_Blink0
        '
        Me.TSM_Blink0.Name = "TSM_Blink0"
        Me.TSM_Blink0.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Blink0.Tag = "0"
        Me.TSM_Blink0.Text = "     don't blink icon"
        '
        'TSM_Blink1
        '
        Me.TSM_Blink1.Name = "TSM_Blink1"
        Me.TSM_Blink1.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Blink1.Tag = "5"
        Me.TSM_Blink1.Text = "     blink icon for 5 seconds"
        '
        'TSM_Blink2
        '
        Me.TSM_Blink2.Name = "TSM_Blink2"
        Me.TSM_Blink2.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Blink2.Tag = "10"
        Me.TSM_Blink2.Text = "     blink icon for 10 seconds"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(271, 6)
        '
        'TSM_StartMinimized
        '
        Me.TSM_StartMinimized.Name = "TSM_StartMinimized"
        Me.TSM_StartMinimized.Size = New System.Drawing.Size(274, 22)
        Me.TSM_StartMinimized.Text = "Start minimized to systray"
        '
        'TSM_Autostart
        '
        Me.TSM_Autostart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Autostart.Name = "TSM_Autostart"
        Me.TSM_Autostart.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Autostart.Text = "Autostart with Windows"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(271, 6)
        '
        'TSM_CkUpdate
        '
        Me.TSM_CkUpdate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_CkUpdate.Name = "TSM_CkUpdate"
        Me.TSM_CkUpdate.Size = New System.Drawing.Size(274, 22)
        Me.TSM_CkUpdate.Text = "Check for new version"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(271, 6)
        '
        'TSM_Donate
        '
        Me.TSM_Donate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Donate.Name = "TSM_Donate"
        Me.TSM_Donate.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Donate.Text = "Donate and register"
        '
        'TSM_About
        '
        Me.TSM_About.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_About.Name = "TSM_About"
        Me.TSM_About.Size = New System.Drawing.Size(274, 22)
        Me.TSM_About.Text = "About"
        '
        'TSM_Exit
        '
        Me.TSM_Exit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Exit.Name = "TSM_Exit"
        Me.TSM_Exit.Size = New System.Drawing.Size(274, 22)
        Me.TSM_Exit.Text = "Exit"
        '
        'Timer_Monitor
        '
        Me.Timer_Monitor.Interval = 500
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 50
        '
        'NotifyIcon_ClipMan
        '
        Me.NotifyIcon_ClipMan.ContextMenuStrip = Me.CMS_SysTray
        Me.NotifyIcon_ClipMan.Text = "Free Clipboard Manager"
        Me.NotifyIcon_ClipMan.Visible = True
        '
        'NotifyIcon_Blank
        '
        Me.NotifyIcon_Blank.Icon = CType(resources.GetObject("NotifyIcon_Blank.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_Blank.Text = "Free Clipboard Manager"
        '
        'Timer_Blink
        '
        Me.Timer_Blink.Interval = 500
        '
        'NotifyIcon_Clip
        '
        Me.NotifyIcon_Clip.Icon = CType(resources.GetObject("NotifyIcon_Clip.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_Clip.Text = "Free Clipboard Manager"
        '
        'PB_Pause
        '
        Me.PB_Pause.BackColor = System.Drawing.Color.Transparent
        Me.PB_Pause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Pause.Image = CType(resources.GetObject("PB_Pause.Image"), System.Drawing.Image)
        Me.PB_Pause.Location = New System.Drawing.Point(89, 1)
        Me.PB_Pause.Name = "PB_Pause"
        Me.PB_Pause.Size = New System.Drawing.Size(16, 16)
        Me.PB_Pause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Pause.TabIndex = 108
        Me.PB_Pause.TabStop = False
        Me.PB_Pause.Visible = False
        '
        'PB_Record
        '
        Me.PB_Record.BackColor = System.Drawing.Color.Transparent
        Me.PB_Record.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Record.Image = CType(resources.GetObject("PB_Record.Image"), System.Drawing.Image)
        Me.PB_Record.Location = New System.Drawing.Point(111, 1)
        Me.PB_Record.Name = "PB_Record"
        Me.PB_Record.Size = New System.Drawing.Size(16, 16)
        Me.PB_Record.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Record.TabIndex = 109
        Me.PB_Record.TabStop = False
        Me.PB_Record.Visible = False
        '
        'PB_StartStop
        '
        Me.PB_StartStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_StartStop.BackColor = System.Drawing.Color.Red
        Me.PB_StartStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_StartStop.Location = New System.Drawing.Point(219, 1)
        Me.PB_StartStop.Name = "PB_StartStop"
        Me.PB_StartStop.Size = New System.Drawing.Size(16, 16)
        Me.PB_StartStop.TabIndex = 110
        Me.PB_StartStop.TabStop = False
        '
        'ListView_Favorites
        '
        Me.ListView_Favorites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Favorites.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_Favorites.ContextMenuStrip = Me.CMS_Favorites
        Me.ListView_Favorites.FullRowSelect = True
        Me.ListView_Favorites.GridLines = True
        Me.ListView_Favorites.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10})
        Me.ListView_Favorites.Location = New System.Drawing.Point(3, 277)
        Me.ListView_Favorites.Name = "ListView_Favorites"
        Me.ListView_Favorites.Size = New System.Drawing.Size(260, 177)
        Me.ListView_Favorites.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListView_Favorites.TabIndex = 111
        Me.ListView_Favorites.UseCompatibleStateImageBehavior = False
        Me.ListView_Favorites.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Favorites"
        Me.ColumnHeader1.Width = 236
        '
        'CMS_Favorites
        '
        Me.CMS_Favorites.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CMS_Favorites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMF_Copy, Me.TSMF_Edit, Me.TSMF_Delete, Me.TSMF_Mark, Me.ToolStripSeparator10, Me.TSMF_DeleteFavorites, Me.TSMF_BrowseFavorites})
        Me.CMS_Favorites.Name = "CMS_Clipboard"
        Me.CMS_Favorites.Size = New System.Drawing.Size(211, 142)
        '
        'TSMF_Copy
        '
        Me.TSMF_Copy.Name = "TSMF_Copy"
        Me.TSMF_Copy.Size = New System.Drawing.Size(210, 22)
        Me.TSMF_Copy.Text = "Copy item to clipboard"
        '
        'TSMF_Edit
        '
        Me.TSMF_Edit.Name = "TSMF_Edit"
        Me.TSMF_Edit.Size = New System.Drawing.Size(210, 22)
        Me.TSMF_Edit.Text = "Preview / edit item"
        '
        'TSMF_Delete
        '
        Me.TSMF_Delete.Name = "TSMF_Delete"
        Me.TSMF_Delete.Size = New System.Drawing.Size(210, 22)
        Me.TSMF_Delete.Text = "Delete item"
        '
        'TSMF_Mark
        '
        Me.TSMF_Mark.Name = "TSMF_Mark"
        Me.TSMF_Mark.Size = New System.Drawing.Size(210, 22)
        Me.TSMF_Mark.Text = "Mark / unmark item"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(207, 6)
        '
        'TSMF_DeleteFavorites
        '
        Me.TSMF_DeleteFavorites.Name = "TSMF_DeleteFavorites"
        Me.TSMF_DeleteFavorites.Size = New System.Drawing.Size(210, 22)
        Me.TSMF_DeleteFavorites.Text = "Delete all favorites items"
        '
        'TSMF_BrowseFavorites
        '
        Me.TSMF_BrowseFavorites.Name = "TSMF_BrowseFavorites"
        Me.TSMF_BrowseFavorites.Size = New System.Drawing.Size(210, 22)
        Me.TSMF_BrowseFavorites.Text = "Browse favorites directory"
        '
        'NotifyIcon_ClipRed
        '
        Me.NotifyIcon_ClipRed.Icon = CType(resources.GetObject("NotifyIcon_ClipRed.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_ClipRed.Text = "Free Clipboard Manager"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ListView_Clip, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ListView_Favorites, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(-3, 16)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(266, 457)
        Me.TableLayoutPanel1.TabIndex = 112
        '
        'PB_Resize_BR
        '
        Me.PB_Resize_BR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Resize_BR.BackColor = System.Drawing.Color.Transparent
        Me.PB_Resize_BR.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PB_Resize_BR.Image = CType(resources.GetObject("PB_Resize_BR.Image"), System.Drawing.Image)
        Me.PB_Resize_BR.Location = New System.Drawing.Point(242, 453)
        Me.PB_Resize_BR.Name = "PB_Resize_BR"
        Me.PB_Resize_BR.Size = New System.Drawing.Size(15, 15)
        Me.PB_Resize_BR.TabIndex = 114
        Me.PB_Resize_BR.TabStop = False
        '
        'Timer_Resize
        '
        Me.Timer_Resize.Interval = 25
        '
        'Timer_Clear
        '
        Me.Timer_Clear.Interval = 1000
        '
        'CMS_FullImage
        '
        Me.CMS_FullImage.Name = "CMS_FullImage"
        Me.CMS_FullImage.Size = New System.Drawing.Size(61, 4)
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Timer_SystrayRecreate
        '
        Me.Timer_SystrayRecreate.Interval = 30000
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.ClientSize = New System.Drawing.Size(260, 472)
        Me.Controls.Add(Me.PB_Resize_BR)
        Me.Controls.Add(Me.PB_StartStop)
        Me.Controls.Add(Me.PB_Record)
        Me.Controls.Add(Me.PB_Pause)
        Me.Controls.Add(Me.PB_Close)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(260, 238)
        Me.Name = "Form_Main"
        Me.ShowInTaskbar = False
        Me.Text = "Free Clipboard Manager"
        Me.CMS_Clipboard.ResumeLayout(False)
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_SysTray.ResumeLayout(False)
        CType(Me.PB_Pause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Record, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_StartStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Favorites.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PB_Resize_BR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
