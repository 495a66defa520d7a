' Declares a Windows Forms dialog's menu items and button, its state flags and stored paths, and a
' Win32 SendMessage import with the WM_SETREDRAW constant. The constructor builds the controls
' through InitializeComponent, and Dispose frees the component container before the base form
' cleans up.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Edit_LibraryFile
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents btnChangeLibrary As System.Windows.Forms.Button
    Friend WithEvents cmnuEdit_Properties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarkers_Edit_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarkers_Edit_Redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEdit_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEdit_Redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuEdit_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMarkers_Edit_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMarkers_Block_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutoInsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarkers_Block_AutoInsert_On As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarkers_Block_AutoInsert_Off As System.Windows.Forms.ToolStripMenuItem

    '------------------------------------------------------------------------------
    '   Variables with Class or Module Scope
    '------------------------------------------------------------------------------
    Private mbDataChanged As Boolean = False
    Private mbIgnoreChange As Boolean = False
    ''' <summary>
    ''' Starts True, while every other flag starts False.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private mbNewLibraryFile As Boolean = False
    Private mbOKClicked As Boolean = False
    Private miRTBCurLength As Integer = 0
    Private miRTBCurStart As Integer = 0
    Private miRTBFirstVisibleLine As Integer = 0
    Private mtFilename As String = ""
    Private mtLibraryPath As String = ""
    Private mtNewListItem As String = ""

    ''' <summary>
    ''' Win32 message id for WM_SETREDRAW; a zero wParam stops a window repainting and a nonzero one
    ''' resumes it.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = 11

    ''' <summary>
    ''' SetLastError lets Marshal.GetLastWin32Error read the failure code after a call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any handler
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if freeing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
