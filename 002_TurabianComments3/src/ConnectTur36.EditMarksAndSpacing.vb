' Ribbon buttons call these handlers to attach a fixed Word comment about punctuation, symbols,
' indentation or line spacing to whatever the user has selected in the active document. Every
' handler runs the same steps in the same order. It grows the shared CountsArray by one slot and
' stores a log line there: the handler's name, the UTC time and the document name. It then inserts
' the comment and types its text, and appends the log line to FILE_NAME when CountsValid is True.
' TotalCounts is the shared cursor: it indexes the slot being filled and is bumped only at the
' end, so each completed call leaves exactly one new entry.
Imports System.IO
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Extensibility
Imports System.Runtime.InteropServices
Imports CustomComments
Imports Microsoft.Office.Core


'''	<summary>The object for implementing an Add-in.</summary>
''' 	<seealso class='IDTExtensibility2' />
Partial Public Class ConnectTur36
	Implements Extensibility.IDTExtensibility2
	Implements Microsoft.Office.Core.IRibbonExtensibility
	Implements CustomComments.IComments



	''' <summary>
	''' The IRibbonControl parameter gives the method the shape of a ribbon button callback, so the
	''' result depends only on the current selection and the shared log state.
	''' </summary>
	Public Sub EditApostrophe(ByVal control As Microsoft.Office.Core.IRibbonControl)

		' Resizing to 0..TotalCounts before the assignment guarantees the index TotalCounts
		' exists, and Preserve keeps earlier entries; for example, with TotalCounts at 3 the array
		' becomes slots 0 to 3 and slot 3 receives this entry.
		ReDim Preserve CountsArray(0 To TotalCounts)
		' The format gives month.day.year and 24-hour time in UTC with a trailing space, and the
		' extra " " then makes two spaces before the document name, so anything reading the log
		' must allow for that gap.
		CountsArray(TotalCounts) = "EditApostrophe " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			' After Add on the selection's range, Word moves the selection into the new comment,
			' so the TypeText that follows writes the comment body rather than changing the
			' document text.
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use an apostrophe here.")
			' The in-memory entry is kept whether or not this flag is True; only the file append
			' depends on it.
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				' Passing True opens FILE_NAME in append mode and creates it if it is absent, so
				' each call adds one line after the earlier ones.
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				' Closing flushes the line and releases the file before the next handler opens it
				' again.
				objWriter.Close()
			End If
			' Incrementing last means the write above used the slot just filled; if any earlier
			' step throws, TotalCounts stays put and the next call resizes to the same bound and
			' overwrites that slot.
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence as EditApostrophe, differing only in the log tag and the comment text.
	''' </summary>
	Public Sub EditParentheses(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		' Each entry starts with the handler's own name and a space, so a log line can be traced
		' back to the button that produced it.
		CountsArray(TotalCounts) = "EditParentheses " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use parentheses here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				' The writer is created and closed within each click rather than kept open, so the
				' log file is not held between ribbon actions.
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With


	End Sub
	''' <summary>
	''' Same sequence as the handlers above, with a bracket note as the comment.
	''' </summary>
	Public Sub EditBrackets(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditBrackets " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			' The square brackets are typed literally into the comment as ordinary characters.
			applicationObject.Selection.TypeText("Use brackets [ ] here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			' The counter moves even when CountsValid is False, so array indexes keep matching the
			' number of clicks rather than the number of file lines.
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a braces note as the comment.
	''' </summary>
	Public Sub EditBraces(ByVal control As Microsoft.Office.Core.IRibbonControl)

		' If TotalCounts starts at 0, then after n completed clicks the array holds slots 0 to n-1
		' and TotalCounts equals n, so this line raises the upper bound from n-1 to n.
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditBraces " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use braces { } here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a hyphen note as the comment.
	''' </summary>
	Public Sub EditHyphen(ByVal control As Microsoft.Office.Core.IRibbonControl)

		' ReDim Preserve allocates a new array and copies the existing entries, so each click
		' costs time in proportion to the number of entries already logged.
		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditHyphen " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			' Because the text goes into the comment, the document's own characters are left
			' unchanged; the writer must add the hyphen themselves.
			applicationObject.Selection.TypeText("Use a hyphen here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with an en dash note as the comment.
	''' </summary>
	Public Sub EditEnDash(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		' The time comes from Date.UtcNow, not local time, so log entries from different time
		' zones sort together consistently.
		CountsArray(TotalCounts) = "EditEnDash " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use an en dash here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with an em dash note as the comment.
	''' </summary>
	Public Sub EditEmDash(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditEmDash " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use an em dash here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with an ampersand note as the comment; the tag written to the log keeps the
	''' method's name including its trailing digit.
	''' </summary>
	Public Sub EditAmpersand2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditAmpersand2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use an ampersand here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub

	''' <summary>
	''' Same sequence, with a percent symbol note as the comment.
	''' </summary>
	Public Sub EditPercent2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditPercent2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use the percent symbol here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a slash note as the comment.
	''' </summary>
	Public Sub EditSlash2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditSlash2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use a slash here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a backslash note as the comment.
	''' </summary>
	Public Sub EditBackslash2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditBackslash2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use a backslash here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with an at symbol note as the comment.
	''' </summary>
	Public Sub EditAtSymbol2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditAtSymbol2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use the at symbol here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a dollar sign note as the comment.
	''' </summary>
	Public Sub EditDollarSign2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditDollarSign2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use a dollar sign here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with an asterisk note as the comment.
	''' </summary>
	Public Sub EditAsterisk2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditAsterisk2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use an asterisk here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a pound sign note as the comment.
	''' </summary>
	Public Sub EditPound2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditPound2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use the pound sign here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with an angle bracket note as the comment.
	''' </summary>
	Public Sub EditAngleBracket2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditAngleBracket2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use angle brackets here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, with a caret note as the comment.
	''' </summary>
	Public Sub EditCaret2(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "EditCaret2 " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Use a caret here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence for layout rather than punctuation: the comment asks for the selected line to
	''' be indented.
	''' </summary>
	Public Sub LineIndent(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "LineIndent " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			' The comment anchors to the whole selected range, so selecting the full line makes
			' Word highlight all of it with the note.
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Indent this line.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, asking for the selected paragraph to be indented.
	''' </summary>
	Public Sub ParagraphIndent(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "ParagraphIndent " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Indent this paragraph.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, asking for the selected quotation to be indented.
	''' </summary>
	Public Sub QuoteIndent(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "QuoteIndent " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Indent this quote.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, marking the selected text as needing single spacing.
	''' </summary>
	Public Sub SingleLineSpacing(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "SingleLineSpacing " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			' The text refers to a section, so the selection is expected to cover the passage
			' rather than a single point.
			applicationObject.Selection.TypeText("This section of text should be single-spaced.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, marking the selected text as needing double spacing.
	''' </summary>
	Public Sub DoubleLineSpacing(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "DoubleLineSpacing " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("This section of text should be double-spaced.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			TotalCounts += 1

		End With

	End Sub
	''' <summary>
	''' Same sequence, asking for a line to be inserted at the selection.
	''' </summary>
	Public Sub InsertLine(ByVal control As Microsoft.Office.Core.IRibbonControl)

		ReDim Preserve CountsArray(0 To TotalCounts)
		CountsArray(TotalCounts) = "InsertLine " + (Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ")) + " " + applicationObject.ActiveDocument.Name
		With applicationObject.Selection.Comments
			' With an empty selection the comment anchors at the insertion point, which suits a
			' request to insert a line there.
			.Add(applicationObject.Selection.Range)
			applicationObject.Selection.TypeText("Insert a line here.")
			If CountsValid = True Then
				Dim objWriter As StreamWriter
				objWriter = New StreamWriter(FILE_NAME, True)
				objWriter.WriteLine(CountsArray(TotalCounts))
				objWriter.Close()
			End If
			' This increment ends the handler, so the next button click, whichever handler it
			' calls, fills the following slot.
			TotalCounts += 1
		End With

	End Sub
End Class
