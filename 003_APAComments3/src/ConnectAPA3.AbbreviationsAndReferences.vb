' Each public routine is a ribbon button callback that puts one fixed remark into the open Word
' document as a comment and logs the click. Every handler runs the same steps in the same order.
' It grows the shared CountsArray by one slot and fills slot TotalCounts with its own name, a UTC
' timestamp and the active document's name. It then adds a comment on the current selection and
' types the remark at the selection. Only when CountsValid is set does it append that entry to the
' text file named by FILE_NAME. TotalCounts is advanced last, so after a handler finishes it
' equals the number of entries recorded.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports System.IO
Imports Word = Microsoft.Office.Interop.Word


Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility


    ''' <summary>
    ''' Ribbon callback signature; the control argument is never read, so the body behaves the same
    ''' whichever control is wired to it.
    ''' </summary>
    Public Sub GeneralUse(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' ReDim Preserve sets the upper bound to TotalCounts while keeping earlier entries. With
        ' TotalCounts = 0 the array gets one element, index 0, so the assignment below is in
        ' range.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry reads like "GeneralUse MM.dd.yyyy HH:mm:ss  Paper.docx". The format string
        ' ends in a space and another space is concatenated, so two spaces separate the time from
        ' the document name. Reading ActiveDocument requires a document to be open.
        CountsArray(TotalCounts) = "GeneralUse " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' The comment is created before any text is typed. Swapping this line with the TypeText
        ' call would type the remark into the document at the selection before any comment exists.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        ' The remark ends with a chapter, section and page pointer in parentheses. The wording is
        ' a fixed literal per handler, so changing a message means editing this string.
        applicationObject.Selection.TypeText("When using an unfamiliar abbreviation for the first time, write out the full word and follow it with the abbreviation in parentheses. Then use only the abbreviation in all successive contexts (Chapter 4, 4.23, p. 107).")

        ' When CountsValid is false the entry still stays in CountsArray and TotalCounts still
        ' advances; only the file write is skipped.
        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            ' The line written is the same string just stored in the array, so the file and
            ' CountsArray hold matching entries in the same order.
            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        ' Incrementing last makes the next handler's ReDim add a fresh slot. After three clicks
        ' TotalCounts is 3, and the next ReDim gives indices 0 to 3, so entry 3 does not overwrite
        ' entry 2.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same sequence as GeneralUse; only the label at the start of the log entry and the remark
    ''' text differ. The label matches the Sub name, so log lines can be traced back to their
    ''' button.
    ''' </summary>
    Public Sub CommonAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonAbbreviations " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Abbreviations must fully be explained with the exception of those that are found as words in the dictionary (Chapter 4, 4.24, pp. 107-108).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Logged under the label "AbbBeginningaSentence", spelled exactly as the Sub name, so anything
    ''' filtering the log must match that text.
    ''' </summary>
    Public Sub AbbBeginningaSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AbbBeginningaSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        ' TypeText inserts the string literally, so the parentheses and semicolon inside the
        ' example appear as typed characters with the selection's current formatting.
        applicationObject.Selection.TypeText("When beginning a sentence, always use the written form (as opposed to an abbreviated form) of a word. When writing out the written word of the abbreviation at the beginning of a sentence the first letter should be capitalized in every part of the replacing word (e.g., S-Adenosyl); (Chapter 4, 4.30, p. 111).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The handler does not check what is selected, so the user's selection at the moment of the
    ''' click decides where the comment is anchored.
    ''' </summary>
    Public Sub LatinAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LatinAbbreviations " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Latin abbreviations are acceptable for use within parenthetical notation in a paper, but in text, Latin abbreviations should not be used and should be effectively written out so as not to take away from the professional manner of the writing (Chapter 4, 4.26, p. 108).")

        ' The file is opened and closed within each click rather than kept open, so the log on
        ' disk already holds this entry when the handler returns.
        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The in-memory entry is built before any Word call on the selection, so its timestamp
    ''' reflects the click rather than the end of the work.
    ''' </summary>
    Public Sub AbbPlural(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AbbPlural " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("When using the plural form of an abbreviation, do not use an apostrophe; only add an S (not in italics) to the end of the abbreviation (Chapter 4, 4.29, p. 110).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The body is otherwise identical to every other handler here, so a change to the logging
    ''' pattern has to be repeated in each Sub of this file.
    ''' </summary>
    Public Sub OverUnderUse(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OverUnderUse " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Avoid overuse or underuse of abbreviations (Chapter 4, 4.22, pp. 106-107).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Only the document's Name is logged, not its folder, so entries for two documents with the
    ''' same file name in different folders look alike in the log.
    ''' </summary>
    Public Sub ScientificUnitofMeasurement(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ScientificUnitofMeasurement " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("If a scientific unit of measurement is used following a numerical value, then abbreviations and symbols can be used; otherwise the units of measurements should be written out (Chapter 4, 4.27, pp. 108-109).")

        ' CountsValid is read on every click, so changing it between clicks turns file logging on
        ' or off from the next click onward without touching the in-memory list.
        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The remark is typed through the application's Selection rather than through the Comment
    ''' object returned by Add, so the result depends on where Word leaves the selection after Add.
    ''' </summary>
    Public Sub CommonJournalAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonJournalAbbreviations " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("The best rule of thumb is to assume that the reader is not familiar with the abbreviation and to write the word out the first time it appears, regardless of what scientific journal recognizes it (Chapter 4, 4.25, p. 108).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' First of the reference-page handlers. The log format and file handling match the
    ''' abbreviation handlers, so the label is the only thing that tells the groups apart in the
    ''' log.
    ''' </summary>
    Public Sub RefNewPage(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefNewPage " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("The reference page should start on a separate page (Chapter 2, 2.11, p. 37).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Unlike most handlers, this remark ends without a chapter and page pointer in parentheses.
    ''' </summary>
    Public Sub HeadingFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HeadingFormat " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("The reference page heading should be in non-bold regular font. It is not considered in the levels of headings for the paper.")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub RefHeading(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefHeading " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        ' The allowed headings are quoted with single quotes inside the Visual Basic string, which
        ' need no escaping; a double quote would have to be doubled.
        applicationObject.Selection.TypeText("The reference page heading should be either 'References' or 'Reference' (when there is only one) (Chapter 2, 2.11, p. 37).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Only the remark differs; TotalCounts is again advanced after the optional file write,
    ''' keeping the slot numbering shared with every other handler.
    ''' </summary>
    Public Sub HangingIndent(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HangingIndent " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("The reference page should be in hanging indent format (Chapter 2, 2.11, p. 37).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub RefDoubleSpace(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefDoubleSpace " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        ' This pointer gives a chapter and page but no section number, unlike the neighbouring
        ' reference remarks.
        applicationObject.Selection.TypeText("The reference page should be double-spaced (Chapter 6, p. 180).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The remark speaks to the writer about a reference with no matching citation. The handler
    ''' does not inspect the document, so the user decides when it applies.
    ''' </summary>
    Public Sub RefReferenceMismatch(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefReferenceMismatch " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("This reference does not have a corresponding citation in your paper. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same log-then-comment sequence; the entry label "RefReferenceDetails" is what distinguishes
    ''' these clicks from RefReferenceMismatch in the log.
    ''' </summary>
    Public Sub RefReferenceDetails(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefReferenceDetails " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("The references should be sufficient to back up the research but do not need to be tedious and unnecessarily lengthy (Chapter 2, 2.11, p. 37).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The remark holds a full sample reference followed by an element-by-element description. As
    ''' plain typed text, it cannot show the italics the description mentions.
    ''' </summary>
    Public Sub ExPeriodical(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ExPeriodical " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("An example of a typical reference of a periodical is as follows: Andrew, B. C. (2009). A study of child learning styles. Children Science Quarterly, 2(3), 120-142. The author surname and initials appear first followed by the year of publication in parentheses; the article title appears second; the journal name appears third in italics followed by volume number also in italics; the issue number follows in parentheses; and page numbers at the end (Chapter 6, 6.27-6.30, pp. 184-186).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The longest remark, with two sample references, one for an edited work. It is still a single
    ''' TypeText call, so the whole remark lands as one run of text.
    ''' </summary>
    Public Sub ExBooks(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ExBooks " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("All books should be referenced with author name and year first and title of the work in italics following surname and year (e.g., Smith, S. S. (2000). Child learning styles.). Location and publisher, 'Retrieved from' and a URL, or doi should follow the book title if applicable depending on availability. In the case of multiple editions replace the author name with the editor name and follow editor surname and initials with Ed. In parentheses (e.g., Samuel, S. S. (Ed.). (2003). Child learning styles.) (Chapter 7, 7.02, pp. 202-205).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Report remark built the same way as the book one: a rule, then a sample reference in
    ''' parentheses, then the chapter pointer.
    ''' </summary>
    Public Sub ExReports(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ExReports " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("In general, technical and research reports should be formatted as a book containing; author surname and year, title of the work, assigned number, location and publisher (e.g., Smith, S. S. (2000). Child learning styles (Contract No. 325). Washington, DC: SelneTra Publishing Inc.) (Chapter 7, 7.03, pp. 205-206).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The remark tells the writer to pick book or periodical format depending on where the
    ''' proceedings appear; the handler itself makes no such choice.
    ''' </summary>
    Public Sub ExMeetingsandSymposia(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ExMeetingsandSymposia " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Meetings and Symposia should be referenced in book or periodical format. If the proceedings are from a book then format the reference as a book, if the proceedings are part of a regular publication then it should be referenced in periodical format (Chapter 7, 7.04, pp. 206-207).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as the other example handlers; only the label and the sample reference for
    ''' unpublished work differ.
    ''' </summary>
    Public Sub ExUnpublishedSources(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ExUnpublishedSources " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Unpublished sources should be referenced with author surname and year, title of work in italics, and note stating unpublished paper (e.g., Smith, S. S. (2000). Child learning styles. Unpublished paper.) or other applicable statements (Chapter 7, 7.09, pp. 211-212).")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Positive feedback button. It runs the same logging and comment steps as the corrective
    ''' handlers, so these clicks appear in CountsArray and the log file alongside the others.
    ''' </summary>
    Public Sub RefGreatReferencePage(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefGreatReferencePage " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        applicationObject.Selection.TypeText("Great reference page!")

        If (CountsValid) Then
            Dim writer As StreamWriter

            ' Create or append an existing text file.
            writer = New StreamWriter(FILE_NAME, True)

            writer.WriteLine(CountsArray(TotalCounts))

            ' Must We must close the file.
            writer.Close()

        End If

        TotalCounts = TotalCounts + 1

    End Sub

End Class
