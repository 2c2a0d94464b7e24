' Ribbon button handlers that each drop a fixed piece of writing advice on figures, tables, data
' presentation or abbreviations into a new Word comment at the user's selection. Every handler
' runs the same steps in the same order. It stores a usage record (its own name, the UTC time and
' the active document's name) in the shared CountsArray at index TotalCounts. It then adds the
' comment and types the advice. Only when CountsValid is True does it append that record as one
' line to the file named by FILE_NAME. TotalCounts advances at the end of each completed call, so
' it is both the next free slot and the number of completed records.
Option Explicit On

Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    'Counts the total number of times the user request a comment
    'text file name and path
    'Boolean that determines whether data is stored.

#Region "Comments: Figures"

    ''' <summary>
    ''' Ribbon callback; the control argument is never read, so any control wired to this method
    ''' gets the same result. Its record starts with the literal "FigureDesign", which is what tells
    ''' its log lines apart from the other handlers' lines.
    ''' </summary>
    Public Sub FigureDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' ReDim Preserve sets the upper bound to TotalCounts and keeps earlier records. With
        ' TotalCounts at 0 the array gets one slot (index 0). After three completed calls it holds
        ' indexes 0 to 2, and the fourth call grows it to index 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The format string itself ends in a space and another space is concatenated, so the time
        ' and the document name are separated by two spaces. ActiveDocument is read here, before
        ' the comment is added; with no document open Word raises an error, and the handler stops
        ' before anything is typed or counted.
        CountsArray(TotalCounts) = "FigureDesign" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        ' The comment is anchored to the current selection's range; with a collapsed selection
        ' (only an insertion point) it attaches at that point.
        Dim rng As Word.Range = applicationObject.Selection.Range


        ' Comments.Add is called without text, and the TypeText call that follows relies on Word
        ' leaving the selection inside the new comment. Keep these two calls in this order, or the
        ' advice would replace the selected text in the document body.
        cmt.Add(rng)
        applicationObject.Selection.TypeText("A figure should contain both a legend (discussion of icons within the figure) and a caption (discussion of figure outside of and below the figure). ")


        ' File logging is optional. When CountsValid is False the record still stays in
        ' CountsArray and TotalCounts still advances; only the disk copy is skipped.
        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            ' The True argument opens FILE_NAME for appending and creates the file if it is
            ' absent, so each call adds one line after the earlier ones instead of overwriting
            ' them.
            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            ' Closing right after the single write flushes the line to disk and releases the file,
            ' so the file is not held open between button clicks.
            writer.Close()

        End If

        ' The increment comes last, so an exception in any earlier step leaves TotalCounts
        ' unchanged. The next call then reuses the same slot and overwrites the record that was
        ' built but never completed.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same record, comment and logging sequence as FigureDesign, tagged "FigureStandALone". Its
    ''' advice also includes the sentence that Figureconsistency types on its own.
    ''' </summary>
    Public Sub FigureStandALone(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureStandALone" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        ' The advice is typed in one TypeText call with no line breaks, so it lands in the comment
        ' as a single paragraph.
        applicationObject.Selection.TypeText("Although discussed and referenced in the text, a figure should be able to stand alone without having read the text. Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types only the figure-spacing advice. It shares CountsArray, TotalCounts and FILE_NAME with
    ''' every other handler here, so its records interleave with theirs in call order.
    ''' </summary>
    Public Sub Figureconsistency(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Because TotalCounts is shared, the slot filled here is whatever the previous handlers
        ' left; after five completed calls to any handlers, this record goes to index 5.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Figureconsistency" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        applicationObject.Selection.TypeText("Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

#End Region

#Region "Comments: Tables"

    ''' <summary>
    ''' Broad table advice. Its text contains the sentences that TablesCombine and TablesFormat type
    ''' separately, so using it together with either of them puts that wording in two comments.
    ''' </summary>
    Public Sub TablesText(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' The record's first word is the handler name written as a literal. Renaming the method
        ' does not change the log tag, so the tag has to be edited by hand to match.
        CountsArray(TotalCounts) = "TablesText" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        applicationObject.Selection.TypeText("Important highlights of tables should be mentioned in text and the reader should be directed to specific and important information. However, the table itself should not be a repeat of what the text has already explained. If two tables repeat the same data it is best to combine these tables into one. All tables should have the same format throughout the paper.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the table-merging advice; the trailing space in its text is kept inside the comment.
    ''' </summary>
    Public Sub TablesCombine(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesCombine" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        applicationObject.Selection.TypeText("If two tables repeat the same data it is best to combine these tables into one. ")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            ' Each handler opens and closes its own writer, so no stream is shared between calls
            ' and each record is written on its own.
            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the advice on consistent table formatting, following the usual record, comment,
    ''' optional log and increment sequence.
    ''' </summary>
    Public Sub TablesFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' Date.UtcNow gives Coordinated Universal Time rather than the user's local clock, and
        ' "HH" prints the hour on a 24-hour scale, so records from different machines sort by the
        ' same clock.
        CountsArray(TotalCounts) = "TablesFormat" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        applicationObject.Selection.TypeText("All tables should have the same format throughout the paper.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the advice on limiting a table to relevant information and giving it a rational
    ''' layout.
    ''' </summary>
    Public Sub TableDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' Only the document's Name goes into the record, not its full path, so two open documents
        ' with the same name produce records that cannot be told apart.
        CountsArray(TotalCounts) = "TableDesign" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        applicationObject.Selection.TypeText("The table should contain a limited amount of information and focus on only what is necessary and relevant to the primary purpose. A table should have a clear and intelligent design that is organized rationally.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the advice on concise table titles.
    ''' </summary>
    Public Sub TableTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableTitles" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        ' The new comment joins the Comments collection of the selection, which is what places it
        ' beside the chosen text in Word's comment pane.
        cmt.Add(rng)
        applicationObject.Selection.TypeText("Table titles should be direct and concise with a balance between wordiness and vagueness.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the advice that table headings should show how the table is structured.
    ''' </summary>
    Public Sub TableHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableHeadings" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        applicationObject.Selection.TypeText("Headings within the table provide clarity and establish how the format is structured.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            ' The record written is the one just stored at the current TotalCounts index, so the
            ' file line and the array entry are the same string.
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the advice on consistent decimal values; its text ends with a space that is kept in
    ''' the comment.
    ''' </summary>
    Public Sub TableDecimals(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableDecimals" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        applicationObject.Selection.TypeText("Be consistent with decimal values within the table. ")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Types the advice to split an overly complex presentation into several tables or graphs
    ''' combined with text.
    ''' </summary>
    Public Sub TooComplicated(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TooComplicated" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        ' If the Add call fails, for example because the selection cannot take a comment, the
        ' record from the line above remains in the array but is neither logged nor counted.
        cmt.Add(rng)


        applicationObject.Selection.TypeText("The way you are presenting this concept or data is too complicated or confusing for your readers. Consider separating your data/points into multiple tables or graphs and presenting in combination with text to increase clarity and readability.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub


#End Region

#Region "Comments: Presentation of Data"

    ''' <summary>
    ''' First of three handlers that suggest another form for a passage; this one proposes plain
    ''' text.
    ''' </summary>
    Public Sub PresentasText(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasText" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        ' The advice text is fixed; nothing from the selected range is read or inserted into it.
        applicationObject.Selection.TypeText("By presenting this section as text, you may significantly increase its clarity or readability for your audience.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Suggests turning the selected passage into a graph; otherwise identical to PresentasText
    ''' apart from its tag and wording.
    ''' </summary>
    Public Sub PresentasGraph(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasGraph" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        applicationObject.Selection.TypeText("By presenting this section as a graph, you may significantly increase its clarity or readability for your audience.")

        ' The check compares CountsValid with True explicitly, which for a Boolean is the same as
        ' testing the value directly.
        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Suggests presenting the selected passage as a table, with the same steps as the two handlers
    ''' above.
    ''' </summary>
    Public Sub PresentasTable(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasTable" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        applicationObject.Selection.TypeText("By presenting this section as a table, you may significantly increase its clarity or readability for your audience.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            ' When CountsValid is True, StreamWriter's default encoding decides how non-ASCII
            ' characters in the document name appear in the file.
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

#End Region

#Region "Comments: Abbreviations, Acronyms, and Initializations"

    ''' <summary>
    ''' Types the general rule for introducing an unfamiliar abbreviation once in full and
    ''' abbreviating it afterwards.
    ''' </summary>
    Public Sub GeneralUse(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GeneralUse" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        applicationObject.Selection.TypeText("When using an unfamiliar abbreviation for the first time, write out the full word and follow it with the abbreviation in parentheses. Then use only the abbreviation in all successive contexts.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Types the rule that abbreviations must be explained unless they appear as words in a
    ''' dictionary.
    ''' </summary>
    Public Sub CommonAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonAbbreviations" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range
        cmt.Add(rng)
        applicationObject.Selection.TypeText("Abbreviations must fully be explained with the exception of those that are found as words in the dictionary.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule on writing out an abbreviation that starts a sentence, including a hyphenated
    ''' capitalization example.
    ''' </summary>
    Public Sub AbbBeginningaSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' The record's tag is the only place the handler name appears at run time, so log analysis
        ' depends on these tag strings staying unique across handlers.
        CountsArray(TotalCounts) = "AbbBeginningaSentence" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range
        cmt.Add(rng)
        applicationObject.Selection.TypeText("When beginning a sentence, always use the written form (as opposed to an abbreviated form) of a word. When writing out the written word of the abbreviation at the beginning of a sentence the first letter should be capitalized in every part of the replacing word (e.g., S-Adenosyl).")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the advice on Latin abbreviations, which are allowed inside parentheses but not in
    ''' running text.
    ''' </summary>
    Public Sub LatinAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LatinAbbreviations" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range


        cmt.Add(rng)
        applicationObject.Selection.TypeText("Latin abbreviations are acceptable for use within parenthetical notation in a paper, but in text, Latin abbreviations are typically not be used and should be written out so as not to take away from the professional manner of the writing.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule on forming plurals of abbreviations without an apostrophe.
    ''' </summary>
    Public Sub AbbPlural(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AbbPlural" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range

        cmt.Add(rng)
        ' The typed string is inserted verbatim, including its closing reference text.
        applicationObject.Selection.TypeText("When using the plural form of an abbreviation, do not use an apostrophe; only add an S (not in italics) to the end of the abbreviation M330.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types a one-line reminder about overusing or underusing abbreviations.
    ''' </summary>
    Public Sub OverUnderUse(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OverUnderUse" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range
        cmt.Add(rng)
        applicationObject.Selection.TypeText("Avoid overuse or underuse of abbreviations.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule that units may be abbreviated only after a numeric value.
    ''' </summary>
    Public Sub ScientificUnitofMeasurement(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ScientificUnitofMeasurement" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range
        cmt.Add(rng)
        applicationObject.Selection.TypeText("If a scientific unit of measurement is used following a numerical value, then abbreviations and symbols can be used; otherwise the units of measurements should be written out.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the advice to spell out an abbreviation on its first use whatever a journal accepts;
    ''' it is the last handler in the abbreviations group.
    ''' </summary>
    Public Sub CommonJournalAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonJournalAbbreviations" + " " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim cmt As Word.Comments = applicationObject.Selection.Comments
        Dim rng As Word.Range = applicationObject.Selection.Range
        cmt.Add(rng)
        applicationObject.Selection.TypeText("The best rule of thumb is to assume that the reader is not familiar with the abbreviation and to write the word out the first time it appears, regardless of what scientific journal recognizes it.")

        If CountsValid = True Then

            Dim writer As System.IO.StreamWriter

            writer = New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))

            writer.Close()

        End If

        ' As in every handler, the counter advances even when logging is off, so TotalCounts
        ' counts completed comment insertions, not lines in the file.
        TotalCounts = TotalCounts + 1
    End Sub

#End Region

End Class
