' Holds part of the main MDI form: text constants, two user32 imports for bringing a window back,
' the form's state fields, its constructor and its disposal. The constructor calls
' InitializeComponent before anything else, and Dispose releases the designer component container
' before the base form cleans up.
Imports System.ComponentModel
Imports System.Drawing.Printing

Imports Microsoft.Win32

Imports belnezaDTHistory
Imports belnezaDTLibraryFile
Imports belneza_2LibraryFilesBeingMaintained

Imports belneza
Imports belneza.Interfaces
Imports belneza.RichTextBoxStrings
Imports belneza.Strings
Imports belneza.TimeDate
Imports belneza.PrintDocumentForm
Imports belneza.PrintDocumentFormData


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " Constants "
   Private Const strMINIMIZE As String = "Minimize"
   Private Const strEDIT_NOTE_PAD As String = "Edit Note Pad"
   Private Const strEDIT_OVERVIEW As String = "Edit Overview"
   Private Const strHISTORY_DELETE As String = "History Delete"
   Private Const strRESTORE As String = "Restore"
#End Region

#Region " Declarations "
   ''' <summary>
   ''' OpenIcon restores a minimized window from its handle, and SetForegroundWindow then brings it
   ''' to the front; both return nonzero on success.
   ''' </summary>
   Public Declare Function OpenIcon Lib "user32" ( _
         ByVal hwnd As IntPtr) As Integer

   Public Declare Function SetForegroundWindow Lib "user32" ( _
         ByVal hwnd As IntPtr) As Integer

   Private mbIgnoreClick As Boolean = False
   Private mbNoIndent As Boolean = False
   Private mbLeadingCrLf As Boolean = True
   Private mbLoadingForm As Boolean = True
   Private mbShowingLibView As Boolean = False

   Private mbStartingWithLibView As Boolean = False

   Private meMyWindowState As FormWindowState = FormWindowState.Normal

   Private miCaptionLength As Integer = 20
   Private miListviewIndex As Integer = -1
   Private miListviewWidth As Integer = 0

   Private moHistory As BLL_History = Nothing
   Private moHistoryRepeat As C_History_Responses = Nothing
   Private moLibraryFile As C_Library_File = Nothing
   Private moLibView As F_LibView = Nothing

   Private mtCaption As String = ""
   ''' <summary>
   ''' Field initializers run in declaration order, so miCaptionLength is already 20 here and this
   ''' gives 20 spaces; declared above it, the length would still be 0 and the result a single
   ''' space.
   ''' </summary>
   Private mtCaptionIndent As String = " ".PadRight(miCaptionLength)
   Private mtLastSavePath As String = ""
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, not during finalization, and only
        ' if the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    Friend WithEvents mnuFile_RepeatToFile As ToolStripMenuItem
    Friend WithEvents mnuTools_FilterWizard As ToolStripMenuItem
    Friend WithEvents mnuTools_BuildTreeList As ToolStripMenuItem

End Class
