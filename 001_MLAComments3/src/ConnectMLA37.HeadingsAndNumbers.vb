' Each ribbon callback here drops a Word comment holding a fixed piece of writing advice at the
' current selection, and logs that use. The advice covers headings, numbers, data displays and
' figures. Every callback runs the same steps in the same order. It grows the shared CountsArray
' to index TotalCounts and stores a log line naming the callback. It then adds the comment and
' types its text, appends the line to FILE_NAME when CountsValid is True, and finally advances
' TotalCounts. The code depends on TotalCounts being the next free slot on entry, which holds only
' because every callback increments it as its last step.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Resources
Imports System.IO


Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2

    ' This is required to use Custom UI with Office 2010
    Implements IRibbonExtensibility

    '  Store the Count in a State file

    Sub NewPage(ByVal control As IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, so the array holds TotalCounts + 1
        ' slots and keeps earlier entries. With TotalCounts at 0 the first call makes one slot at
        ' index 0; at 3 it makes four slots. Every call copies the whole array.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is the callback name, a space, the UTC time as month.day.year
        ' hour:minute:second, and the document name. The format string ends in a space and another
        ' " " is then added, so two spaces separate the time from the name. The prefix always
        ' equals the Sub's own name, so log lines map back to buttons.
        CountsArray(TotalCounts) = "NewPage " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' Comments.Add anchors a new Word comment to the selected range; with nothing selected it
        ' sits at the insertion point.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' TypeText writes wherever the selection now is, so it must follow Comments.Add, which
        ' leaves the selection inside the new comment. Run first, it would type over the selected
        ' document text.
        applicationObject.Selection.TypeText("This heading should start a new page. Insert a page break here.")
        'write the count array to disk
        If CountsValid = True Then
            ' The True argument opens FILE_NAME for appending and creates it if absent, so each
            ' call adds one line rather than rewriting the log.
            Dim sw As New StreamWriter(FILE_NAME, True)
            ' Only the newest entry is written, because earlier entries reached the file in their
            ' own calls. The file therefore matches the array only while CountsValid stays True.
            sw.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the buffered line to disk. If opening or writing throws, the increment
            ' below is skipped, so the next callback resizes to the same bound and overwrites this
            ' slot.
            sw.Close()
        End If

        ' Advancing last makes TotalCounts both the number of logged uses and the index the next
        ' callback fills. When CountsValid is False the entry still counts but exists only in
        ' memory.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same sequence as NewPage, logged as UseHeadings; the comment asks for section headings and
    ''' subheadings.
    ''' </summary>
    Sub UseHeadings(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UseHeadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use section headings and subheadings to guide the reader.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub


    ''' <summary>
    ''' Logged as HeadingsConsistent; the comment asks for matching formatting across headings of
    ''' one level.
    ''' </summary>
    Sub HeadingsConsistent(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HeadingsConsistent " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use consistent formatting for headings of the same level.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as HeadingLevels; the comment ties heading level to how passages relate.
    ''' </summary>
    Sub HeadingLevels(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HeadingLevels " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use level of heading to communicate the relationship of passages to one another.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as NiceHeadings; unlike its neighbours the comment is praise rather than a
    ''' correction.
    ''' </summary>
    Sub NiceHeadings(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NiceHeadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Nice use of headings.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as ZeroToNine; the comment text contains typographic single quotes, which TypeText
    ''' inserts as they are.
    ''' </summary>
    Sub ZeroToNine(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ZeroToNine " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Typically spell out all single-digit numbers from zero to nine (e.g., ‘two’ instead of ‘2’).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as TenorAbove; this advice is the counterpart of ZeroToNine, covering numbers of 10
    ''' and above.
    ''' </summary>
    Sub TenorAbove(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TenorAbove " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number(s) is 10 or above in a paper, then the numeral(s) are typically expressed as a numeral (e.g., 10).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as ZeroTo100; the comment offers spelling out whole numbers up to one hundred as an
    ''' accepted alternative.
    ''' </summary>
    Sub ZeroTo100(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ZeroTo100 " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("It is acceptable to spell out whole numbers (e.g., ‘one or twenty’ instead of ‘1 or 20’) from zero to one hundred.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as BeginningaSentence; the inserted text carries its own MLA section reference in
    ''' parentheses.
    ''' </summary>
    Sub BeginningaSentence(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BeginningaSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The word format of a number (e.g., 'Ten' instead of '10') should be used with any numbers that begin a sentence or title/heading (MLA, Chapter 3, 3.5.2, 82).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as MathematicalExpression; the comment covers percentages and fractions written as
    ''' numerals.
    ''' </summary>
    Sub MathematicalExpression(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MathematicalExpression " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number is cited in statistical/mathematical format as a percentage or a fraction, it should be expressed as a numeral (e.g., 16%) (MLA, Chapter 3, 3.5.4, 83).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as MeasurementExpression; the comment covers numbers placed directly before a unit.
    ''' </summary>
    Sub MeasurementExpression(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MeasurementExpression " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number is stated directly before a unit of measurement it should be expressed as a numeral (e.g., 10mg).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as TimeDateandAge; the comment covers times, dates and ages written as numerals.
    ''' </summary>
    Sub TimeDateandAge(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TimeDateandAge " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a number is expressed as a time, date, or age then it is typically written as a numeral (e.g., 20 years).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as PluralNoApostrophe; the comment covers plural numbers without apostrophes.
    ''' </summary>
    Sub PluralNoApostrophe(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PluralNoApostrophe " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Whenever numbers are written in plural form they should not contain an apostrophe (e.g., 50s, sixties).(MLA, Chapter 3, 3.2.7g, 75).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as CommaUse; the comment covers digit-group commas and their listed exceptions.
    ''' </summary>
    Sub CommaUse(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommaUse " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Commas are typically inserted for every three digits in a number unless commas do not commonly break up the number, such as in the instance of page numbers, temperature, serial numbers, etc. (MLA, Chapter 3, 3.5.3, 83)")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as CommonandAcceptedNumbers; the comment covers common fractions and familiar numbers
    ''' written as words.
    ''' </summary>
    Sub CommonandAcceptedNumbers(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The line continuations split one expression across three lines, so the stored entry has
        ' the same layout as in the one-line callbacks.
        CountsArray(TotalCounts) = "CommonandAcceptedNumbers " & _
        Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The three literals are joined with no separator, so every piece but the last ends in a
        ' space to keep the words apart in the comment.
        applicationObject.Selection.TypeText("When expressing common fractions " & _
        "and commonly recognized numbers write out the number as a word " & _
        "(e.g., one sixth, or Ten Commandments).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as OrdinalandCardinal; the comment gives one example of each kind of number.
    ''' </summary>
    Sub OrdinalandCardinal(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OrdinalandCardinal " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Ordinal numbers should be treated the same as cardinal numbers (e.g., ordinal - sixth grade, cardinal- six grades).")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as DataDisplaysPurpose; this starts the callbacks about tables, graphs and figures.
    ''' </summary>
    Sub DataDisplaysPurpose(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DataDisplaysPurpose " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The literal ends with a space, which TypeText inserts too, so the comment text finishes
        ' with a trailing blank.
        applicationObject.Selection.TypeText("Data displays are important to organize the material and relay the information to the reader, are mathematically efficient, and can lighten up an overwhelming amount of text heavy information in a manuscript by providing visual stimulation. ")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub


    ''' <summary>
    ''' Logged as TablesEfficiency; the comment lists what a data display's design should achieve.
    ''' </summary>
    Sub TablesEfficiency(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesEfficiency " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' As in CommonandAcceptedNumbers, each continued literal ends with a space, and the final
        ' one also leaves a trailing blank in the comment.
        applicationObject.Selection.TypeText("To efficiently prepare a data display, " & _
        "make sure the design is organized, fulfills a primary purpose, and is flexible " & _
        "for use with different kinds of data. ")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub


    ''' <summary>
    ''' Logged as TablesOverUse; the comment warns that too many graphs and tables disturb the
    ''' paper's flow.
    ''' </summary>
    Sub TablesOverUse(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesOverUse " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The curly apostrophe in the literal is typed into the comment unchanged.
        applicationObject.Selection.TypeText("Don’t overuse graphs and tables within " & _
        "your paper because it will disrupt the flow and layout of the paper.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as TablesFiguresNumbering; the inserted text covers numbering with Arabic numerals
    ''' and also includes the reproduction-permission sentence.
    ''' </summary>
    Sub TablesFiguresNumbering(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFiguresNumbering " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The literals join into two sentences, the second identical to the text of
        ' TablesFiguresPermission, so either button yields that sentence.
        applicationObject.Selection.TypeText("Arabic numerals should be used to number tables and figures in the order that they appear. " & _
        "Any reproduced data tables, figures, or displays must first have written permission " & _
        "from the copyright holder and then must cite proper credit within the table caption.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as TablesFiguresPermission; the comment holds only the permission sentence.
    ''' </summary>
    Sub TablesFiguresPermission(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFiguresPermission " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Any reproduced data tables, figures, or displays must first have written permission " & _
        "from the copyright holder and then must cite proper credit within the table caption.")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Logged as FigureUse; the comment asks that a figure add information without repeating the
    ''' text, and its literal ends in a trailing space.
    ''' </summary>
    Sub FigureUse(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureUse " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' Any text selected when the button is pressed is left untouched in the document body,
        ' because Comments.Add moved the selection into the new comment first.
        applicationObject.Selection.TypeText("A figure within the text of a paper should provide necessary information and add to, without repeating, what is already stated in the text. ")
        'write the count array to disk
        If CountsValid = True Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts += 1
    End Sub

End Class
