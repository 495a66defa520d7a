Imports System.Windows.Forms

Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nicSysTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmnuSysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuSysTray_Restore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSysTray_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSysTray_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_SystemTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgSysTray As System.Windows.Forms.ImageList
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_UserGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlLibrary As System.Windows.Forms.Panel
    Friend WithEvents pnlNavigation As System.Windows.Forms.Panel
    Friend WithEvents splVertical As System.Windows.Forms.Splitter
    Friend WithEvents txtLocalPath As System.Windows.Forms.TextBox
    Friend WithEvents pnlFile As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpgNotePad As System.Windows.Forms.TabPage
    Friend WithEvents rtbNotePad As System.Windows.Forms.RichTextBox
    Friend WithEvents tspTreeBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tspHideLibraryFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFile_Display As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Repeat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspDesktopBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tspShowLibraryFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuNavPanel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuNavPanel_Display As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuNavPanel_Repeat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuNavPanel_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuNavPanel_RefreshLibraryFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnNavPanel_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTools_Clipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Clipboard_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Clipboard_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTools_QuicBoard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_QuicBoard_PasteFromClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_QuicBoard_CopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_QuicBoard_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_QuicBoard_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_QuicBoard_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblLibrary As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lvwFiles As System.Windows.Forms.ListView
    Friend WithEvents chdrFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNotePad As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrReminder As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrPPCL As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuFile_NewLibraryFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_LibView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuView_Library As System.Windows.Forms.ToolStripMenuItem
End Class
