' Ribbon button handlers that each put one fixed piece of writing advice into a new Word comment
' at the user's current selection. The advice is mostly about page numbers, tables and figures.
' Every handler runs the same steps in the same order. It grows the shared CountsArray by one slot
' and records a line with its own name, the UTC time and the active document's name. It then adds
' the comment, types the advice, appends the record to FILE_NAME when CountsValid is set, and
' finally advances TotalCounts. CountsArray, TotalCounts, CountsValid, FILE_NAME and
' applicationObject are class state shared with the other parts of ConnectTur36.
Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.IO
Imports CustomComments

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments

    ''' <summary>
    ''' Has the shape of a ribbon button callback: the pressed control is passed in but never read,
    ''' so the method behaves the same whichever button calls it. This one advises treating ordinal
    ''' and cardinal numbers alike, and its steps are the template that every other handler here
    ''' repeats.
    ''' </summary>
    Public Sub OrdinalandCardinal(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts and keeps the existing entries. With
        ' TotalCounts = 3 the array gets slots 0 to 3 and this call fills slot 3. This only works
        ' while TotalCounts equals the number of entries already recorded, which holds because
        ' each handler increments it exactly once at its end.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is the handler's name, the UTC time as month.day.year with a 24-hour clock,
        ' then the document name. The trailing space in the format string plus the added " " leave
        ' two spaces before the name. Reading ActiveDocument throws when no document is open,
        ' which ends the handler before any comment is made.
        CountsArray(TotalCounts) = "OrdinalandCardinal " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        ' The comment is added through the Selection, so Word moves the insertion point into the
        ' new comment. The TypeText on the next line therefore fills the comment instead of
        ' replacing the selected document text. Reversing these two steps would overwrite what the
        ' user had selected.
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Ordinal numbers should be treated the same as cardinal numbers (e.g., ordinal - sixth grade, cardinal- six grades).")
        ' The record stays in CountsArray whatever CountsValid is; the flag only decides whether
        ' it is also written to disk. The writer opens FILE_NAME in append mode, creating the file
        ' if it is absent, and closes it after one line, so each click reaches the file on its
        ' own.
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' The counter is incremented last. If an exception occurs in any earlier step, TotalCounts
        ' is unchanged, and the next handler call reuses and overwrites the same array slot.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same record, comment, type and append sequence, telling the writer that the paper must
    ''' include page numbers, with the Turabian section cited in the text.
    ''' </summary>
    Public Sub PageNumbersInclude(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The first word of every record is the handler's own name, so lines in FILE_NAME can be
        ' grouped per button to count how often each piece of advice is used.
        CountsArray(TotalCounts) = "PageNumbersInclude " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Include page numbers in your paper (Turabian A.1.4, p. 375-376). .")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises where the page number belongs: centred in the footer, or centred or flush right in
    ''' the header.
    ''' </summary>
    Public Sub PageNumbersLocation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is built before the comment is added, so it is stored even if the comment
        ' step fails afterwards.
        CountsArray(TotalCounts) = "PageNumbersLocation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("The page number should appear centered in the footer, or centered or flush right in the header (Turabian A.1.4, p. 375-376).")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that numbering starts on the first page of the paper and does not count the title
    ''' page.
    ''' </summary>
    Public Sub PageNumbersStart(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PageNumbersStart " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        ' The advice string ends with an extra " ." after the sentence, and it is typed into the
        ' comment exactly as written.
        applicationObject.Selection.TypeText("Page numbers should begin on the first page of your paper, not counting the title page (Turabian A.1.4, p. 375-376). .")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises using Arabic numerals for page numbers, with a short example sequence in the text.
    ''' </summary>
    Public Sub PageNumbersArabic(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PageNumbersArabic " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Page numbers should appear as Arabic numerals (e.g., 1, 2, 3).")
        ' This block is identical in every handler and differs only in which record it writes,
        ' namely the slot filled a few lines above.
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Explains why data displays are worth including: they organise material and lighten heavy
    ''' text.
    ''' </summary>
    Public Sub DataDisplaysPurpose(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DataDisplaysPurpose " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        ' The trailing space in this advice becomes part of the comment text.
        applicationObject.Selection.TypeText("Data displays are important to organize the material and relay the information to the reader, are mathematically efficient, and can lighten up an overwhelming amount of text heavy information in a manuscript by providing visual stimulation. ")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that a data display should be organised, serve one primary purpose and work with
    ''' different kinds of data.
    ''' </summary>
    Public Sub TablesEfficiency(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesEfficiency " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("To efficiently prepare a data display, make sure the design is organized, fulfills a primary purpose, and is flexible for use with different kinds of data. ")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Warns against using too many graphs and tables because they break up the flow of the paper.
    ''' </summary>
    Public Sub TablesOverUse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesOverUse " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        ' The apostrophe here is a typographic character and is typed into the comment unchanged.
        applicationObject.Selection.TypeText("Don’t overuse graphs and tables within your paper because it will disrupt the flow and layout of the paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Gives the numbering rule for tables and figures, followed by the full permission and credit
    ''' text that TablesFiguresPermission inserts on its own.
    ''' </summary>
    Public Sub TablesFiguresNumbering(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFiguresNumbering " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        ' Changing the permission sentence here without also changing TablesFiguresPermission
        ' makes the two buttons give different wording for the same rule.
        applicationObject.Selection.TypeText("Arabic numerals should be used to number tables and figures in the order that they appear. Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Inserts only the permission and credit rule. The same sentence also appears at the end of
    ''' the TablesFiguresNumbering text.
    ''' </summary>
    Public Sub TablesFiguresPermission(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFiguresPermission " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that a figure should add information to the text rather than repeat it.
    ''' </summary>
    Public Sub FigureUse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureUse " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("A figure within the text of a paper should provide necessary information and add to, without repeating, what is already stated in the text. ")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that a figure needs both a legend and a caption, and explains in brackets what each
    ''' one covers.
    ''' </summary>
    Public Sub FigureDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureDesign " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("A figure should contain both a legend (discussion of icons within the figure) and a caption (discussion of figure outside of and below the figure). ")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that a figure must make sense without the surrounding text. It then adds, word for
    ''' word, the consistency sentence that Figureconsistency inserts by itself.
    ''' </summary>
    Public Sub FigureStandALone(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureStandALone " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        ' Two sentences, so the comment holds two rules. The second must be kept in step with
        ' Figureconsistency if either one is edited.
        applicationObject.Selection.TypeText("Although discussed and referenced in the text, a figure should be able to stand alone without having read the text. Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Inserts only the rule that related figures of similar priority should take up similar space.
    ''' </summary>
    Public Sub Figureconsistency(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Figureconsistency " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Inserts four rules about tables in one comment: mention highlights in the text, avoid
    ''' repeating the text, combine duplicate tables and keep one format.
    ''' </summary>
    Public Sub TablesText(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesText " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        ' The last two sentences are the same as the texts of TablesCombine and TablesFormat, so
        ' this button covers what those two insert separately.
        applicationObject.Selection.TypeText("Important highlights of tables should be mentioned in text and the reader should be directed to specific and important information. However, the table itself should not be a repeat of what the text has already explained. If two tables repeat the same data it is best to combine these tables into one. All tables should have the same format throughout the paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Inserts only the advice to merge two tables that repeat the same data.
    ''' </summary>
    Public Sub TablesCombine(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesCombine " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("If two tables repeat the same data it is best to combine these tables into one. ")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Inserts only the rule that all tables in the paper share one format.
    ''' </summary>
    Public Sub TablesFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFormat " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("All tables should have the same format throughout the paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises limiting a table to information relevant to its primary purpose and organising it
    ''' rationally.
    ''' </summary>
    Public Sub TableDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableDesign " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("The table should contain a limited amount of information and focus on only what is necessary and relevant to the primary purpose. A table should have a clear and intelligent design that is organized rationally.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that table titles be direct and concise, neither wordy nor vague.
    ''' </summary>
    Public Sub TableTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableTitles " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Table titles should be direct and concise with a balance between wordiness and vagueness.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Explains that headings inside a table make its structure clear.
    ''' </summary>
    Public Sub TableHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableHeadings " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Headings within the table provide clarity and establish how the format is structured.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises keeping decimal values consistent within a table.
    ''' </summary>
    Public Sub TableDecimals(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableDecimals " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("Be consistent with decimal values within the table. ")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Advises that a presentation is too complicated and suggests splitting the data into several
    ''' tables or graphs and combining them with text.
    ''' </summary>
    Public Sub TooComplicated(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TooComplicated " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim oComment As Word.Comments = applicationObject.Selection.Comments
        Dim oRng As Word.Range = applicationObject.Selection.Range
        oComment.Add(oRng)
        applicationObject.Selection.TypeText("The way you are presenting this concept or data is too complicated or confusing for your readers. Consider separating your data/points into multiple tables or graphs and presenting in combination with text to increase clarity and readability.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' This is the only handler whose advice addresses the reader directly about their own
        ' presentation rather than stating a general rule. Like the others, the record is appended
        ' to FILE_NAME only when CountsValid is set.
        TotalCounts += 1
    End Sub
#Region "Paste Tear Off for Functions"
#End Region
End Class
