' Inserts canned MLA feedback on footnotes, quotations and headings as Word comments on the user's
' selection, one ribbon button handler per message. Every handler follows the same steps. It grows
' the shared CountsArray by one slot at index TotalCounts and stores a log line there naming the
' handler, the UTC time and the active document. It then adds a comment over the selection, types
' the feedback text, and appends the log line to FILE_NAME when CountsValid is True. TotalCounts
' is shared class state and is incremented last, so after a handler returns normally it points at
' the next free slot.
Imports System.IO
Imports System.Resources
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2, Microsoft.Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Ribbon onAction callback. The IRibbonControl parameter fits the signature the ribbon
    ''' requires but is never read. ActiveDocument is read before anything is added, so with no
    ''' document open the call raises an error and nothing is commented, logged or counted.
    ''' </summary>
    Public Sub FootnoteOneThought(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ' ReDim Preserve sets the upper bound to TotalCounts, so the array holds TotalCounts + 1
        ' entries and keeps the earlier ones. For example, with TotalCounts = 3 the array covers
        ' indices 0 to 3 and the new entry goes into index 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry has the handler name, a space and the UTC time, then two spaces (one ends the
        ' format string, one is concatenated) and the document name. In the custom format the dots
        ' are literal, while each colon becomes the current culture's time separator.
        CountsArray(TotalCounts) = "FootnoteOneThought " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The comment is anchored on the user's current selection range. TypeText comes after it,
        ' so the feedback is typed only once the comment exists.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A footnote should convey one specific, basic thought, not several complex thoughts (MLA Chapter 6.5, 6.5,  230-31).")

        ' Only the file write depends on CountsValid. The in-memory entry and the counter are
        ' updated either way.
        If CountsValid = True Then
            ' Append mode adds to the end of FILE_NAME and creates the file if it is absent. The
            ' writer is opened and closed on every click, so each entry is flushed by the time the
            ' handler returns.
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        ' The increment comes last. If anything earlier throws, such as the file write,
        ' TotalCounts stays unchanged and the next handler overwrites the same slot.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence as FootnoteOneThought with a different label and text. Any change to the
    ''' logging format has to be made in every handler to keep the log lines uniform.
    ''' </summary>
    Public Sub FootnoteLabels(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        ' Each entry starts with the handler's own name, so log lines can be told apart by their
        ' first word.
        CountsArray(TotalCounts) = "FootnoteLabels " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Footnotes should be labeled by Arabic numerals that match the Arabic numerals in the text (MLA Chapter 6.5, 6.5, p. 230-31).")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            ' WriteLine writes exactly the string just stored at CountsArray(TotalCounts). While
            ' CountsValid stays True, the file therefore mirrors the array entry for entry.
            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        ' Starting from 0, a first click stores index 0 and leaves TotalCounts at 1. TotalCounts
        ' thus equals the number of stored entries.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on citing author and page number for quotations. It uses the shared log, comment
    ''' and count sequence.
    ''' </summary>
    Public Sub Required(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        ' Date.UtcNow keeps the timestamp independent of the machine's time zone, so entries
        ' written on different machines can be ordered directly.
        CountsArray(TotalCounts) = "Required " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' Several feedback strings end in a space. TypeText inserts it literally as part of the
        ' text.
        applicationObject.Selection.TypeText("When quoting in the text make sure to cite both the author name and the inclusive page number either by citing them parenthetically after the quote or by citing the author before or after introducing the quote and then including the page number at the end of the sentence in parentheses (MLA Chapter 6, 6.3, 216-17). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' As in the other handlers, the selection is used twice: first as the comment's range, then as
    ''' the place where TypeText writes.
    ''' </summary>
    Public Sub InTextQuotations(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InTextQuotations " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("An in-text quotation should integrate effectively into the sentence and/or paragraph structure of your paper and should appear within double quotation marks.")

        ' CountsValid is read on every call, so a change to it elsewhere in the class takes effect
        ' at the next click.
        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' If the user has selected nothing, the selection range is just the insertion point and the
    ''' comment is attached there.
    ''' </summary>
    Public Sub BlockQuotes(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ' ReDim Preserve copies the whole array to grow it by one. The work done by each click
        ' therefore grows with the number of earlier clicks in the session.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BlockQuotes " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When quoting a passage that is more than four lines long, set outside of text by starting the quote on a new line, indenting one inch, double spacing, and omitting the surrounding quotation marks (Chapter 3, 3.7.2, 93-4). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback for short prose quotations that belong in the running text. Its logging and
    ''' counting match the other handlers.
    ''' </summary>
    Public Sub LongQuotesProse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ' The slot index and the later write both use TotalCounts. It must not change between this
        ' line and the increment at the end of the handler.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LongQuotesProse " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When quoting prose that is less than or equal to four lines long, incorporate it into the text with quote marks (MLA Chapter 3, 3.7.2, 93). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on quoting poetry. Only the label and text differ from the other handlers.
    ''' </summary>
    Public Sub LongQuotesPoetry(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LongQuotesPoetry " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Incorporate quotations of poetry in text unless the quote is more than three lines, if the poetry being quoted is more than three lines start a new line, indent one inch, double space, and add no quotation marks. When putting several lines together in a quote use a slash( / ) to indicate the end of each line (Chapter 3, 3.7.3, 95). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on quoting dialogue between characters. The long string is typed in one TypeText
    ''' call.
    ''' </summary>
    Public Sub LongQuotesDialogue(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        ' The document name logged is that of ActiveDocument, read at the moment of the click.
        CountsArray(TotalCounts) = "LongQuotesDialogue " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Quotations of dialogue between characters should be in a quote set off from the text. Write each character’s name in all capital letters indented one inch and followed by a period and then quote the line for that character. Indent each line that is continued in that character’s speech a quarter of an inch to show the original character is still speaking. Start a new line and use the same rules of indentation for each subsequent character involved in the dialogue (MLA Chapter 3, 3.7.4, 96-7). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on placing citations for short quotations. Its shared steps match
    ''' FootnoteOneThought.
    ''' </summary>
    Public Sub InsidePunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InsidePunctuation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("For quotes less than four lines the citation should appear after the quotation mark and before the punctuation (MLA Chapter 3, 3.7.2, 93).")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on placing citations after block quotes. It follows the same log, comment, append
    ''' and count order.
    ''' </summary>
    Public Sub AfterPunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AfterPunctuation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("For block quotes cite the source in parentheses following the quote punctuation (MLA Chapter 3, 3.7.2, 94).")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on quoting exactly and marking changes. Same shared steps as the other handlers.
    ''' </summary>
    Public Sub QuoteChanges(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteChanges " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("All direct quotations must be quoted exactly as written in original source with the exception of changing the first letter of the first word quoted to a capital letter.  All other changes or omissions from the exact original source when quoting must be indicated (MLA, Chapter 3, 3.7.1, 92-3 and 3.7.6, 101). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on nested quotations. Its text contains non-ASCII quote characters, which the
    ''' source file's encoding must keep intact for them to appear as written.
    ''' </summary>
    Public Sub QuotationwithinaQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuotationwithinaQuote " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When adding a quote that itself includes a quote, the overall quote should be surrounded by double quotes ( ꞌꞌ ) while the quote-within should be offset by single quotes ( ‘ ) (MLA Chapter 3, 3.7.7, 102). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on using an ellipsis for omissions. The typed text includes the single ellipsis
    ''' character, not three dots.
    ''' </summary>
    Public Sub QuoteEllipses(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteEllipses " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("An ellipsis ( … ) can be used to signify an omission of a word, sentence, or phrase from a quote (MLA, Chapter 3, 3.7.5, 97-100).")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on keeping a quote's meaning when changing it. It logs and counts like every other
    ''' handler.
    ''' </summary>
    Public Sub QuoteMeaning(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteMeaning " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Ensure that any changes or omissions to quotes do not alter the meaning intended by the author of the original passage (MLA, Chapter 3, 3.7.5, 97-100). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback asking the writer to shorten a quote. The selection it comments on is whatever the
    ''' user highlighted before clicking.
    ''' </summary>
    Public Sub QuoteShorten(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteShorten " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This quote includes material that is off-topic, filler, or unnecessary. Edit it to remove superfluous text while maintaining the author’s original meaning (MLA, Chapter 3, 3.7.5, 97-100). ")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback asking the writer to fit a quote into the sentence. Its shared steps match the
    ''' other handlers.
    ''' </summary>
    Public Sub IntegrateQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntegrateQuote " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Integrate this quote into the sentence so that it makes sense and is grammatically correct.")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on the comma after an introductory phrase. Label and text are its only differences
    ''' from the other handlers.
    ''' </summary>
    Public Sub IntroPhraseComma(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroPhraseComma " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A phrase that introduces a quote should be followed by a comma.")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on the colon after an introductory clause. It uses the same sequence and shared
    ''' counters.
    ''' </summary>
    Public Sub IntroClauseColon(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroClauseColon " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A clause that introduces a quote should be followed by a colon.")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback that a quotation needs no preceding punctuation. It follows the same order of
    ''' steps.
    ''' </summary>
    Public Sub NoPrecedingPunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoPrecedingPunctuation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This quotation does not need any preceding punctuation.")


        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback on single subheadings in a section. It logs under the label TwoSubheadings.
    ''' </summary>
    Public Sub TwoSubheadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TwoSubheadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Avoid the use of single subheadings in a section.")


        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback suggesting a heading where the selection sits. It logs under the label Missing.
    ''' </summary>
    Public Sub Missing(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'REDIM PRESERVE to keep the history of what changed
        Dim sw As System.IO.StreamWriter

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Missing " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Headings help guide the reader. A heading would go well here.")

        If CountsValid = True Then
            sw = New StreamWriter(FILE_NAME, True)

            sw.WriteLine(CountsArray(TotalCounts))

            sw.Close()
        End If
        ' As in every handler, advancing the counter last leaves TotalCounts pointing at the next
        ' free slot for whichever button is clicked next.
        TotalCounts = TotalCounts + 1
    End Sub

End Class
