' Ribbon button callbacks that each attach a fixed piece of writing advice as a Word comment on
' the current selection and log the click. Every handler follows the same sequence. It grows the
' shared CountsArray so that index TotalCounts exists, and stores there a record of its own name,
' the UTC time and the active document's name. It then adds a comment over the selection's range,
' types the advice through the selection, appends the record to the file named by FILE_NAME when
' CountsValid is True, and finally advances TotalCounts. CountsArray, TotalCounts, CountsValid,
' FILE_NAME and applicationObject are shared with the rest of the partial class, so TotalCounts
' has to stay equal to the index of the next free slot.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports System.Reflection
Imports System.Drawing

Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Ribbon callback that comments on a short quotation. The control argument is not read; the
    ''' ribbon only uses it to find this handler.
    ''' </summary>
    Public Sub Fewerthan40(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts and keeps the earlier entries. For
        ' example, with TotalCounts = 0 the array gets one slot at index 0; after the increment
        ' below, the next click resizes it to indexes 0 and 1.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record starts with the handler's name and the UTC time in month.day.year and 24-hour
        ' format. The format string ends in a space and another " " is added, so two spaces
        ' separate the time from the document name. In a .NET custom format, ":" takes the current
        ' culture's time separator. If no document is open, ActiveDocument fails here, before
        ' TotalCounts moves, so the next click reuses this slot.
        CountsArray(TotalCounts) = "Fewerthan40 " & _
        Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        ' Both With blocks refer to the same Selection object; the inner block adds the comment
        ' and the outer block holds the logging.
        With applicationObject.Selection
            With applicationObject.Selection
                ' The comment is anchored to the whole current selection range; with an empty
                ' selection it anchors at the insertion point.
                .Comments. _
                Add(Range:=.Range)
                ' TypeText writes at wherever the selection sits after Comments.Add, so the advice
                ' depends on the selection having moved into the new comment.
                .TypeText("A quote fewer than 40 words should be " & _
                "implemented into the text with double quotation marks " & _
                "(Chapter 6, p. 171).")
            End With
            ' CountsValid only controls whether the record reaches disk; the in-memory record in
            ' CountsArray is kept either way.
            If CountsValid = True Then
                ' Opening with True appends to FILE_NAME and creates the file if it does not
                ' exist, so each click adds exactly one line and earlier lines are kept.
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            ' The increment runs whether or not the line was written, so TotalCounts counts every
            ' click that got this far, and CountsArray stays one entry per click.
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback for long quotations; it follows the same resize, record, comment, log and
    ''' increment sequence as the short-quotation handler.
    ''' </summary>
    Public Sub Morethan40(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The leading label "Morethan40 " is the only part of the log line that tells which button
        ' was used, so it must stay distinct from the other handlers' labels.
        CountsArray(TotalCounts) = "Morethan40 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                ' The advice is one string joined at compile time from literal pieces; each piece
                ' ends with the space the next word needs.
                .TypeText("For a quote that contains more than 40 words " & _
                "display it as a block (left justified) quotation by " & _
                "starting the quote on its own line and indent the entire " & _
                "quote a half-inch from the left margin and cite the " & _
                "source (Surname, year, p. #) in parentheses following " & _
                "the quote punctuation (Chapter 6, pp. 170-172).")
            End With
            ' The record appended here is the one stored at index TotalCounts above, which has not
            ' been incremented yet.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            ' Advancing after the write means a failure in Comments.Add or the file write leaves
            ' TotalCounts unchanged, and the next click overwrites the same slot.
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback about where a citation goes relative to the closing quotation mark and the
    ''' punctuation.
    ''' </summary>
    Public Sub InsidePunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Each log line has three parts: the label, then the timestamp, then two spaces and the
        ' document name. For example, "InsidePunctuation " is followed by the time and then the
        ' document's file name.
        CountsArray(TotalCounts) = "InsidePunctuation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                ' The advice is typed as a single run, so it appears as one paragraph in the
                ' comment.
                .TypeText("For quotes less than 40 words the citation " & _
                "should appear after the quotation mark and before the " & _
                "punctuation (Chapter 6, p. 171).")
            End With
            ' When CountsValid is False the file is not opened at all, so FILE_NAME does not need
            ' to exist in that case.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback about citations that follow block quotations.
    ''' </summary>
    Public Sub AfterPunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp uses Date.UtcNow rather than local time, so log lines from different time
        ' zones sort consistently by time.
        CountsArray(TotalCounts) = "AfterPunctuation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                ' The advice text is fixed; any change to the wording only affects new comments,
                ' not ones already in documents.
                .TypeText("For block quotes cite the source (Surname, " & _
                "year, p. #) in parentheses following the quote punctuation " & _
                "(Chapter 6, pp. 170-172).")
            End With
            ' The file is opened and closed on every click rather than kept open, so another
            ' process can read the log between clicks.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback about quoting source text exactly; its advice string is the longest of the
    ''' quotation handlers.
    ''' </summary>
    Public Sub QuoteChanges(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label "QuoteChanges " is followed by the same timestamp and document-name layout as
        ' every other handler, which keeps the log lines parseable by a single rule.
        CountsArray(TotalCounts) = "QuoteChanges " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                ' The pieces are joined with &, so the sentence breaks inside the string
                ' (including the two spaces after one of the periods) are kept exactly as written.
                .TypeText("All direct quotations must be quoted " & _
                "exactly as written in original source with the exception " & _
                "of changing the case of the first letter of the first " & _
                "word quoted to a capital letter (6.06 and 6.07).  All " & _
                "other changes or omissions from the exact original " & _
                "source when quoting must be indicated (6.08). If there " & _
                "is a citation within the original material that you " & _
                "are quoting do not omit the citation from the quote " & _
                "(6.09) (Chapter 6, pp. 172-174).")
            End With
            ' The same CountsArray entry is written here and kept in memory, so the file and the
            ' array hold identical text for each logged click.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback about quotations nested inside quotations; unlike the earlier handlers, it
    ''' builds its advice in a local variable first.
    ''' </summary>
    Public Sub QuotationwithinaQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        ' The advice is assembled into tempStr before the record is created, so the text exists
        ' before the comment is added; the order has no other effect.
        tempStr = "Double quotation marks are used " & _
        "when something is quoted within a quote. The outer-most " & _
        "quotation is indicated by double quote marks and a quote " & _
        "within the quote is indicated by single quote marks " & _
        "(i.e. ' ') (Chapter 4, 4.08, p. 92)."

        ' Building the record after tempStr keeps the logged timestamp as close as possible to the
        ' moment the comment is inserted.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuotationwithinaQuote " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                ' Passing tempStr to TypeText gives the same result as the inline literal used in
                ' the earlier handlers.
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback that flags a section containing only one subheading.
    ''' </summary>
    Public Sub TwoSubheadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' "TwoSubheadings " names the handler, not the advice, so log readers must map labels back
        ' to handlers.
        CountsArray(TotalCounts) = "TwoSubheadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText("Avoid the use of single subheadings in a " & _
                "section (Chapter 3, 3.02, p. 62).")
            End With
            ' CountsValid is read fresh on each click, so changing it elsewhere in the class takes
            ' effect at the next button press.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback that suggests adding a heading at the selection.
    ''' </summary>
    Public Sub Missing(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Headings " & _
        "help guide the reader. A heading would go well here."

        ReDim Preserve CountsArray(TotalCounts)
        ' The label is "Missing ", which is what identifies this handler in the log.
        CountsArray(TotalCounts) = "Missing " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        ' If the selection covers existing text, that text is only the comment's anchor; it is not
        ' replaced, because the typing happens after Comments.Add.
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback that asks for a page break before a heading; it only adds a comment and does
    ''' not insert the break itself.
    ''' </summary>
    Public Sub NewPage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "This heading should start " & _
        "a new page. Insert a page break here."

        ReDim Preserve CountsArray(TotalCounts)
        ' The record is stored before the comment is added, so a document name change made later
        ' in the session does not affect this entry.
        CountsArray(TotalCounts) = "NewPage " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback that asks for clearer wording in a section heading.
    ''' </summary>
    Public Sub ClearHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Use clear, concise, and compelling language for names " & _
        "of section headings."

        ReDim Preserve CountsArray(TotalCounts)
        ' The label "ClearHeadings " matches the method name, as in every handler in this class.
        CountsArray(TotalCounts) = "ClearHeadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback that recommends using headings and subheadings.
    ''' </summary>
    Public Sub UseHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Use section headings and " & _
        "subheadings to guide the reader."

        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument names the document that has focus, which is assumed to be the one whose
        ' selection receives the comment.
        CountsArray(TotalCounts) = "UseHeadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback about choosing heading levels to show how passages relate.
    ''' </summary>
    Public Sub HeadingLevels(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Use level of heading to communicate " & _
        "the relationship of passages to one another."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HeadingLevels " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            ' Each handler repeats the same write block; a change to the log format or destination
            ' has to be made in every handler to stay consistent.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback describing level 1 heading formatting; levels 1 to 5 each have their own
    ''' handler with the same structure.
    ''' </summary>
    Public Sub Level1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Level 1 headings are centered, in " & _
        "bold print, and in 'Title Case' (Chapter 3, 3.03, " & _
        "pp. 62-63; see Table 3.1 and Figure 2.1)."

        ReDim Preserve CountsArray(TotalCounts)
        ' "Level1 " through "Level5 " differ only in the digit, so log parsing must read the whole
        ' label rather than a prefix.
        CountsArray(TotalCounts) = "Level1 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback describing level 2 heading formatting.
    ''' </summary>
    Public Sub Level2(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Level 2 headings are flush left, " & _
        "in bold print, and in 'Title Case' " & _
        "(Chapter 3, 3.03, pp. 62-63; see Table 3.1. and Figure 2.1)."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Level2 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                ' Only tempStr differs between the level handlers; the comment insertion steps are
                ' identical.
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback describing level 3 heading formatting.
    ''' </summary>
    Public Sub Level3(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        ' The three empty literals add no characters, so the text runs straight from "3.03, " into
        ' "pp. 62-63".
        tempStr = "Level 3 headings are indented, in " & _
        "bold print, and in 'Sentence case' (Chapter 3, 3.03, " & _
        "" & _
        "" & _
        "" & _
        "pp. 62-63; see Table 3.1 and Figure 2.1). The first " & _
        "sentence of the paragraph starts on the same line as " & _
        "the heading."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Level3 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback describing level 4 heading formatting.
    ''' </summary>
    Public Sub Level4(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Level 4 headings are indented, in " & _
        "bold print, italics, and in 'Sentence case' (Chapter 3, " & _
        "3.03, pp. 62-63; see Table 3.1). The first sentence of " & _
        "the paragraph starts on the same line as the heading."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Level4 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            ' As in the other handlers, the record is appended only when CountsValid is True, and
            ' TotalCounts still advances when it is not.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback describing level 5 heading formatting.
    ''' </summary>
    Public Sub Level5(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        ' The capitals in "NOT BOLD" are typed into the comment exactly as written; TypeText
        ' applies no case change.
        tempStr = "Level 5 headings are indented, NOT " & _
        "BOLD, italics, and in 'Sentence case' (Chapter 3, " & _
        "3.03, pp. 62-63; see Table 3.1). The first sentence " & _
        "of the paragraph starts on the same line as the heading."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Level5 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback advising against numbering or lettering headings.
    ''' </summary>
    Public Sub NoNUmbersandLetters(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Headings should not be labeled " & _
        "with numbers or letters (Chapter 3, 3.03, pp. 62-63)."

        ReDim Preserve CountsArray(TotalCounts)
        ' The label keeps the method name's own capitalization, "NoNUmbersandLetters ", so
        ' searches of the log must use that exact spelling.
        CountsArray(TotalCounts) = "NoNUmbersandLetters " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback recommending the preferred font and size; it adds advice only and does not
    ''' change the document's font.
    ''' </summary>
    Public Sub TimesNewRoman(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "The preferred font for APA papers is " & _
        "12-pt Times New Roman (Chapter 8, 8.03, p. 228)."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TimesNewRoman " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        ' The comment attaches to the selection wherever it is, so the user decides which text the
        ' advice applies to by selecting it first.
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback about spacing after punctuation; it only comments and does not change any
    ''' spacing in the document.
    ''' </summary>
    Public Sub Spacing(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "Single spacing is required after commas, " & _
        "colons, semicolons, and periods when used for " & _
        "initials and in references. Two spaces should follow " & _
        "the end of all punctuation-ending sentences within " & _
        "the text (Chapter 4, 4.01, p. 87)."

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Spacing " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            ' A file error here stops the handler before the increment below, so TotalCounts is
            ' left unchanged and the next click reuses the slot.
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            TotalCounts += 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon callback asking for double-spaced lines; like every handler here, it changes no
    ''' paragraph settings.
    ''' </summary>
    Public Sub DoubleSpace(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim tempStr As String
        tempStr = "All lines of the paper should be " & _
        "double-spaced. This includes the elimination of any " & _
        "extra spacing before or after the paragraph (Chapter 8, " & _
        "8.03, p. 229)."

        ReDim Preserve CountsArray(TotalCounts)
        ' This record ends with the active document's name, like every other handler's record.
        CountsArray(TotalCounts) = "DoubleSpace " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
                applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            With applicationObject.Selection
                .Comments. _
                Add(Range:=.Range)
                .TypeText(tempStr)
            End With
            If CountsValid = True Then
                Dim NewStreamWriter As New IO.StreamWriter(FILE_NAME, True)
                NewStreamWriter.WriteLine(CountsArray(TotalCounts))
                NewStreamWriter.Close()
            Else
                'don't write to the file
            End If
            ' After this increment, TotalCounts again equals CountsArray's length, which the next
            ' handler's ReDim relies on to add exactly one slot.
            TotalCounts += 1
        End With
    End Sub
End Class
