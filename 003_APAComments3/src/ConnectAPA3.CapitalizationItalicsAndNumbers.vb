' Each public Sub is a ribbon callback that attaches a fixed APA-style note to whatever is
' selected in the active Word document and records that it was used. Every callback runs the same
' four steps over the class's shared state. First it grows CountsArray and stores a log line at
' index TotalCounts. Next it inserts a comment on the selection and types the guideline text.
' Then, only when CountsValid is set, it appends that log line to FILE_NAME. Last it advances
' TotalCounts, so the next click gets a fresh slot.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility

#Region "print and returns"


    ''' <summary>
    ''' Adds the paragraph-indentation note; it is the model that every other callback below copies
    ''' line for line, differing only in the log label and the note text.
    ''' </summary>
    Public Sub FormatParagraphs(ByVal control As IRibbonControl)

        ' The upper bound equals TotalCounts, so the array always has exactly one slot more than
        ' the number of finished calls. With TotalCounts = 0 it holds one element (index 0); after
        ' the increment, the next call resizes to upper bound 1. Preserve copies the earlier
        ' entries on every resize, so the log grows by one element per click.
        ReDim Preserve CountsArray(TotalCounts)
        ' The log line is the method's name as a label, then the UTC time formatted MM.dd.yyyy
        ' HH:mm:ss. That format string ends in a space and another " " follows, so two spaces
        ' separate the time from the document name. ActiveDocument is read here, before anything
        ' is inserted, so a failure at this point leaves the document and the counter unchanged.
        CountsArray(TotalCounts) = "FormatParagraphs " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        ' This literal is the exact text the user sees in the Word comment; the chapter, section
        ' and page citation is kept inside the string.
        Dim comment As String = "Paragraphs should be indented five to seven spaces (about 1/2 inch) except for abstracts, block quotations, titles and headings, table titles and notes, and figure captions (Chapter 8, 8.03, p. 229)."

        ' The comment is anchored to the current selection's range, whether that is a highlighted
        ' span or just the insertion point.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' TypeText must come right after Comments.Add, because the selection has moved into the
        ' new comment; typing here fills the comment rather than the body text.
        applicationObject.Selection.TypeText(comment)
        ' The file write is optional, but the in-memory CountsArray entry and the TotalCounts
        ' increment happen regardless, so memory and file can differ in length when logging is
        ' off.
        If CountsValid Then
        ' Passing True opens FILE_NAME in append mode, creating it if absent, so each click adds
        ' one line after the earlier ones instead of overwriting the file.
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        ' Closing right away flushes the line and releases the file before the callback returns,
        ' so the next click can reopen it.
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Adds the one-inch-margin note, logged under the label "Margins". If any step before the
    ''' increment throws, TotalCounts stays put and the next click reuses and overwrites the same
    ''' array slot.
    ''' </summary>
    Public Sub Margins(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Margins " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "APA style papers have one-inch margins (Chapter 8, 8.03, p. 228)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Adds a short left-alignment request, logged under "LeftJustify". The note text carries no
    ''' chapter citation, unlike the rest of this region.
    ''' </summary>
    Public Sub LeftJustify(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LeftJustify " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Left align in this text."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Flags improper seriation and explains bullets versus parenthesized letters. The label
    ''' "ImproperSeriation" is what identifies this button in the written log.
    ''' </summary>
    Public Sub ImproperSeriation(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ImproperSeriation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        ' The single quotes around (a) are part of the string, so they appear verbatim in the
        ' comment.
        Dim comment As String = "Improper seriation. If a series of notes are to be inserted in a paper and are not ordinal then the series should be indicated by bullet points within the paper and not by numbers. A series can also be noted within a sentence through the use of a lowercase letter of the alphabet in parentheses, for example '(a)' (Chapter 3, 3.04, pp. 63-65)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub



#End Region


#Region "Capitalization"


    ''' <summary>
    ''' First of the capitalization callbacks; it notes that major words in proper nouns and trade
    ''' names need capitals, logged as "ProperNounsTradeNames".
    ''' </summary>
    Public Sub ProperNounsTradeNames(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ProperNounsTradeNames " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Capitalization is required for major words in proper nouns and trade names (Chapter 4, 4.16 p. 102)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Requests capitalization of major words in titles and headings, with the same record, insert,
    ''' optional append and increment order as the callbacks above.
    ''' </summary>
    Public Sub TitlesandHeadings(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitlesandHeadings " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Capitalization is required in major words of titles and headings (Chapter 4, 4.15, p. 101)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes capitalization of factor names, and of variables and effects followed by
    ''' multiplication signs, logged as "VariablesFactorsandEffects".
    ''' </summary>
    Public Sub VariablesFactorsandEffects(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VariablesFactorsandEffects " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Capitalize the names of factors; also capitalize variables and effects when followed by multiplication signs (Chapter 4, 4.20, p. 104)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Asks for capitalized test and measure titles. Its log label "TestsandMeasures" keeps the
    ''' method's own casing, so log lines can be matched to methods by exact name.
    ''' </summary>
    Public Sub TestsandMeasures(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TestsandMeasures " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Capitalize titles of tests/measurement tools (Chapter 4, 4.18, p. 103)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub
#End Region

#Region "Italics"


    ''' <summary>
    ''' First of the italics callbacks; it covers book and periodical titles used within running
    ''' text, logged as "TitlesinText".
    ''' </summary>
    Public Sub TitlesinText(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitlesinText " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Italics are necessary in the use of titles of books and periodicals within the text (Chapter 4, 4.21, pp. 104-105)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Requests italics for a word referred to as a word or for slang, logged as "SpecificWord";
    ''' the citation page differs from TitlesinText although the section is the same.
    ''' </summary>
    Public Sub SpecificWord(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SpecificWord " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Italics are necessary when referring to a specific word or slang within the text (Chapter 4, 4.21, p. 105)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Requests italics for periodical names and volume numbers, logged as "Periodicals", following
    ''' the same four-step sequence.
    ''' </summary>
    Public Sub Periodicals(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Periodicals " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Italics are necessary when referencing a periodical or a periodical volume number (Chapter 4, 4.21, p. 105)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Requests italics for book titles, logged as "BookTitles". It overlaps TitlesinText in topic
    ''' but has its own label, so each button is counted separately.
    ''' </summary>
    Public Sub BookTitles(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BookTitles " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Italics are necessary when referencing book titles (Chapter 4, 4.21, p. 104)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub
#End Region


#Region "Numbers"


    ''' <summary>
    ''' First of the number-style callbacks; it notes that values of 10 and up are written as
    ''' numerals, logged as "TenorAbove".
    ''' </summary>
    Public Sub TenorAbove(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TenorAbove " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        ' The parenthesized example and the section reference are plain text inside the literal;
        ' nothing here inspects or changes numbers in the document.
        Dim comment As String = "When a number(s) is 10 or above in a paper, then the numeral(s) should be expressed as a numeral (e.g., 10) (Chapter 4, 4.31, pp. 111-112)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes that a number opening a sentence, title or heading is spelled out, logged as
    ''' "BeginningaSentence".
    ''' </summary>
    Public Sub BeginningaSentence(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BeginningaSentence " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        ' The single-quoted 'Ten' and '10' are literal characters in the comment text, not Visual
        ' Basic comment markers, because they sit inside the double-quoted string.
        Dim comment As String = "The word format of a number (e.g., 'Ten' instead of '10') should be used with any numbers that begin a sentence or title/heading (Chapter 4, 4.32, p. 112)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes that statistical or mathematical values such as percentages and fractions use
    ''' numerals, logged as "MathematicalExpression".
    ''' </summary>
    Public Sub MathematicalExpression(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MathematicalExpression " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "When a number is cited in statistical/mathematical format as a percentage or a fraction, it should be expressed as a numeral (e.g., 16%) (Chapter 4, 4.31, pp. 111-112)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes that a number directly before a unit of measurement uses a numeral, logged as
    ''' "MeasurementExpression"; it shares a citation with TenorAbove but is counted apart.
    ''' </summary>
    Public Sub MeasurementExpression(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MeasurementExpression " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "When a number is stated directly before a unit of measurement it should be expressed as a numeral (e.g., 10mg) (Chapter 4, 4.31, pp. 111-112)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes that times, dates and ages are written as numerals, logged as "TimeDateandAge".
    ''' </summary>
    Public Sub TimeDateandAge(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TimeDateandAge " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "When a number is expressed as a time, date, or age then it should be written as a numeral (e.g., 20 years) (Chapter 4, 4.31, pp. 111-112)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes that plural numbers take no apostrophe, logged as "PluralNoApostrophe"; the example
    ''' list in the string mixes a numeral form and a spelled form.
    ''' </summary>
    Public Sub PluralNoApostrophe(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PluralNoApostrophe " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Whenever numbers are written in plural form they should not contain an apostrophe (e.g., 50s, sixties) (Chapter 4, 4.38, p. 114)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Notes comma grouping every three digits and lists the kinds of numbers exempt from it,
    ''' logged as "CommaUse".
    ''' </summary>
    Public Sub CommaUse(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommaUse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Commas should be inserted for every three digits in a number unless commas do not commonly break up the number, such as in the instance of page numbers, temperature, serial numbers, etc. (Chapter 4, 4.37, p. 114)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Explains when to keep Roman numerals and when Arabic ones suit seriation, logged as
    ''' "RomanNumerals"; this is one of the longest notes typed into a comment.
    ''' </summary>
    Public Sub RomanNumerals(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RomanNumerals " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "If it is the norm to use Roman Numerals within a specific frame (e.g., Super Bowl), then it is best to not change to Arabic Numerals. If, however, it is an instance of seriation used throughout the paper, then Arabic Numerals are more commonly used (Chapter 4, 4.36, p. 114)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Last callback; it notes a leading zero for decimals below one, logged as "Decimals". Like
    ''' every callback here, it leaves TotalCounts one higher than on entry when it completes
    ''' normally.
    ''' </summary>
    Public Sub Decimals(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Decimals " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
        + " " + applicationObject.ActiveDocument.Name

        Dim comment As String = "Decimals should have a zero before the decimal point if the number is less than one (Chapter 4, 4.35, pp. 113-114)."

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(comment)
        If CountsValid Then
        Dim objwriter As New System.IO.StreamWriter(FILE_NAME, True)
        objwriter.WriteLine(CountsArray(TotalCounts))
        objwriter.Close()
    End If

        'increment ranges
        TotalCounts = TotalCounts + 1
    End Sub

#End Region

End Class
