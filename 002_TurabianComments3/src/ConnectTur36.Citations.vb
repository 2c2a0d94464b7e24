Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Extensibility


Imports Word = Microsoft.Office.Interop.Word
Imports System.IO

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility
    Implements CustomComments.IComments

#Region "Variable Declarations"


#End Region

#Region "Custom Comment Command Methods"

    ''' <summary>
    ''' Every command below follows the same steps: grow the array, build the entry, add a comment,
    ''' type its text, optionally append the entry to the file, and then advance the counter. The
    ''' control argument is part of the ribbon callback signature and is not read.
    ''' </summary>
    Public Sub MissingOrganizingSentence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.MissingOrganizingSentence
        ' Sets the upper bound to TotalCounts, which adds one slot and keeps the earlier entries.
        ' For example, with TotalCounts = 2 the indices become 0..2 and the new entry goes in slot
        ' 2. If an earlier call failed before its increment, this resizes to the same length and
        ' that slot is overwritten.
        ReDim Preserve CountsArray(TotalCounts)
        ' Entry layout: label, a space, the UTC date and time, then two spaces (the format's
        ' trailing space plus " "), then the document name. The label has no spaces, so on read
        ' the first token is the label, the next two are date and time, and the rest is the name,
        ' which may itself contain spaces. In a custom format ":" is replaced by the culture's
        ' time separator, while "." is literal. UtcNow keeps log times free of local zone and
        ' daylight-saving shifts.
        CountsArray(TotalCounts) = "MissingOrganizingSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' Adds an empty comment anchored on the current selection. Reading ActiveDocument.Name on
        ' the previous line first means that with no document open the call fails before the
        ' document is changed.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        ' The text is typed at the selection rather than passed to Comments.Add. This relies on
        ' the add leaving the selection inside the new comment; otherwise the text would be typed
        ' into the body.
        applicationObject.Selection.TypeText("This paragraph is missing an introductory/organizing sentence or two.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            ' True means append, so earlier lines are kept. The file is opened and closed for each
            ' entry, so every line reaches disk when its command finishes.
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            ' This is the entry stored above. It is still at index TotalCounts because the
            ' increment comes later.
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        ' The increment runs last, so it is reached only if every earlier step succeeded. A
        ' failure anywhere above leaves the slot to be reused by the next click.
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Same steps as MissingOrganizingSentence; only the label and the text differ.
    ''' </summary>
    Public Sub SentenceOrder(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.SentenceOrder
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SentenceOrder " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Sentences in a paragraph should be ordered systematically (e.g., compare and contrast, chronological, simple to complex, less important to more important, etc.).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub CommunicateOrder(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CommunicateOrder
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommunicateOrder " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Inform the reader of sentence organization with the use of transitional words (e.g., first or more important).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub EaseIntoDifficult(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.EaseIntoDifficult
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EaseIntoDifficult " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Allow the reader to ease into new information and tough subject matter within the paper. Start the paragraph with familiar information and then slowly introduce the detail and unfamiliar information. Always assume the reader is not as familiar with the subject as the writer.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The log label is the method name exactly as spelled, so log entries match the command that
    ''' made them.
    ''' </summary>
    Public Sub InrodcutoryParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.InrodcutoryParagraph
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InrodcutoryParagraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("This section needs an introductory paragraph to help guide the reader. Introduce the key terms of this section to the reader.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub SupportMainPoints(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.SupportMainPoints
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SupportMainPoints " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Every main point should have direct support from the literature.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub Revise(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Revise
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Revise " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("This section should be revised further.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same steps as MissingOrganizingSentence. The typed text ends with a space, which becomes
    ''' part of the comment.
    ''' </summary>
    Public Sub CitationsParenthetical(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CitationsParenthetical
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationsParenthetical " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The comment is still added before the text is typed; the blank lines above change
        ' nothing in the order.
        applicationObject.Selection.TypeText("A common parenthetical citation includes the author surname and the year of publication, followed by page numbers (e.g., (Martin 2000, 22-23)). ")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub CitationWithinText(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CitationWithinText
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationWithinText " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("When citing a single work by a single author with the author named within the text, the year of the work should immediately follow author name (e.g., Martin (2004, 22-23)) In text citations of an author group should be treated the same in citation as a single author.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same steps as MissingOrganizingSentence. The trailing space in the text is typed into the
    ''' comment as well.
    ''' </summary>
    Public Sub CitationNOFirstNames(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CitationNOFirstNames
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationNOFirstNames " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Only include the authors' surname in a citation unless further identification of the author is necessary for clarity. ")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    Public Sub TwoAuthors(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.TwoAuthors
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TwoAuthors " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("For a single work by three authors, cite all authors every time (Turabian Chapter 18, see Figure 18.1, p. 218).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    Public Sub SixorMore(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.SixorMore
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SixorMore " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("For four or more authors, cite the primary author followed by 'et al.' for the first and all following mentions of the work (Turabian Chapter 18, see Figure 18.1, p. 219).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub CiteInsidePunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CiteInsidePunctuation
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CiteInsidePunctuation " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Be sure to include the citation within the sentence that is being cited, i.e., before the end of sentence punctuation (., ?, or !).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    Public Sub AlphabeticalbySurname(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.AlphabeticalbySurname
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AlphabeticalbySurname " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Two or more separate citations in the same parentheses should be ordered alphabetically by the first author's surname, chronologically, or by importance separated by semicolons.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub SameSurname(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.SameSurname
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SameSurname " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Authors with the same surname should also have their initials included in every in text citation.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same steps as MissingOrganizingSentence with the shortest text. The log entry has the same
    ''' layout regardless of text length.
    ''' </summary>
    Public Sub CitationNeeded(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CitationNeeded
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationNeeded " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Citation needed.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    Public Sub CitationMismatch(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.CitationMismatch
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationMismatch " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("This citation does not have a corresponding entry on the reference page. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub
    Public Sub UnknownAuthor(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.UnknownAuthor
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UnknownAuthor " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("For a work that has an unknown author cite a shortened title and year of the work 15, p. 176).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    Public Sub NotesRequired2(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.NotesRequired2
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NotesRequired2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("A superscript number should always be in a notes-bibliography style paper when something is directly quoted or paraphrased and when any idea or method from another source is used (Turabian Chapter 15, 15.2.1, p. 134).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    Public Sub NoteArabicNumeral(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.NoteArabicNumeral
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoteArabicNumeral " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("When using bibliography style for citing in the text of the paper, a superscript number that corresponds to the numbered footnote (at the bottom of the page) or endnote (at the end of the paper) should immediately follow the sentence or subject (Turabian Chapter 15, 15.3.1, p. 136).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same steps as MissingOrganizingSentence. The blank lines between the steps do not change
    ''' their order: grow, record, add, type, log, increment.
    ''' </summary>
    Public Sub NotesTooMany(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.NotesTooMany
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "NotesTooMany " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Do not create so many footnotes and endnotes that it is exhausting or distracting to the reader and takes away from the main content of the paper (Turabian Chapter 7, 7.6, p. 75).")

        'Open the file, write a string on a new line and then close
        'Easiest way to read and write to a text file
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        ' As in every command, this is the last statement; an exception from the file write leaves
        ' TotalCounts unchanged.
        TotalCounts += 1
    End Sub

#End Region

End Class
