' Adds one ribbon handler per APA citation problem to the add-in class. Each handler puts a fixed
' remark on the current Word selection as a comment and records the click. The handlers share
' three class members: CountsArray, an in-memory list of log lines; TotalCounts, which is both the
' number of stored lines and the index of the next free slot; and CountsValid, which decides
' whether each line also goes to FILE_NAME. The steps inside a handler depend on each other: the
' slot must exist before it is filled, the comment must exist before the remark is typed, and the
' count may only rise after the line is stored and written.
Imports System.Runtime.InteropServices.Marshal
Imports Extensibility
Imports System.Runtime.InteropServices

Imports Microsoft.Office.Core
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class ConnectAPA3

    '*** CUSTOM APA COMMENTS ***
    ''' <summary>
    ''' Handler for a ribbon button. It builds the log line, inserts the feedback comment at the
    ''' selection, appends the line to the log file, then advances the count. Every handler below
    ''' follows this same order and differs only in the label and the comment text.
    ''' </summary>
    Public Sub CitationsParenthetical(ByVal control As IRibbonControl)
        ' ReDim's bound is inclusive, so this grows the array to TotalCounts + 1 elements and
        ' makes index TotalCounts valid. Preserve copies every earlier entry, so the lines from
        ' previous clicks survive. For example, with TotalCounts = 0 the array gets one slot,
        ' index 0. After three clicks it has slots 0 to 2.
        ReDim Preserve CountsArray(TotalCounts)

        ' The line is the label, the UTC time as "MM.dd.yyyy HH:mm:ss " and the document name. The
        ' format string ends in a space and another " " is added after it, so two spaces always
        ' come before the name, as in "CitationsParenthetical MM.dd.yyyy HH:mm:ss  paper.docx".
        ' The tests' log pattern expects exactly that gap. The ":" in a custom format is the
        ' current culture's time separator.
        CountsArray(TotalCounts) = "CitationsParenthetical " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            ' The comment is anchored to the selected range. Word then moves the selection into
            ' the new comment, which is why the TypeText on the next line writes the remark inside
            ' the comment. If the order were reversed, or no comment were added, TypeText would
            ' replace the selected text in the body.
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The remark is typed as one literal string. The comment's text is exactly this
            ' string, and the tests compare it character for character, so any edit to the wording
            ' must also change the expected text.
            .Selection.TypeText("A common parenthetical citation includes the author surname, followed by the year of publication (e.g., (Martin, 2000)). With a work that has two authors always cite both names every time (Chapter 6, 6.13, pp. 174-176).")

        End With
        ' When CountsValid is False, the line stays only in CountsArray. TotalCounts still
        ' advances, so the in-memory list records every click whether or not the file is written.
        If (CountsValid) Then
            ' The second argument opens FILE_NAME for appending and creates the file if it is
            ' missing. The writer is opened and closed on every click, so each line reaches the
            ' file before the handler returns. If opening fails, the exception skips the increment
            ' below, and the next click reuses the same slot.
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        ' This runs last so that, after a handler finishes, TotalCounts equals the number of
        ' stored lines and the array's upper bound is TotalCounts - 1.
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The ribbon tests require each button's id and onAction to equal the handler's name. The log
    ''' label on the next lines is a separate literal. Renaming or copying a handler therefore means
    ''' updating the ribbon XML, the label and any expected log names together.
    ''' </summary>
    Public Sub CitationWithinText(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "CitationWithinText " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("When citing a single work by a single author with the author named within the text, the year of the work should immediately follow author name (e.g., Martin (2004)) in parentheses unless the name is used several times consecutively in a paragraph in which case only the first time the author is mentioned in paragraph is the year necessary (6.11). In text citations of an author group should be treated the same in citation as a single author (6.13) (Chapter 6, pp. 174-176).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub CitationNOFirstNames(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "CitationNOFirstNames " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The trailing space inside the quotes is typed into the comment as well, so the
            ' comment text ends in a space.
            .Selection.TypeText("Only include the authors' surname in a citation unless further identification of the author is necessary for clarity (Chapter 6, pp. 174-176). ")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub TwoAuthors(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "TwoAuthors " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' Each remark ends with a parenthesised section and page reference into the style
            ' manual. The text is fixed at build time, with nothing taken from the document.
            .Selection.TypeText("For a single work by two authors, cite both authors every time (Chapter 6, 6.12, p. 175).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub ThreetoFiveAuthors(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "ThreetoFiveAuthors " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The remark quotes terms with single quotes. A double quote inside this VB string
            ' literal would have to be written as two double quotes.
            .Selection.TypeText("For three to five authors, cite all of the authors the first time the work is mentioned and the primary author followed by 'et al.' for all successive times the work is mentioned. (Chapter 6, 6.12, p. 175).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub SixorMore(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "SixorMore " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("For six or more authors, cite the primary author followed by 'et al.' for the first and all following mentions of the work (Chapter 6, 6.12, p. 175).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub AndAmpersand(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "AndAmpersand " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("Use 'and' to separate author names when mentioned in the text (e.g. ...but Martin and Smith (2006)...), but use an ampersand when multiple authors are in parentheses in a citation (Chapter 6, 6.11-6.13, p. 174-176).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub CiteInsidePunctuation(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "CiteInsidePunctuation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("Be sure to include the citation within the sentence that is being cited, i.e., before the end of sentence punctuation (., ?, or !) (Chapter 6, pp. 174-176).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub AlphabeticalbySurname(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "AlphabeticalbySurname " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The remark is inserted unchanged whatever is selected. Nothing here reads the
            ' selected citations to check whether they really are out of order.
            .Selection.TypeText("Two or more separate citations in the same parentheses should be ordered alphabetically by the first author's surnames (i.e., same order as in the reference list) separated by semicolon(s) (Chapter 6, 6.16, pp. 177-178).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub SameParagraph(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "SameParagraph " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("If you cite the same work a second time in the same paragraph the year does not need to be cited after the name every time it is mentioned in text. It should continue to appear in all parenthetical citations (Chapter 6, 6.11, p. 174).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub AsCitedIn(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "AsCitedIn " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The handler shape is the same as above. Only the label on the line before and this
            ' text distinguish it in the log and in the document.
            .Selection.TypeText("Secondary sources should be identified with a citation that indicates 'as cited in' within the parenthetical citation (Chapter 6, 6.17, p. 178).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub SameSurname(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "SameSurname " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("Authors with the same surname should also have their initials included in every in text citation (Chapter 6, 6.14, p. 176).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub CitationNeeded(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "CitationNeeded " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' Short remarks go through the same sequence as long ones. The comment holds only this
            ' phrase, and the log line uses the label "CitationNeeded".
            .Selection.TypeText("Citation needed.")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub CitationMismatch(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "CitationMismatch " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The remark says the reference entry is missing, but the handler never inspects the
            ' reference list; it types the text wherever the user clicked.
            .Selection.TypeText("This citation does not have a corresponding entry on the reference page. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub ClassicalWorks(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "ClassicalWorks " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The example inside the remark contains parentheses and a colon. They are plain
            ' characters in the string and have no meaning to TypeText.
            .Selection.TypeText("Classical works should contain the abbreviation 'trans.' followed by year of translation or the word 'version' and the year of the version used. For religious texts, cite the specific passage followed by the translation (e.g., 1 Peter 1:1 (New American Standard)), (Chapter 6, 6.18, pp. 178-179).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub UnknownAuthor(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "UnknownAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            .Selection.TypeText("For a work that has an unknown author or a reference that is legal material cite in text the title and the year (Chapter 6, 6.15, p. 176).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub AnonymousAuthor(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "AnonymousAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The remark's quoted word is typed with its single quotes kept, so the comment shows
            ' 'Anonymous' including the quote marks.
            .Selection.TypeText("If the author is listed as being anonymous, use 'Anonymous' as the author name when cited in text (Chapter 6, 6.15, p. 177).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub Required(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "Required " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The three trailing spaces are part of the literal and end up in the comment text.
            .Selection.TypeText("When quoting another work within the paper include author, year, and page citation or paragraph number.   ")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub PageNumberMissing(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "PageNumberMissing " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The remark holds no section reference, unlike most handlers above. Its log label is
            ' still the handler's name.
            .Selection.TypeText("Page number is missing.")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub AuthorQuotes(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "AuthorQuotes " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The log label "AuthorQuotes" differs from the remark's wording. Searches of the
            ' usage file must use the label, not the comment text.
            .Selection.TypeText("Author is missing.")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub PageParagraphUnavailable(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "PageParagraphUnavailable " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(Range:=applicationObject.Selection.Range)
            ' The example citation nests single quotes inside single quotes. Word receives them as
            ' literal characters, and no escaping takes place.
            .Selection.TypeText("In the instance that you are using an online source(s) that does not provide page or paragraph numbers then the heading in quotes followed by the paragraph number should be included after the author and year (e.g., '(Atwood, 2009, 'This is the Heading,' para. 3).')(Chapter 6, 6.05, p. 172).")

        End With
        If (CountsValid) Then
            Dim outputStream As New System.IO.StreamWriter(FILE_NAME, True)
            outputStream.WriteLine(CountsArray(TotalCounts))
            ' Closing here releases the file before the next click opens it again for appending.
            outputStream.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

End Class
