' Ribbon button handlers for Word that each attach a fixed piece of citation-style guidance as a
' comment on the current selection and record the click. Every handler runs the same steps in the
' same order. It grows CountsArray to hold index TotalCounts and fills that slot with its own
' name, a UTC timestamp and the active document's name. It then anchors a new comment to the
' selection and types the guidance into it. If CountsValid is set, it appends that same entry to
' FILE_NAME, and last it advances TotalCounts. The handlers share applicationObject, CountsArray,
' TotalCounts, CountsValid and FILE_NAME, so the slot written and the line appended are always the
' same entry.
Imports System.Linq
Imports Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices
Imports System.Resources
Imports Microsoft.Office.Core
Imports Extensibility
Imports Microsoft.Win32
Imports CustomComments
Partial Public Class ConnectTur36
	Implements Extensibility.IDTExtensibility2
	Implements Microsoft.Office.Core.IRibbonExtensibility
	Implements CustomComments.IComments


	''' <summary>
	''' Has the ribbon callback shape, but the IRibbonControl argument is never read, so the same
	''' logging and comment steps run whichever control invokes it.
	''' </summary>
	Public Sub OrganizationAuthor(ByVal control As Microsoft.Office.Core.IRibbonControl)
		' ReDim Preserve sets the upper bound to TotalCounts and keeps earlier entries, giving
		' TotalCounts + 1 slots. With TotalCounts at 0 the array becomes one slot at index 0. At 3
		' it holds indexes 0 to 3, and the assignment below fills the new last slot.
		ReDim Preserve CountsArray(0 To TotalCounts)
		' The entry is the handler name, a space, the timestamp, another space and the document
		' name. The format string itself ends in a space, so two spaces separate the seconds from
		' the document name. ActiveDocument is read before the comment is added, so the logged
		' name is the document being commented.
		CountsArray(TotalCounts) = "OrganizationAuthor" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		' The comment is added through the Selection's Comments collection, which is what moves
		' the insertion point into the new comment after Add.
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		' Add anchors the comment to the selected range and leaves the selection inside the new
		' comment. That is why the TypeText call that follows writes into the comment body rather
		' than the document text, so these two calls must stay in this order.
		selComments.Add(range)
		' The message is built from literal pieces joined with &. Each piece carries its own
		' trailing space so the words run together correctly once joined.
		applicationObject.Selection.TypeText("Work with an organization listed as the author " & _
											 "should be placed in alphabetical order by the first " & _
											 "significant word in the organization name.")
		' Only the disk write depends on CountsValid; the in-memory entry above is recorded either
		' way.
		If CountsValid Then
			' The True argument opens FILE_NAME for appending and creates the file if it does not
			' exist, so each click adds one line after the earlier ones.
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			' Close flushes the buffered line and releases the file, so the next click can open a
			' fresh writer on it.
			w.Close()
		End If
		' TotalCounts advances only after every step above succeeds. If anything throws first, the
		' counter stays put, and the next click overwrites the same slot.
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Follows the same sequence as OrganizationAuthor. The log key is the literal
	''' "RefOrderBibliogrphy", spelled exactly as the method name, so log lines for this button
	''' carry that spelling.
	''' </summary>
	Public Sub RefOrderBibliogrphy(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefOrderBibliogrphy" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' The pieces "capitalized headline" and "-style" join with no space between them,
		' producing "headline-style" in the comment.
		applicationObject.Selection.TypeText("The order of elements for a note usually includes " & _
											 "author (first name first), title (capitalized headline" & _
											 "-style), and facts of publication, arranged in that order. " & _
											 "Elements of the note are separated by commas.")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Gives reference-list element order and parenthetical citation form in a single comment,
	''' using the same logging flow.
	''' </summary>
	Public Sub RefOrderReferenceList(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefOrderReferenceList" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' The final piece ends with two spaces, and both are typed into the comment after the
		' closing parenthesis.
		applicationObject.Selection.TypeText("The order of elements for reference list " & _
											 "entries follows a similar pattern for all " & _
											 "sources, including author, year of publication, title, " & _
											 "and facts of publication, each separated by periods. " & _
											 "Parenthetical citations include only author and year of " & _
											 "publication, do not include punctuation between author " & _
											 "and date, but do separate date from any page number(s) " & _
											 "with a comma (Turabian Chapter 18, 18.1.1, p. 217).  ")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Types a single sentence with no section reference. Like every handler, each click adds one
	''' entry to CountsArray whether or not CountsValid is set.
	''' </summary>
	Public Sub RefSourceInappropriate(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefSourceInappropriate" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("This source is not appropriate for this paper.")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Handlers differ only in the log-key literal and the TypeText message. A new button built by
	''' copying one must change both, or its clicks are logged under the wrong key.
	''' </summary>
	Public Sub RefPunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefPunctuation" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' Contrasts commas in notes-bibliography style with periods in reference-list style,
		' within one comment.
		applicationObject.Selection.TypeText("When writing citations in the notes-bibliography style, different parts " & _
											 "of the citation are separated mainly by commas. When writing " & _
											 "in reference list style, the elements of the reference entry are " & _
											 "mainly separated by periods (Turabian Chapter 16, 16.1.2, p. 146).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Covers name order in reference-list style, while RefAuthorName2 covers notes-bibliography
	''' style. Both cite the same section, and their distinct log keys keep their clicks apart.
	''' </summary>
	Public Sub RefAuthorName(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefAuthorName" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("In parenthetical-reference list style, the surname " & _
											 "of the first author should appear first in the entry. " & _
											 "All subsequent author names should appear as first name " & _
											 "followed by the surname (Turabian Chapter 16, 16.2.2, " & _
											 "p. 149).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' The trailing "2" in the log key is the only thing that separates these clicks from
	''' RefAuthorName's in the log file.
	''' </summary>
	Public Sub RefAuthorName2(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefAuthorName2" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("In notes-bibliography style, author names should " & _
											 "appear as first name followed by the surname " & _
											 "(Turabian Chapter 16, 16.2.2, p. 149).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Paired with RefMorethan10: this handler covers up to ten authors and that one more than ten,
	''' so between them every author count has a message.
	''' </summary>
	Public Sub RefMultipleAuthors(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefMultipleAuthors" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("For up to ten authors, include all authors names in the reference. ")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Uses the same flow as the other handlers; only the key "RefMorethan10" and the message
	''' differ.
	''' </summary>
	Public Sub RefMorethan10(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefMorethan10" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' The ten- and seven-author figures exist only in the typed text; nothing here counts
		' authors in the document.
		applicationObject.Selection.TypeText("For more than ten authors, include only the names " & _
											 "of the first seven authors followed by et al. in the reference entry. ")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Distinct from OrganizationAuthor, which addresses alphabetical placement; this one addresses
	''' the completeness of the name. Each logs under its own key.
	''' </summary>
	Public Sub RefOrganizationAuthor(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefOrganizationAuthor" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("When an organization is the author, be " & _
											 "sure to include the full name of the organization.")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' The log key repeats the "Ref" prefix exactly as the method name does, so lines for this
	''' button start with "RefRefNoAuthor".
	''' </summary>
	Public Sub RefRefNoAuthor(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefRefNoAuthor" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' The two pieces join with a space carried at the end of the first, giving one sentence.
		applicationObject.Selection.TypeText("In works with no author the title takes the " & _
											 "author position.")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Covers the editors of a whole edited book standing in the author position, while
	''' RefEditorName covers where editor names go after the title.
	''' </summary>
	Public Sub RefAuthorEditors(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefAuthorEditors" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("When referencing an edited book (not a chapter in " & _
											 "an edited book) the editors of the book should take " & _
											 "the place of the author name.")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Same flow as the other handlers. The message is the longest of the editor pair because it
	''' carries example wording for both styles.
	''' </summary>
	Public Sub RefEditorName(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefEditorName" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' Single quotes inside the text mark the example wording and need no escaping in a VB
		' string; a double quote would have to be doubled.
		applicationObject.Selection.TypeText("When referencing an edited book the editors should " & _
											 "be included immediately following the book title " & _
											 "(e.g., in reference list style 'edited by Ashley Kennedy " & _
											 "and James Atwood' or in notes-bibliography style " & _
											 "'ed. Ashley Kennedy and James Atwood'). ")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' The final piece ends in a space, which is typed into the comment along with the sentence.
	''' </summary>
	Public Sub RefDate(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefDate" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("The publication date should be included in " & _
											 "the reference. ")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' The message splits by style: the year follows the author in reference-list style, and the
	''' date follows the publisher in notes-bibliography style.
	''' </summary>
	Public Sub RefDateLocation(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefDateLocation" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("For reference list style the year immediately follows " & _
											 "the author(s) name(s). For notes-bibliography style " & _
											 "the date immediately follows the publisher and precedes " & _
											 "the page numbers.")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Logs under "RefDateMagazinesNewspapers" and types guidance on exact dates for periodicals.
	''' </summary>
	Public Sub RefDateMagazinesNewspapers(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefDateMagazinesNewspapers" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' Two section references, one per style, are typed as consecutive parenthetical citations
		' in the same comment.
		applicationObject.Selection.TypeText("For magazines and newspapers, the exact date " & _
											 "(month and day) (if available) (Chapter 19, 19.2.2, " & _
											 "p. 248) and (Chapter 17, 17.4, p. 187).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Follows the same shape as RefDateMagazinesNewspapers: a date rule followed by two section
	''' references, typed as one comment.
	''' </summary>
	Public Sub RefMeetingsandSymposia(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefMeetingsandSymposia" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("The date for meetings and symposia the exact " & _
											 "date of the meeting (if available) should be included " & _
											 "(Chapter 19, 19.6.2, p. 260) and (Chapter 17, 17.6.2, " & _
											 "p. 195).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Logs under "RefDateInpress" and types the rule for accepted but unpublished works.
	''' </summary>
	Public Sub RefDateInpress(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefDateInpress" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' The word Forthcoming is wrapped in single quotes within the string, so those quotes
		' appear literally in the comment.
		applicationObject.Selection.TypeText("For a work that has been accepted for publication " & _
											 "but has yet to be published use the word 'Forthcoming' " & _
											 "in place of the date (Chapter 19, 19.2.2, p. 248).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Logs under "RefNoDate" and types the rule for sources without a date.
	''' </summary>
	Public Sub RefNoDate(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefNoDate" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' "n. d." is typed exactly as written, including the space between its letters.
		applicationObject.Selection.TypeText("Place n. d. in the date parentheses when no date " & _
											 "is available (Chapter 19, 19.1.2, p. 234).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Logs under "RefDatePeriod" and types the punctuation rule for the date element.
	''' </summary>
	Public Sub RefDatePeriod(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "RefDatePeriod" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		applicationObject.Selection.TypeText("There should be a period after the date element " & _
											 "(Chapter 17, 17.1, p. 162).")
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		TotalCounts = TotalCounts + 1
	End Sub

	''' <summary>
	''' Logs under "OnlineSources" and types the URL-versus-DOI rule.
	''' </summary>
	Public Sub OnlineSources(ByVal control As Microsoft.Office.Core.IRibbonControl)
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "OnlineSources" & " " & _
		  System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
		  applicationObject.ActiveDocument.Name
		Dim selComments As Microsoft.Office.Interop.Word.Comments = _
			applicationObject.Selection.Comments
		Dim range As Microsoft.Office.Interop.Word.Range = _
			applicationObject.Selection.Range
		selComments.Add(range)
		' The sentence is split across four pieces, each ending in a space except where a
		' parenthesis closes a citation. The final piece's trailing space is typed as well.
		applicationObject.Selection.TypeText("Online sources should " & _
											 "always contain a URL at the end of the reference if no " & _
											 "doi is available (Chapter 17, 17.1.7, p. 177) and (Chapter 19, " & _
											 "19.1.8, p. 243). ")
		' Each handler opens and closes its own writer on every click, so no open file handle is
		' carried between clicks or shared among handlers.
		If CountsValid Then
			Dim w As New StreamWriter(FILE_NAME, True)
			w.WriteLine(CountsArray(TotalCounts))
			w.Close()
		End If
		' As in every handler, this increment is the last step, so a failure earlier in the call
		' leaves TotalCounts pointing at the same slot.
		TotalCounts = TotalCounts + 1
	End Sub

End Class
