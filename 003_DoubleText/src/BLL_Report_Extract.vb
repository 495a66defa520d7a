Option Explicit On
Option Infer Off
Option Strict On

Imports Microsoft.VisualBasic
Imports System.IO
Imports tgs_folders_and_files
Imports tgs_stringbuilder
Imports tgs_arrays

Public Class BLL_Report_Extract

	Private mbIncludeCaptions As Boolean = False
	Private mtFilterPath As String = ""
	Private mtNodeKeys() As String = {}
	Private mtOneTimeParents() As String = {}
	Private mtReportPath As String = ""
	Private mtTreeRows() As String = {}
	Private miHighestNodeLevel As Integer = 0
	Private miSeq As Integer = 0
	Private moFilterFile As C_Filter_File

	Private Sub BuildTreelistItem(ByVal FilterRow As Integer, ByVal NodeText As String)
		Dim oArrays As C_Arrays
		Dim oSB As New C_StringBuilder
		Dim oTreelistRecord As C_TreeList_Record
		Dim tlr As String
		Dim i, s As Integer

		'  Create any missing parent nodes
		'  ===============================
		s = moFilterFile.RowNodeLevel(FilterRow)
		oArrays = New C_Arrays
		' Every empty key from the root down to this level gets a numbered filler key, so a
		' child always has a parent key even when the report skipped a level. Each filler uses
		' up one sequence number, and each one above level s gets a "Filler Node" row, parents first.
		' The filler at level s is then replaced below.
		For i = 0 To s
			If mtNodeKeys(i).Length <= 0 Then
				miSeq += 1
				With oSB
					.Clear()
					.AppendString(miSeq.ToString)
					.AppendString("_")
					.AppendString("Filler Node")
					mtNodeKeys(i) = .FullText
				End With
				If i < s Then
					oTreelistRecord = New C_TreeList_Record
					With oTreelistRecord
						.NodeKey = mtNodeKeys(i)
						.NodeText = "Filler Node"
						If i = 0 Then
							oArrays.AddStringToArray(mtTreeRows, .ParentNode)
						Else
							.ParentNodeKey = mtNodeKeys(i - 1)
							oArrays.AddStringToArray(mtTreeRows, .ChildNode)
						End If
					End With
				End If
			End If
		Next

		' Keys are "sequence_text", which keeps them unique when texts repeat. With miSeq at 7
		' and text "Total", the key is "8_Total".
		miSeq += 1
		tlr = ""
		With oSB
			.Clear()
			.AppendString(miSeq.ToString)
			.AppendString("_")
			.AppendString(NodeText)
			tlr = .FullText
		End With

		oSB = Nothing

		oTreelistRecord = New C_TreeList_Record

		Select Case s
			Case 0
				With oTreelistRecord
					.NodeKey = tlr
					.NodeText = NodeText
					'  Parents are always added in sequence order
					'  ==========================================
					oArrays.AddStringToArray(mtTreeRows, .ParentNode)
				End With

				'  Update NodeKeys table
				'  =====================
				For i = 0 To mtNodeKeys.GetUpperBound(0)
					' A new root makes all deeper keys stale, so they are cleared and the next
					' deeper row gets fresh fillers.
					Select Case i
						Case 0
							mtNodeKeys(i) = tlr
						Case Else
							mtNodeKeys(i) = ""
					End Select
				Next
			Case Else
				With oTreelistRecord
					' Level s always has a level s - 1 here, and the filler loop has already
					' made sure it holds a key.
					.ParentNodeKey = mtNodeKeys(s - 1)
					.NodeKey = tlr
					.NodeText = NodeText
					oArrays.AddStringToArray(mtTreeRows, .ChildNode)
				End With

				'  Update NodeKeys table
				'  =====================
				For i = 0 To mtNodeKeys.GetUpperBound(0)
					Select Case i
						Case CInt(s)
							mtNodeKeys(i) = tlr
						' Keys at levels above s are kept so later siblings find the same
						' parents. Deeper keys are cleared.
						Case Is > s
							mtNodeKeys(i) = ""
					End Select
				Next
		End Select
	End Sub

	Private Function ExtractionOK() As Boolean
		Dim oFileChecker As C_FileExists
		Dim oInFile As StreamReader
		Dim i As Integer
		Dim nl As String
		Dim oEx As Exception

		oFileChecker = New C_FileExists(mtReportPath)
		With oFileChecker
			If Not .FileExists OrElse Not .FileAvailable() Then
				DisplayError("Report file " & mtReportPath & " not found or is not available",
							 "Error", False)
				Return False
			End If

			.FilePath = mtFilterPath
			If Not .FileExists OrElse Not .FileAvailable() Then
				DisplayError("Filter file " & mtFilterPath & " not found or is not available",
							 "Error", False)
				Return False
			End If
		End With

		'  Create the Filter_File
		'  ======================
		oFileChecker = Nothing
		moFilterFile = New C_Filter_File(mtFilterPath)
		With moFilterFile
			If Not .ValidFilter Then
				DisplayError("Filter error", "Error", False)
				moFilterFile = Nothing
				Return False
			End If

			If Not .HasParentNode Then
				DisplayError("The report extract filter does not " &
							 "include at least one parent node", "Error", False)
				Return False
			End If
		End With

		'  Make the NodeKeys array here. It can only be made when the
		'  filter has been checked ok and will be used to hold TreeView
		'  Node Keys, and queried to determine the parent node of nodes
		'  during the extraction process.
		'  =========================================================
		miHighestNodeLevel = moFilterFile.HighestNodeLevel
		' The array holds one key per level, 0 to HighestNodeLevel. BuildTreelistItem indexes
		' it by RowNodeLevel, so it must exist before any line is read.
		ReDim mtNodeKeys(miHighestNodeLevel)
		For i = 0 To mtNodeKeys.GetUpperBound(0)
			mtNodeKeys(i) = ""
		Next

		'  OK. Filter looks good so do the work
		'  ====================================
		Try
			oInFile = File.OpenText(mtReportPath)
		Catch oEx
			DisplayError(oEx.Message, "Error", False)
			Return False
		End Try

		TurnOnHourglass()

		' Each line goes through the filter. Any failure closes the reader and restores the
		' cursor before returning.
		While oInFile.Peek <> -1
			Select Case moFilterFile.TypeFilter
				Case FilterType.Outline
					nl = oInFile.ReadLine()
					If Not OutlineAppliedOK(nl) Then
						oInFile.Close()
						oInFile.Dispose()
						TurnOnArrow()
						Return False
					End If
				Case FilterType.LineByLine
					nl = oInFile.ReadLine()
					If Not LineByLineAppliedOK(nl) Then
						oInFile.Close()
						oInFile.Dispose()
						TurnOnArrow()
						Return False
					End If
			End Select

		End While

		' mtTreeRows is not cleared here, so calling again on the same instance adds rows
		' after the earlier ones.
		moFilterFile = Nothing
		oInFile.Close()
		oInFile.Dispose()
		TurnOnArrow()
		Return True

	End Function

	Private Function LineByLineAppliedOK(ByVal nl As String) As Boolean
		Dim oNodeElement As New C_Filter_LineByLine_Node
		Dim mbFound As Boolean = False
		Dim mbOK As Boolean = False
		Dim mtNL As String = ""
		Dim i As Integer
		Dim iB As Integer
		Dim tFrom As String = ""
		Dim miIO As Integer = 0
		Dim mtTOK As String = ""
		Dim tGet As String = ""
		Dim iBGet, iLenGetTo As Integer
		Dim oE1, oE2, oE3 As Exception

		'  See if we should list this row
		'  ==============================
		For i = 0 To moFilterFile.RowCount - 1
			oNodeElement = moFilterFile.LineByLineRow(i)
			' The line is too short to hold text at StartIndex.
			If nl.Length <= oNodeElement.StartIndex Then Continue For

			mtNL = nl.Substring(oNodeElement.StartIndex)
			If mtNL.Length >= oNodeElement.FindString.Length Then
				If mtNL.StartsWith(oNodeElement.FindString) Then
					mbFound = True
					Exit For
				End If
			End If
		Next
		'  Should we process this row
		'  ==========================
		If Not mbFound Then
			'  Don't process this line - but keep processing the file content
			'  ==============================================================
			Return True
		End If

		'  This row is to be processed
		'  ===========================
		If moFilterFile.IsOneTimeParent(i) Then
			'  Only output if the parent has not already been done once
			'  ========================================================
			If moFilterFile.OneTimeParentFound(i) Then
				'  We are only interested in the first instance of the NodeLevel 0
				'  so do not process this row - but keep processing the file content
				'  =================================================================
				Return True
			Else
				'  Record this parent level as having been processed
				'  =================================================
				moFilterFile.OneTimeParentFound(i) = True
			End If
		End If

		tGet = ""
		With oNodeElement
			Select Case .NumericGetLimits
				Case False
					tFrom = .GetFromFindString
					iB = nl.IndexOf(tFrom)
					' Because the one-time flag is set above before this check, a parent row
					' whose From text is missing is still counted as done.
					If iB < 0 Then Return True ' Keep processing file

					mtTOK = .GetToFindString
					Select Case mtTOK.Length
						Case 0
							'  Should never happen as parent rows have a To Find String 
							'  ========================================================
							Try
								tGet = nl.Substring(iB)
								tGet = tGet.Trim
							Catch oE1
								tGet = "** Data text error"
							End Try
						Case Else
							'  Get the text between the From and To Text
							'  =========================================
							iBGet = tFrom.Length
							' The search starts after the From text, so the To text is only
							' found after it. For "Name: Smith;" with From "Name:" and To ";",
							' iB = 0, iBGet = 5 and miIO = 6 + 5 = 11.
							miIO = nl.Substring(iB + iBGet).IndexOf(mtTOK)
							If miIO < 0 Then
								'  Has gone past a To Find String. This is ok. The text should be 
								'  pre-fixed with a nominated string in the Next Parent node so
								'  skip this row and continue with the rest of the file
								'  ========================================================
								Return True
							End If
							miIO = miIO + (iB + iBGet)

							'  The offset of the text to be returned depends on
							'  the Get qualifiers. There are three cases:
							'  Include:     Include the From and To texts
							'  Exclude:     Exclude the From or To texts
							'  IncludeFrom: Include text from the From or To Find Strings
							'  ==========================================================
							'  °°  If the From text is to be Excluded
							'      increment the From skip text by the length of the
							'      From Find String. Otherwise, add in the
							'     'IncludeFrom' Offset which will be a negative number
							'      and is thus subtracted from which reduces the
							'      length of the extracted text.
							'  °°   Similarly with the To text
							'  =======================================================

							Select Case .GetFromQualifier
								Case GetQualifier.Include
								Case GetQualifier.Exclude
									' Continuing the example, Exclude gives iB = 5, and an
									' excluded To gives miIO = 10. Substring(5, 6) returns "
									' Smith", which is not trimmed on this path.
									iB = iB + iBGet
								Case GetQualifier.IncludeFrom
									iB += .GetFromIncludeFromIndex
							End Select

							iLenGetTo = mtTOK.Length
							Select Case .GetToQualifier
								Case GetQualifier.Include
									'  If including the To text then it's length - 1 will give the index of the last
									'  character to be returned
									miIO = CInt(miIO + iLenGetTo - 1)
								Case GetQualifier.Exclude
									miIO = CInt(miIO - 1)

								Case GetQualifier.IncludeFrom
									'  The negative number will subtract from the num to get total
									miIO = CInt(miIO + .GetToIncludeToIndex)
							End Select

							' A bad range puts marker text into the node, so extraction goes
							' on instead of failing the whole file.
							Try
								tGet = nl.Substring(iB, miIO - iB + 1)
							Catch oE2
								tGet = "** Data text error"
							End Try
					End Select

				Case True
					Try
						' Both positions are inclusive. GetFromIndex 3 with GetToIndex 7
						' returns 5 characters.
						Select Case .GetTo = "EOL"
							Case True
								'  Go to the end of the NL
								'  =======================
								tGet = nl.Substring(.GetFromIndex)
							Case False
								'  Use the Get To Value
								'  ====================
								tGet = nl.Substring(.GetFromIndex,
													.GetToIndex - .GetFromIndex + 1)
						End Select
						tGet = tGet.Trim
					Catch oE3
						tGet = "** Get From and To Positions out of range"
					End Try
			End Select
		End With


		Call BuildTreelistItem(i, tGet)

		Return True
	End Function

	Private Function OutlineAppliedOK(ByVal nl As String) As Boolean
		Dim bOK As Boolean = False
		Dim mbFound As Boolean = False
		Dim mtRowFoundOutline As String
		Dim mtCaptionText As String
		Dim mtFromOutLine As String = ""
		Dim oSB As New C_StringBuilder
		Dim tNodeText As String = ""
		Dim i As Integer

		'  See if we should use this row
		'  =============================
		For i = 0 To moFilterFile.RowCount - 1
			' The outline text must match from column 0, and the first filter row that matches
			' is the one used.
			If nl.StartsWith(moFilterFile.OutlineRow(i)) Then
				mbFound = True
				Exit For
			End If
		Next
		If Not mbFound Then
			'  Don't use this row but use the rest of the file for reports
			'  ==========================================================
			Return True
		End If

		'  Got one. Separate the caption from the data text
		'  ================================================
		mtFromOutLine = moFilterFile.OutlineRow(i)
		mtRowFoundOutline = nl.Substring(mtFromOutLine.Length)

		'  Should we strip out the caption?
		'  ================================
		tNodeText = ""

		Select Case mbIncludeCaptions
			Case False
				tNodeText = mtRowFoundOutline.Trim
			Case True
				'  Get the caption and data text - strip any leading and trailing blanks
				'  ====================================================================
				With oSB
					.Clear()
					' The caption and the data are each trimmed and joined by one space.
					.AppendString(mtFromOutLine.Trim)
					.AppendString(" ")
					.AppendString(mtRowFoundOutline.Trim)
					tNodeText = .FullText
				End With

		End Select

		BuildTreelistItem(i, tNodeText)

		Return True
	End Function

#Region "          E X T R A C T    O P T I O N S"
	Public Sub New()
	End Sub

	Public Function ExtractOK() As Boolean
		Return ExtractionOK()
	End Function

	Public WriteOnly Property FilterPath() As String
		Set(ByVal value As String)
			mtFilterPath = value
		End Set
	End Property

	Public ReadOnly Property HighestNodeLevel() As Integer
		Get
			Return miHighestNodeLevel
		End Get
	End Property

	Public WriteOnly Property IncludeCaptions() As Boolean
		Set(ByVal value As Boolean)
			mbIncludeCaptions = value
		End Set
	End Property

	Public WriteOnly Property NextSeqNumber() As Integer
		Set(ByVal value As Integer)
			' Keys start at this value plus one, because miSeq is incremented before each use.
			miSeq = value
		End Set
	End Property

	Public WriteOnly Property ReportPath() As String
		Set(ByVal value As String)
			mtReportPath = value
		End Set
	End Property

	Public ReadOnly Property RowCount() As Integer
		Get
			' The empty starting array has an upper bound of -1, so this returns 0 before any
			' rows exist.
			Return mtTreeRows.GetUpperBound(0) + 1
		End Get
	End Property

	Default Public ReadOnly Property TreeRow(ByVal Index As Integer) As String
		Get
			Return mtTreeRows(Index)
		End Get
	End Property

	Public ReadOnly Property TreeRowArray() As String()
		Get
			' This returns the field's own array, so changes the caller makes show up in this
			' object.
			Return mtTreeRows
		End Get
	End Property

#End Region

End Class
