Option Strict On
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class Print_Window

#Region "Variables"

    ' internal
    Private miCheckPrint As Integer                     ' index into current rich text box
    Private miPrintEnd As Integer                       ' index after the last character to print
    Private miPrintPage As Integer                      ' number of the page being printed
    Private mtLastSavePath As String = ""          ' rtf/txt save path
    Private mbLoadingForm As Boolean = True             ' prevent recursion when form is first loaded
    Private moPrintSource As New C_Print_Source         ' what to print

    ' set by user
    Private miFormTop As Integer = -1                   ' top of form
    Private miFormLeft As Integer = -1                  ' left of form
    Private miFormHeight As Integer = -1                ' height of form
    Private miFormWidth As Integer = -1                 ' width of form
    Private mbFormMaximized As Boolean = False          ' true if form is maximized

    Friend WithEvents moPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents moPrintSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents moPrintPreviewDialog As System.Windows.Forms.PrintPreviewDialog

    Friend WithEvents moPrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents moSaveFileDialog As System.Windows.Forms.SaveFileDialog

    Private mbAllowMargins As Boolean = True
    Private mbAllowOrientation As Boolean = True
    Private mbAllowPaper As Boolean = True
    Private mbAllowPrinter As Boolean = True
    Private mbAllowPrintToFile As Boolean = True
    Private mbAllowSelection As Boolean = True
    Private mbAllowSomePages As Boolean = True
    Private mtDocumentName As String = "Print Window Document"
    Private mtHelpTopic As String = ""
    Private mbHideSelection As Boolean = False
    Private mbLandscape As Boolean = False
    Private miMarginBottom As Integer = 100
    Private miMarginLeft As Integer = 100
    Private miMarginRight As Integer = 100
    Private miMarginTop As Integer = 100
    Private mbShowHelp As Boolean = False
    Private mbShowNetwork As Boolean = False
    Private mbShowSave As Boolean = True
    Private mtTitleText As String = "Print Window"

#End Region

#Region " Form Code "

    ''' <summary>
    ''' Activated fires each time the window regains focus, so the flag limits loading to the first
    ''' activation. Loading here, after the form is on screen, lets the wait label show while the
    ''' text is filled in.
    ''' </summary>
    Private Sub Print_Window_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' only do once
        If mbLoadingForm = True Then
            ' Without this repaint the wait label would not be drawn before InitializeWindow
            ' blocks the UI thread.
            Me.Refresh()    ' make sure wait label is painted
            InitializeWindow()
            mbLoadingForm = False     ' display has occurred
        End If

    End Sub
    ''' <summary>
    ''' SetWindowPosition runs here, before the first display, so remembered bounds replace the
    ''' designer's CenterScreen start.
    ''' </summary>
    Private Sub Print_Window_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' show/hide save button
        tspSaveButton.Visible = mbShowSave

        ' set window position
        SetWindowPosition()

    End Sub
    Private Sub Print_Window_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The designer sets KeyPreview to True, so these shortcuts reach the form before rtbText
        ' swallows the keys.
        Select Case e.Control
            Case False
                Select Case e.KeyCode
                    Case Keys.F1                    ' display help context
                        If mtHelpTopic.Length > 0 Then DisplayHelp(mtHelpTopic)
                    Case Keys.Escape                ' close window
                        tspCloseButton.PerformClick()
                End Select
            Case True
                Select Case e.KeyCode
                    Case Keys.P    ' print selected items
                        tspPrint.PerformClick()
                    Case Keys.S    ' save selected items
                        tspSaveButton.PerformClick()
                End Select
        End Select

    End Sub
    Private Sub tspSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSetupButton.Click

        With moPrintSetupDialog

            ' display setup window
            If .ShowDialog = DialogResult.OK Then

                ' update default page settings with setup choices
                moPrintDocument.DefaultPageSettings = .PageSettings
                ' Printer settings are copied as well as page settings, so a later Print uses the
                ' printer chosen in page setup.
                moPrintDocument.PrinterSettings = .PrinterSettings

            End If

        End With

    End Sub
    ''' <summary>
    ''' The document name is applied to the print document in this handler and in the print handler.
    ''' </summary>
    Private Sub tspPreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPreviewButton.Click

        ' apply document name
        moPrintDocument.DocumentName = mtDocumentName
        With moPrintPreviewDialog

            ' maximize print preview dialog and then display it
            .WindowState = FormWindowState.Maximized
            .ShowDialog()

        End With

    End Sub
    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click

        ' apply document name
        moPrintDocument.DocumentName = mtDocumentName
        ' display print dialog - if ok then create a new printjob
        If moPrintDialog.ShowDialog = DialogResult.OK Then moPrintDocument.Print()

    End Sub
    Private Sub tspSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSaveButton.Click

        ' A new dialog is made on every click, so settings left from the last save do not carry
        ' over.
        moSaveFileDialog = New SaveFileDialog
        With moSaveFileDialog

            ' set up save file dialog
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Richtext (*.rtf)|*.rtf|Text (*.txt)|*.txt"
            .FilterIndex = 0
            .InitialDirectory = mtLastSavePath
            .OverwritePrompt = True
            .RestoreDirectory = True
            .ShowHelp = False
            .SupportMultiDottedExtensions = True
            .Title = "Save Print Document"
            .ValidateNames = True

            ' display save file dialog - if ok then save file
            If .ShowDialog() = DialogResult.OK Then

                ' save as rtf or txt
                If .FileName.EndsWith(".rtf") = True Then
                    ' The match is case-sensitive: only a lowercase ".rtf" ending saves rich text,
                    ' and any other name is saved as plain text.
                    rtbText.SaveFile(.FileName, RichTextBoxStreamType.RichText)
                Else
                    rtbText.SaveFile(.FileName, RichTextBoxStreamType.PlainText)
                End If

                ' record last save path
                mtLastSavePath = System.IO.Path.GetDirectoryName(.FileName)
            End If

        End With

    End Sub
    Private Sub tspCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCloseButton.Click

        ' close window
        Me.Close()

    End Sub

#End Region

#Region " Text Box Code "

    ''' <summary>
    ''' Marking every key as handled keeps the text read-only while still allowing selection and
    ''' scrolling.
    ''' </summary>
    Private Sub rtbText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbText.KeyDown

        ' do nothing
        e.Handled = True

    End Sub
    Private Sub rtbText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbText.KeyPress

        ' do nothing
        e.Handled = True

    End Sub

#End Region

#Region " Print Code "

    ''' <summary>
    ''' Resetting makes every print job start at the first character, or the selection's, so a
    ''' preview followed by a print does not resume where the preview stopped.
    ''' </summary>
    Private Sub moPrintDocument_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles moPrintDocument.BeginPrint

        ' initialize lines of text remaining on next page
        miCheckPrint = 0
        miPrintEnd = rtbText.TextLength
        miPrintPage = 1
        ' A selection chosen in the print dialog prints the selected text only.
        If moPrintDocument.PrinterSettings.PrintRange = PrintRange.Selection Then
            miCheckPrint = rtbText.SelectionStart
            miPrintEnd = miCheckPrint + rtbText.SelectionLength
        End If

    End Sub
    ''' <summary>
    ''' Print draws characters from miCheckPrint up to miPrintEnd that fit on this page and returns
    ''' the index of the first character not drawn. Example: 5000 characters with 2000 per page gives
    ''' 2000, 4000, 5000, then printing stops.
    ''' </summary>
    Private Sub moPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles moPrintDocument.PrintPage

        With moPrintDocument.PrinterSettings
            ' A page range lays out the pages before its first page with nothing drawn.
            If .PrintRange = PrintRange.SomePages Then
                e.Graphics.SetClip(Rectangle.Empty)
                Do While miPrintPage < .FromPage AndAlso miCheckPrint < miPrintEnd
                    miCheckPrint = rtbText.Print(miCheckPrint, miPrintEnd, e)
                    miPrintPage += 1
                Loop
                e.Graphics.ResetClip()
            End If

            ' check for more pages
            miCheckPrint = rtbText.Print(miCheckPrint, miPrintEnd, e)
            If miCheckPrint < miPrintEnd AndAlso Not (.PrintRange = PrintRange.SomePages AndAlso miPrintPage >= .ToPage) Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
            miPrintPage += 1
        End With

    End Sub

#End Region

#Region "Public Procedures"

    ''' <summary>
    ''' Shows the window modally and returns only after it closes.
    ''' </summary>
    Public Sub Go(ByVal PrintSource As C_Print_Source)

        ' go - modal display
        moPrintSource = PrintSource
        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Shows the window modeless over OwnerForm and returns at once.
    ''' </summary>
    Public Sub GoShow(ByVal PrintSource As C_Print_Source, ByVal OwnerForm As System.Windows.Forms.Form)

        ' go - display
        moPrintSource = PrintSource
        MyBase.Show(OwnerForm)

    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Null or empty input is stored as an empty string, so the getter never returns Nothing.
    ''' </summary>
    Public Property DocumentName() As String
    ' sets/returns text appearing in print que

        Get
            ' return document name
            Return mtDocumentName
        End Get

        Set(ByVal Value As String)
            ' set document name - ensure it is not zero length string
            If Value = Nothing OrElse Value.Length <= 0 Then
                mtDocumentName = ""
            Else
                mtDocumentName = Value
            End If
        End Set

    End Property
    ''' <summary>
    ''' Form position values take effect only if set before the form loads. A value of -1 means "not
    ''' remembered".
    ''' </summary>
    Public WriteOnly Property FormHeight() As Integer
    ' form height

        Set(ByVal Value As Integer)
            miFormHeight = Value
        End Set

    End Property
    Public WriteOnly Property FormLeft() As Integer
    ' left of form

        Set(ByVal Value As Integer)
            miFormLeft = Value
        End Set

    End Property
    Public WriteOnly Property FormMaximized() As Boolean
    ' true if form is maximized

        Set(ByVal Value As Boolean)
            mbFormMaximized = Value
        End Set

    End Property
    Public WriteOnly Property FormTop() As Integer
    ' form top

        Set(ByVal Value As Integer)
            miFormTop = Value
        End Set

    End Property
    Public WriteOnly Property FormWidth() As Integer
    ' width of form

        Set(ByVal Value As Integer)
            miFormWidth = Value
        End Set

    End Property
    Public WriteOnly Property HelpTopic() As String
    ' help topic

        Set(ByVal Value As String)
            mtHelpTopic = Value
        End Set

    End Property
    Public Property HideSelection() As Boolean
    ' true if selected text in the text box is hidden when the form containing the text box loses focus

        Get
            Return mbHideSelection
        End Get

        Set(ByVal Value As Boolean)
            mbHideSelection = Value
        End Set

    End Property
    Public Property ShowSave() As Boolean
    ' true if save button will be displayed

        Get
            ' return show save property
            Return mbShowSave
        End Get

        Set(ByVal Value As Boolean)
            ' set show save button property
            mbShowSave = Value
        End Set

    End Property
    ''' <summary>
    ''' Read only once, when the window is first activated.
    ''' </summary>
    Public Property TitleText() As String
    ' string to use for title of print window

        Get
            ' return title text
            Return mtTitleText
        End Get

        Set(ByVal Value As String)
            ' set title - ensure it is not zero length string
            If Value = Nothing OrElse Value.Length <= 0 Then
                mtTitleText = ""
            Else
                mtTitleText = Value
            End If
        End Set

    End Property
    ''' <summary>
    ''' Writes straight to the text box, so unlike the other options this takes effect at any time.
    ''' </summary>
    Public WriteOnly Property WrapText() As Boolean
    ' true if text wraps to the next line when it reaches the right edge of the control

        Set(ByVal Value As Boolean)
            rtbText.WordWrap = Value
        End Set

    End Property

#End Region

#Region "Public Properties - Print Page Setup"

    ''' <summary>
    ''' The page setup and print dialog options take effect only if set before the window's first
    ''' activation, because InitializeWindow copies them into new dialogs then.
    ''' </summary>
    Public Property AllowMargins() As Boolean
    ' true if margins section is enabled
        Get
            Return mbAllowMargins
        End Get

        Set(ByVal Value As Boolean)
            mbAllowMargins = Value
        End Set

    End Property
    Public Property AllowOrientation() As Boolean
    ' true if orientation section is enabled
        Get
            Return mbAllowOrientation
        End Get

        Set(ByVal Value As Boolean)
            mbAllowOrientation = Value
        End Set

    End Property
    Public Property AllowPaper() As Boolean
    ' true if paper section is enabled
        Get
            Return mbAllowPaper
        End Get

        Set(ByVal Value As Boolean)
            mbAllowPaper = Value
        End Set

    End Property
    Public Property AllowPrinter() As Boolean
    ' true if enable printer button is shown
        Get
            Return mbAllowPrinter
        End Get

        Set(ByVal Value As Boolean)
            mbAllowPrinter = Value
        End Set

    End Property
    ''' <summary>
    ''' Margins are stored in hundredths of an inch, the unit PrintDocument margins use. Example:
    ''' 0.75 is stored as 75 and 30 is clamped to 2200. Top and bottom may go down to -22 inches.
    ''' </summary>
    Public Property BottomMargin() As Single
    ' size of the bottom margin - no more than +/- 22 inches
        Get
            Return CSng(miMarginBottom / 100)
        End Get

        Set(ByVal Value As Single)
            ' margin can not be less than -22(ish) inches nor more than 22(ish) inches
            If Value < -22 Then
                miMarginBottom = CInt(-22 * 100)
            ElseIf Value > +22 Then
                miMarginBottom = CInt(22 * 100)
            Else : miMarginBottom = CInt(Value * 100)
            End If

        End Set

    End Property
    Public Property Landscape() As Boolean
    ' true if printing is in landscape
        Get
            Return mbLandscape
        End Get

        Set(ByVal Value As Boolean)
            mbLandscape = Value
        End Set

    End Property
    ''' <summary>
    ''' Left and right margins are clamped to 0 through 22 inches. Example: -1 is stored as 0.
    ''' </summary>
    Public Property LeftMargin() As Single
    ' size of the left margin - between 0 and 22 inches
        Get
            Return CSng(miMarginLeft / 100)
        End Get

        Set(ByVal Value As Single)
            ' margin can not be less than 0 nor more than 22(ish) inches
            If Value < 0 Then
                miMarginLeft = CInt(0 * 100)
            ElseIf Value > +22 Then
                miMarginLeft = CInt(22 * 100)
            Else : miMarginLeft = CInt(Value * 100)
            End If

        End Set

    End Property
    Public Property RightMargin() As Single
    ' size of the right margin - between 0 and 22 inches
        Get
            Return CSng(miMarginRight / 100)
        End Get

        Set(ByVal Value As Single)
            ' margin can not be less than 0 nor more than 22(ish) inches
            If Value < 0 Then
                miMarginRight = CInt(0 * 100)
            ElseIf Value > +22 Then
                miMarginRight = CInt(22 * 100)
            Else : miMarginRight = CInt(Value * 100)
            End If

        End Set

    End Property
    Public Property TopMargin() As Single
    ' size of the top margin - no more than +/- 22 inches
        Get
            Return CSng(miMarginTop / 100)
        End Get

        Set(ByVal Value As Single)
            ' margin can not be less than -22(ish) inches nor more than 22(ish) inches
            If Value < -22 Then
                miMarginTop = CInt(-22 * 100)
            ElseIf Value > +22 Then
                miMarginTop = CInt(22 * 100)
            Else : miMarginTop = CInt(Value * 100)
            End If

        End Set

    End Property

#End Region

#Region "Public Properties - Print Dialog"

    Public Property AllowPrintToFile() As Boolean
    ' true if print to file option is enabled
        Get
            Return mbAllowPrintToFile
        End Get

        Set(ByVal Value As Boolean)
            mbAllowPrintToFile = Value
        End Set

    End Property
    Public Property AllowSelection() As Boolean
    ' true if selection option is enabled
        Get
            Return mbAllowSelection
        End Get

        Set(ByVal Value As Boolean)
            mbAllowSelection = Value
        End Set

    End Property
    Public Property AllowSomePages() As Boolean
    ' true if page range option is enabled
        Get
            Return mbAllowSomePages
        End Get

        Set(ByVal Value As Boolean)
            mbAllowSomePages = Value
        End Set

    End Property
    Public Property ShowHelp() As Boolean
    ' true if help button is shown
        Get
            Return mbShowHelp
        End Get

        Set(ByVal Value As Boolean)
            mbShowHelp = Value
        End Set

    End Property
    Public Property ShowNetwork() As Boolean
    ' true if network button is shown
        Get
            Return mbShowNetwork
        End Get

        Set(ByVal Value As Boolean)
            mbShowNetwork = Value
        End Set

    End Property

#End Region

#Region " Private Code "

    ''' <summary>
    ''' All three dialogs share one PrintDocument, so page setup changes are seen by preview and
    ''' print alike.
    ''' </summary>
    Private Sub InitializeWindow()
        ' setup print window

        ' initialize printing document, dialogs and preview controls
        moPrintDocument = New PrintDocument
        moPrintSetupDialog = New PageSetupDialog
        moPrintDialog = New PrintDialog
        moPrintPreviewDialog = New PrintPreviewDialog

        With moPrintSetupDialog
            ' set up page setup properties
            .AllowMargins = mbAllowMargins
            .AllowOrientation = mbAllowOrientation
            .AllowPaper = mbAllowPaper
            .AllowPrinter = mbAllowPrinter
            .ShowHelp = mbShowHelp
            .ShowNetwork = mbShowNetwork
            .Document = moPrintDocument
        End With

        ' This must come after .Document is assigned above, because it reaches the page settings
        ' through the dialog's document.
        With moPrintSetupDialog.Document.DefaultPageSettings

            ' set up page setup defaults
            .Margins.Top = Math.Max(0, miMarginTop)
            .Margins.Left = miMarginLeft
            .Margins.Right = miMarginRight
            .Margins.Bottom = Math.Max(0, miMarginBottom)
            .Landscape = mbLandscape

        End With

        With moPrintPreviewDialog

            ' set up preview dialog properties
            .Document = moPrintDocument

        End With

        With moPrintDialog

            ' setup print dialog properties
            .AllowPrintToFile = mbAllowPrintToFile
            .AllowSelection = mbAllowSelection
            .AllowSomePages = mbAllowSomePages
            .UseEXDialog = True
            .ShowHelp = mbShowHelp
            .ShowNetwork = mbShowNetwork
            .Document = moPrintDocument

        End With

        ' title window
        Me.Text = mtTitleText

        ' select text and determine if selection is hidden
        With rtbText
            .HideSelection = mbHideSelection
            .DetectUrls = False
            ' Rich text sources keep their own formatting and live links. Plain control sources
            ' get the source control's font first, then their RTF.
            Select Case moPrintSource.SourceType
                Case C_Print_Source.SrcType.None
                    .Text = ""
                Case C_Print_Source.SrcType.Richtextbox
                    .DetectUrls = True
                    .Rtf = moPrintSource.Text.Rtf
                Case C_Print_Source.SrcType.ExtendedListbox, C_Print_Source.SrcType.Listbox, C_Print_Source.SrcType.Textbox, C_Print_Source.SrcType.Treeview
                    .Font = moPrintSource.ControlFont
                    .Rtf = moPrintSource.Text.Rtf
                ' Any source type not listed shows an empty window rather than failing.
                Case Else
                    .Text = ""
            End Select
        End With

        ' hide wait label
        tspWaitLabel.Visible = False

    End Sub
    Private Sub SetWindowPosition()

        ' -1 means "not remembered". Any remembered value moves the window off the designer's
        ' CenterScreen start, so the Top and Left values below take effect.
        If miFormTop > -1 OrElse miFormLeft > -1 OrElse miFormHeight > -1 OrElse miFormWidth > -1 Then

            ' use remembered form size
            Me.StartPosition = FormStartPosition.WindowsDefaultLocation

            ' remembered top
            If miFormTop > -1 Then Me.Top = miFormTop

            ' remembered left
            If miFormLeft > -1 Then Me.Left = miFormLeft

            ' maximize window - order is important - do after left and top
            Select Case mbFormMaximized
                ' A maximized window ignores the remembered height and width.
                Case True
                    Me.WindowState = FormWindowState.Maximized
                Case Else

                    ' remembered height and width of unmaximized form - do after left and top
                    If miFormHeight > -1 Then Me.Height = miFormHeight
                    If miFormWidth > -1 Then Me.Width = miFormWidth
            End Select

        End If

    End Sub

#End Region

End Class
