<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run when the form is constructed, before the constructor body. Every
    ''' default below is in place before InitializeComponent creates the controls.
    ''' </summary>
    Private PRV_LastClipText As String                      ' Speichert den Inhalt des letzten Clip's als Text
    Private PRV_LastClipPic As Image                        ' Speichert den Inhalt des letzten Clip's als Image
    Private PRV_LastClipPicSize As Size                     ' Bildgröße der Zwischenablage
    Private PRV_LastClipPicHash As String = ""              ' Speichert den Hash des letzten Bilder-Clip's
    Private PRV_LastClicked As String = ""                  ' Zuletzt ausgewählter Zwischenablage-Item
    ''' <summary>
    ''' Now is evaluated once, at construction, and the field keeps that moment until reassigned.
    ''' </summary>
    Private PRV_LastClickedTimer As Date = Now              ' Letzte Klickzeit -> Für Doppelklick erkennung
    Private PRV_LastColor As Integer = 0                    ' Zähler zum Wechseln der Item Farbe
    Private PRV_ImageFormat As String = ""                  ' Zwischenablage Bildformat
    Private PRV_ImageQuality As Integer = 0                 ' Zwischenablage Bildqualität
    ''' <summary>
    ''' These IDs have no initializer, so both start at 0 until first assigned.
    ''' </summary>
    Private PRV_ClipID As Integer                           ' Speichert die ID des letzten Items in der Zwischenablage
    Private PRV_FavoritesID As Integer                      ' Speichert die ID des letzten Items in den Favoriten
    Private PRV_ClipRecording As Boolean = True             ' Soll der Zwischenablage-Inhalt ausgezeichnet werden?
    Private PRV_Preview As Boolean = True                   ' Soll eine Vorschau angezeigt werden?
    Private PRV_Preview_Favorites As Boolean = True         ' Soll eine Vorschau angezeigt werden? (Favoriten)
    ''' <summary>
    ''' This field has no initializer, so it holds the default Date until first assigned. Any
    ''' interval taken against it before then is huge.
    ''' </summary>
    Private PRV_Doubleclick As Date                         ' Zeitpunk, der die Zeit zwischen zwei Klicks zur Double-Click Erkennung mißt
    Private PRV_BlinkSeconds As Integer = 0                 ' Zähler für die Anzahl der Sekunden seit dem Blink Start
    Private PRV_BlinkCount As Integer = 0                   ' Zähler, wie oft die einzelnen Pics des Systray-Icons gewechselt wurden
    Private PRV_BlinkIcon As Integer = 0                    ' Derzeitiges Icon, das Benutzt wird

    Private FRM_Visible As Boolean = True                   ' Fenster-Sichtbarkeit
    Private FRM_AutoHide As Boolean = False                 ' Kein AutoHide beim Start
    Private FRM_Show_Copy_Balloon As Boolean = True         ' Kopieren Benachrichtigung anzeigen?

    Private PRV_DeltaX As Integer                           ' Relative Mausposition zur oberen, linken Ecke des Fensters (X-Offset)
    Private PRV_DeltaY As Integer                           ' Relative Mausposition zur oberen, linken Ecke des Fensters (Y-Offset)

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are WithEvents fields. Assigning a new instance moves every Handles-clause handler
    ''' from the old object to the new one, and assigning Nothing detaches them. Replace a control
    ''' only by assigning to its field, or its handlers stop firing.
    ''' </summary>
    Friend WithEvents ListView_Clip As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PB_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread. Tick handlers of every timer here
    ''' may touch controls without Invoke, but a slow handler freezes the window while it runs.
    ''' </summary>
    Friend WithEvents Timer_Monitor As System.Windows.Forms.Timer
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon_ClipMan As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIcon_Blank As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer_Blink As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon_Clip As System.Windows.Forms.NotifyIcon
    Friend WithEvents CMS_SysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Clear_Clipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_CkUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Autostart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_Clipboard As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_ClearClipboard2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Browse2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Browse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Clipboard_Daily As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Minimum_Chars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_ImgFormat_PNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_ImgFormat_JPG80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_ImgFormat_JPG90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PB_Pause As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Record As System.Windows.Forms.PictureBox
    Friend WithEvents PB_StartStop As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_WindowStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Transparent0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Transparent25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Transparent50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Transparent75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Mark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Clipboard_Chars As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' InitializeComponent must stay the first statement. Until it runs, every WithEvents control
    ''' field is Nothing, so code placed before it that touches a control throws
    ''' NullReferenceException, and no Handles-clause handler is attached yet.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
