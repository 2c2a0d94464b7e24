' Ribbon callbacks that each attach a fixed piece of formatting feedback to a Word document as a
' comment and log the click. Each handler runs the same steps: grow the shared CountsArray by one
' slot at index TotalCounts, write a label line (handler name, UTC timestamp, document name)
' there, add a comment on the current selection and type the feedback into it, append the line to
' FILE_NAME only when CountsValid is True, then advance TotalCounts. CountsArray, TotalCounts,
' CountsValid, FILE_NAME and applicationObject are shared across the class, so handlers depend on
' TotalCounts only ever moving forward by one per click.
Imports CustomComments
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Linq
Imports System.IO

Partial Public Class ConnectTur36 : Implements IDTExtensibility2, IRibbonExtensibility, IComments


#Region "New Ribbon Code here"

    ''' <summary>
    ''' Called from the ribbon; the control argument is never read, so any button wired to this
    ''' callback produces the same page-break comment and the same "NewPage" log label.
    ''' </summary>
    Public Sub NewPage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve keeps earlier entries and makes TotalCounts the new upper bound; for
        ' example, with TotalCounts = 3 the array grows to indexes 0..3 and slot 3 is the one
        ' filled below.
        ReDim Preserve CountsArray(TotalCounts)
        ' The format string ends in a space and another " " is concatenated, so two spaces
        ' separate the time from the document name; UtcNow means the log is in UTC, not local
        ' time.
        CountsArray(TotalCounts) = "NewPage " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The comment is anchored to whatever range is selected, or to the insertion point if
        ' nothing is selected; adding it before TypeText is what sends the typed feedback into the
        ' new comment rather than into the document body.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' This text becomes the body of the comment just created.
        applicationObject.Selection.TypeText("This heading should start a new page. Insert a page break here.")
        ' When CountsValid is False the entry still stays in CountsArray in memory but never
        ' reaches the counts file.
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            ' Opening with append set to True adds the line to the end of an existing file, or
            ' creates the file if it is missing, so earlier log lines are never overwritten.
            sw.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the buffered line to disk and releases the file so the next click can
            ' open it again.
            sw.Close()
        End If
        ' Incrementing last keeps the invariant that TotalCounts is the next free slot; the next
        ' handler's ReDim then grows the array to fit it.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Follows the same log, comment, append, increment sequence; only the "UseHeadings" label and
    ''' the feedback text differ.
    ''' </summary>
    Public Sub UseHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UseHeadings " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use section headings and subheadings to guide the reader.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The "HeadingsConsistent" label lets log lines for this button be counted separately from the
    ''' other heading buttons.
    ''' </summary>
    Public Sub HeadingsConsistent(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HeadingsConsistent " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use consistent formatting for headings of the same level.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same steps as the other handlers; the label written to the log is "HeadingLevels" followed
    ''' by a space.
    ''' </summary>
    Public Sub HeadingLevels(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HeadingLevels " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use level of heading to communicate the relationship of passages to one another.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Positive feedback is logged exactly like a correction, so the counts file records praise
    ''' clicks alongside error clicks.
    ''' </summary>
    Public Sub NiceHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NiceHeadings " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Nice use of headings.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Comment text cites the style guide section and page; the log line still records only the
    ''' "OneSpace" label, not the text.
    ''' </summary>
    Public Sub OneSpace(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OneSpace " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use only one space between punctuation separating sentences (Turabian, A.1.1, p. 374).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The long feedback string is typed into the comment in a single TypeText call, so its full
    ''' length lands in the comment body unchanged.
    ''' </summary>
    Public Sub DoubleSpaceGeneral(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DoubleSpaceGeneral " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The paper should be double-spaced throughout except when using block quotations, tables and graphs in text, or in footnotes and references/bibliographies (Turabian, A.1.3, p. 375).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The label carries the "2" suffix, so its log entries stay distinct from any other
    ''' paragraph-indent label.
    ''' </summary>
    Public Sub ParagraphIndent2(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ParagraphIndent2 " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("All paragraphs should be indented using tabs except block quotations, which have their own format (Turabian, A.1.3, p. 375).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Margin feedback is logged under "Margins"; as in the other handlers, the document itself is
    ''' not reformatted, only commented.
    ''' </summary>
    Public Sub Margins(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Margins " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A paper in Turabian style should have 1 inch margins on all sides (Turabian, A.1.1, p. 374).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The curly quotation marks in the feedback are typed literally into the comment.
    ''' </summary>
    Public Sub ZeroToNine(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ZeroToNine " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Spell out all single-digit numbers from zero to nine (e.g., ‘two’ instead of ‘2’).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Gives the numerals-for-10-and-above rule for number-heavy texts; ZeroTo100 below gives the
    ''' opposite rule for texts with fewer numbers, and the reviewer picks which applies.
    ''' </summary>
    Public Sub TenorAbove(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TenorAbove " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("For a text that has more numerical data, express number(s) that are 10 or above in a paper as numerals (e.g., 10) (Turabian Chapter 23, 23.1.1, p. 319-320).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Spell-out-to-one-hundred feedback for texts with little numerical data; logged under
    ''' "ZeroTo100".
    ''' </summary>
    Public Sub ZeroTo100(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ZeroTo100 " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("For a text that has less numerical data spell out whole numbers (e.g., ‘one or twenty’ instead of ‘1 or 20’) from zero to one hundred (Turabian Chapter 23, 23.1.1, p. 319-320).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same sequence as the other handlers; label "BeginningaSentence" ties the log line back to
    ''' this button.
    ''' </summary>
    Public Sub BeginningaSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BeginningaSentence " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The word format of a number (e.g., 'Ten' instead of '10') should be used with any numbers that begin a sentence or title/heading.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Feedback for percentages and fractions is added as a comment on the selected number and
    ''' logged as "MathematicalExpression".
    ''' </summary>
    Public Sub MathematicalExpression(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MathematicalExpression " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number is cited in statistical/mathematical format as a percentage or a fraction, it should be expressed as a numeral (e.g., 16%) (Turabian Chapter 23, 23.1.3, p. 321-322).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Measurement feedback; like every handler here it reads ActiveDocument.Name for the log
    ''' before the comment is added.
    ''' </summary>
    Public Sub MeasurementExpression(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MeasurementExpression " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number is stated directly before a unit of measurement it should be expressed as a numeral (e.g., 10mg).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The feedback string ends with a trailing space, so that space also appears at the end of the
    ''' comment text.
    ''' </summary>
    Public Sub TimeDateandAge(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TimeDateandAge " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number is expressed as a time, date, or age then it is typically written as a numeral (e.g., 20 years) (Turabian Chapter 23, 23.1.5, p. 323). ")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Has its own "TimeDateandAge2" label, so its clicks are counted apart from the numeral-time
    ''' rule above even though both cover times.
    ''' </summary>
    Public Sub TimeDateandAge2(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TimeDateandAge2 " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When time is being presented in the increment of an hour, a half-hour, or quarter-hour, present the time in the word format with appropriate hyphenation (e.g., three-thirty) (Turabian Chapter 23, 23.1.5, p. 323).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Plural-number feedback; one click adds one comment and one log entry, and TotalCounts
    ''' advances by one.
    ''' </summary>
    Public Sub PluralNoApostrophe(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PluralNoApostrophe " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Whenever numbers are written in plural form they should not contain an apostrophe (e.g., 50s, sixties).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Comma-grouping feedback is logged under "CommaUse" with the same UTC timestamp format as the
    ''' other handlers.
    ''' </summary>
    Public Sub CommaUse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommaUse " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Commas are typically inserted for every three digits in a number unless commas do not commonly break up the number, such as in the instance of page numbers, temperature, serial numbers, etc.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The whole two-sentence feedback goes into one comment; the log gets only the "RomanNumerals"
    ''' label line.
    ''' </summary>
    Public Sub RomanNumerals(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RomanNumerals " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("If it is the norm to use Roman Numerals within a specific frame (e.g., Super Bowl), then it is best to not change to Arabic Numerals. If, however, it is an instance of seriation used throughout the paper, then Arabic Numerals are more commonly used.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Leading-zero feedback for decimals under one; same grow, record, comment, optional append
    ''' and increment sequence.
    ''' </summary>
    Public Sub Decimals(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Decimals " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Decimals should have a zero before the decimal point if the number is less than one.")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Last handler in the region; after it returns, TotalCounts again points one past the newest
    ''' entry in CountsArray.
    ''' </summary>
    Public Sub CommonandAcceptedNumbers(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonandAcceptedNumbers " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When expressing common fractions and commonly recognized numbers write out the number as a word (e.g., one sixth, or Ten Commandments).")
        If (CountsValid = True) Then
            'Add to the counts file
            Dim sw As New IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

#End Region

End Class
