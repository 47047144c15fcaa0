Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Clipboard_DeleteAlways As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListView_Favorites As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TSM_Favorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Favorites As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMF_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMF_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMF_Mark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMF_DeleteFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMF_BrowseFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_BrowseFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Preview_Favorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_SaveSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_StartMinimized As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon_ClipRed As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TSM_Restore_Window_Pos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_AutoHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PB_Resize_BR As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_Resize As System.Windows.Forms.Timer
    Friend WithEvents TSM_ClipCommander As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Config_ClipCommander As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer_Clear As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Clipboard_AutoClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Disable_HTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_FullImage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
    Friend WithEvents TSM_Show_Copy_Balloon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_SystrayRecreate As System.Windows.Forms.Timer
    Friend WithEvents TSM_SysTray_Recreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMF_Edit As System.Windows.Forms.ToolStripMenuItem

End Class
