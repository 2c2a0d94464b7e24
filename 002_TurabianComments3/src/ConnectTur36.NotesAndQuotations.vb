' Ribbon button handlers that each attach a fixed piece of writing advice as a Word comment on the
' current selection and record the click in a usage log. Every handler runs the same steps in the
' same order. It grows the shared CountsArray by one slot at index TotalCounts and stores a line
' there with the handler's label, a UTC timestamp and the active document's name. It then adds the
' comment and types its text, and appends that line to FILE_NAME when CountsValid is true.
' TotalCounts is incremented last, so between calls it equals both the number of stored entries
' and the index of the next free slot.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.Office.Core
Imports Extensibility

Partial Public Class ConnectTur36
    Implements IDTExtensibility2
    Implements IRibbonExtensibility
    Implements CustomComments.IComments

    ''' <summary>
    ''' Handler for a ribbon control; the control argument is never read, so the handler does not
    ''' depend on which button invoked it. Its steps are the template every other handler here
    ''' repeats, differing only in the log label and the comment text.
    ''' </summary>
    Public Sub NotesRequired(ByVal control As IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts while keeping earlier entries, so the
        ' array gains exactly one slot at the index written next; with TotalCounts = 0 the array
        ' ends up with one element, index 0. Without it the assignment below would throw an
        ' index-out-of-range error.
        ReDim Preserve CountsArray(TotalCounts)
        ' The line is the label, a space, the UTC time as month.day.year and 24-hour
        ' hours:minutes:seconds, then the format's own trailing space plus another space, then the
        ' document name, so two spaces separate time and name. If reading the document name
        ' throws, TotalCounts is not advanced and the next call reuses the slot just added.
        CountsArray(TotalCounts) = "NotesRequired " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            ' Comments.Add anchors a new comment to the selected range; TypeText below relies on
            ' the selection then sitting inside that comment, so the advice becomes the comment
            ' body rather than document text.
            .Comments.Add(.Range)
            ' The advice is built from concatenated literals joined with line continuations;
            ' editing it changes only the comment body, not the log label.
            .TypeText("If you cite very frequently throughout your paper or your notes are going to be " & _
            "very lengthy, it is best to cite the notes in an endnote at the end of the paper so as not to distract " & _
            "the reader. If the citations in your paper are used sparingly and the notes contain significant sources, " & _
            "include them in a footnote (Turabian Chapter 16, 16.3.1, p. 151).")
            ' The line is written to disk only when CountsValid is true; otherwise the entry
            ' exists only in CountsArray.
            If CountsValid Then
                ' Passing True opens FILE_NAME for appending and creates it if absent, so each
                ' click adds one line after the earlier ones instead of overwriting the file.
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                ' Closing right after the single write flushes the line and releases the file
                ' before the next handler opens it again.
                CountsWriter.Close()
            End If
            ' Incremented last and regardless of CountsValid, so TotalCounts counts every
            ' completed click and points at the next free slot: after the first call it is 1, and
            ' the next ReDim grows the array to two elements.
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Repeats the template under the label NotesSeveral; the comment advises folding several
    ''' nearby citations into one note, listed in the order they were cited.
    ''' </summary>
    Public Sub NotesSeveral(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Each handler writes its own distinct label first, and that label is the only field in a
        ' log line that shows which button produced it.
        CountsArray(TotalCounts) = "NotesSeveral " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("When several sources are cited in text together in one or a few sentences, rather than place " & _
            "several superscript numbers together in the text, signify the entire passage by one superscript number. Then in the " & _
            "note where the corresponding number appears list all of the citations in the passage in the order that " & _
            "they were cited in text. Separate one citation from another with semicolons (Turabian Chapter 16, 16.3.5, p. 153).")
            ' The array entry is stored before this check, so CountsArray holds the same line
            ' whether or not the file write happens.
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Same sequence under the label NotesIndent; its advice fits in one literal, so no line
    ''' continuations are needed.
    ''' </summary>
    Public Sub NotesIndent(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NotesIndent " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Note citations should be indented in paragraph format (Turabian Chapter 16, 16.1.7, p. 147).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            ' Skipping this increment would make the next handler's ReDim keep the same bound and
            ' overwrite this entry.
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label NotesCommas; the comment asks for commas between the parts of a note citation.
    ''' </summary>
    Public Sub NotesCommas(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NotesCommas " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("When writing citations in endnotes or footnotes, the different parts of the citation need to be separated " & _
            "by commas (Turabian Chapter 16, 16.1.2, p. 146).")
            ' The writer is created anew on every click, so an exception from opening FILE_NAME
            ' leaves the comment already added while TotalCounts stays unchanged, and the next
            ' click overwrites this slot.
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label NotesNumberConsecutively; the comment asks that superscript and note numbers match and
    ''' run 1, 2, 3 in order of appearance.
    ''' </summary>
    Public Sub NotesNumberConsecutively(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NotesNumberConsecutively " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The superscript in text and number in the note should always match each other and should be consecutively numbered (first source is 1, second source in text is 2).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label NotesParenthetical; this is the longest advice text, covering when parenthetical
    ''' citations may replace superscripts and what they must contain.
    ''' </summary>
    Public Sub NotesParenthetical(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NotesParenthetical " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The final literal ends with a space, which TypeText types into the comment as is.
            .TypeText("If the course instructor permits, parenthetical citations can be used in text in a " & _
            "bibliography-style paper instead of a superscript " & _
            "if the source is a religious text, a newspaper article, a visual artistic piece, etc., or if the paper consists of " & _
            "only a few sources repeatedly referenced throughout the paper. When citing parenthetically, make sure " & _
            "the sentence or parentheses includes the author name and shortened source title, and always include a page " & _
            "number in parentheses (Turabian, Chapter 16, 16.4.3, p. 157-159). ")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label Footnotes; the comment cites no section and asks that each footnote carry one simple
    ''' thought.
    ''' </summary>
    Public Sub Footnotes(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Footnotes " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Footnotes are used to strengthen the text and should not be overly elaborate or express any " & _
            "unnecessary information. A footnote should relay one simple thought not several complex thoughts. " )
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Label Required, the first of the quotation handlers; its comment names author, year and page
    ''' or paragraph number as what a quotation needs.
    ''' </summary>
    Public Sub Required(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Required " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("When quoting another work within the paper include author, year, and page citation or paragraph number.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label InTextQuotations; the advice is to blend a quotation into the sentence and set it in
    ''' double quotation marks.
    ''' </summary>
    Public Sub InTextQuotations(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InTextQuotations " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("An in-text quotation should integrate effectively into the sentence and/or paragraph structure of " & _
            "your paper and should appear within double quotation marks.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label LessThanFiveLines; paired with MoreThanFourLines, the two split quotations at four
    ''' lines: four or fewer run in the text, more become block quotations.
    ''' </summary>
    Public Sub LessThanFiveLines(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LessThanFiveLines " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("If a quote is less than or equal to four lines in your paper then integrate it into the text using quotation " & _
            "marks (Turabian Chapter 7, 7.5, p. 74; Chapter 25, 25.2.1, p. 348).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label MoreThanFourLines; the block-quotation side of the four-line split.
    ''' </summary>
    Public Sub MoreThanFourLines(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MoreThanFourLines " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("When a quote is more than four lines it should be in block-quotation format (each line set apart from " & _
            "the normal text of the paper by an extra indent) (Turabian Chapter 7, 7.5, p. 74; Chapter 25, 25.2.2, p. 350-352).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label InsidePunctuation; for run-in quotations the citation goes after the closing quotation
    ''' mark and before the punctuation.
    ''' </summary>
    Public Sub InsidePunctuation(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InsidePunctuation " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("For quotes less than five lines the citation should appear after the quotation mark and before the punctuation " & _
            "(Turabian Chapter 25, 25.2.2, p. 350).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label AfterPunctuation; the block-quotation counterpart, with the parenthetical citation
    ''' placed after the closing punctuation.
    ''' </summary>
    Public Sub AfterPunctuation(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AfterPunctuation " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("For block quotes cite the source (surname and p. # or the superscript Arabic numeral) in parentheses " & _
            "following the quote punctuation (Turabian Chapter 25, 25.2.2, p. 350).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label QuoteChanges; the comment lists which changes to a quotation need no marking and
    ''' states that all others must be indicated.
    ''' </summary>
    Public Sub QuoteChanges(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteChanges " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("All direct quotations must be quoted exactly as written in original source, with the exception of " & _
            "changing the case of the first letter of the first word quoted to a capital letter or if there is a minor typographical error in " & _
            "the original source. All other changes or omissions from the exact original source when quoting must be indicated, except when there is a citation " & _
            "within the original material you are quoting, in which case you may omit the citation unless doing so would " & _
            "alter the meaning of the quote (Turabian Chapter 25, 25.3, p. 352).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label QuotationwithinaQuote; double marks go outside and single marks around a quotation
    ''' nested inside.
    ''' </summary>
    Public Sub QuotationwithinaQuote(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuotationwithinaQuote " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Double quotation marks are used when something is quoted within a quote. The outer-most quotation " & _
            "is indicated by double quote marks and a quote within the quote is indicated by single quote marks (i.e. ' ') (Turabian Chapter  25, 25.2.1, p. 349).")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label IntegrateQuote; short advice to make the quotation fit the sentence grammatically.
    ''' </summary>
    Public Sub IntegrateQuote(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntegrateQuote " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Integrate this quote into the sentence so that it makes sense and is grammatically correct.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label IntroPhraseComma; with IntroClauseColon and NoPrecedingPunctuation it covers comma,
    ''' colon or no punctuation before a quotation.
    ''' </summary>
    Public Sub IntroPhraseComma(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroPhraseComma " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("A phrase that introduces a quote should be followed by a comma.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label IntroClauseColon; a clause introducing a quotation takes a colon.
    ''' </summary>
    Public Sub IntroClauseColon(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroClauseColon " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("A clause that introduces a quote should be followed by a colon.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label NoPrecedingPunctuation; tells the writer that this quotation needs no punctuation
    ''' before it.
    ''' </summary>
    Public Sub NoPrecedingPunctuation(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoPrecedingPunctuation " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This quotation does not need any preceding punctuation.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label TwoSubheadings; the advice discourages a section that has only a single subheading.
    ''' </summary>
    Public Sub TwoSubheadings(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TwoSubheadings " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Avoid the use of single subheadings in a section.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Label Missing, the last handler; the comment suggests adding a heading at the selected spot.
    ''' </summary>
    Public Sub Missing(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Missing " & System.DateTime.UtcNow().ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Headings help guide the reader. A heading would go well here.")
            If CountsValid Then
                Dim CountsWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                CountsWriter.WriteLine(CountsArray(TotalCounts))
                CountsWriter.Close()
            End If
            ' After this the array's upper bound equals TotalCounts minus one, which is what the
            ' next handler's ReDim relies on to add exactly one slot.
            TotalCounts += 1
        End With
    End Sub
End Class
