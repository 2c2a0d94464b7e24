Option Strict Off
Option Explicit On
Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.IO
Imports System
Imports System.Xml                       'Enables RIBBON. Right click on references/ select Add Reference, then SYSTEM.XML, then OK.

Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility   'IRibbonExtensibility must be implemented, enables call back routines for Ribbon

    '******************** REFERENCES COMMENTS *************************

    '********************** Meetings and Symposia *****************************************************

    Public Sub RefMeetingsandSymposia(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' ReDim Preserve grows the array to TotalCounts + 1 slots and keeps the earlier
        ' entries, so the new entry always sits at index TotalCounts. When TotalCounts is 0
        ' this gives a single slot. Every click copies the whole array once.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        ' The log line is tag, UTC time and document name, for example "RefMeetingsandSymposia
        ' 03.14.2015 09:05:07  Essay.docx". The format string ends in a space and another
        ' space is added, so two spaces come before the name. ActiveDocument is read here,
        ' before anything is inserted. With no open document the call fails before the comment
        ' is added, TotalCounts stays unchanged, and the next click reuses the slot.
        CountsArray(TotalCounts) = "RefMeetingsandSymposia " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        ' The comment is anchored to the current selection and is added before any typing. The
        ' text typed next is meant to land in the new comment, so typing first would replace
        ' the student's selected text instead.
        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The date for meetings and symposia should include the year and month of the meeting (Chapter 7, 7.04, p. 206).")

        ' Only the file write depends on CountsValid. When logging is off, the entry is still
        ' kept in CountsArray and TotalCounts still advances.
        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            ' Append mode adds one line per click and creates the file if it is missing. Only
            ' the entry just built is written, not the whole array. The writer is opened and
            ' closed on every click, so the file is not held open between uses. If opening
            ' fails, the exception comes after the comment is already in the document and
            ' before TotalCounts advances.
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file

            fStream.Close()
        End If

        ' This is incremented last, after the write has used TotalCounts as the index of this
        ' click's entry. Moving it earlier would make the write read past the end of the
        ' array.
        TotalCounts = TotalCounts + 1
    End Sub


    '********************** In Press *****************************************************

    Public Sub RefDateInpress(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag RefDateInpress. Each tag
        ' matches its method name, so a log line can be traced back to its callback.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "RefDateInpress " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code 
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("For a work that has been accepted for publication but has yet to be published use the words 'in press' in place of the date (e.g., Kennedy, A. (in press)) (Chapter 6, 6.28, p. 185).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** No Date *****************************************************

    Public Sub RefNoDate(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag RefNoDate.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "RefNoDate " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code 
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Place n. d. in the date parentheses when no date is available (Chapter 6, 6.28, p. 185).")
        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** No Date Period *****************************************************

    Public Sub RefDatePeriod(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag RefDatePeriod.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "RefDatePeriod " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code      
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("There should be a period after the date parentheses (Chapter 6, 6.28, p. 185).")


        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** Editor Name *****************************************************

    Public Sub RefEditorName(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag RefEditorName.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "RefEditorName " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("When referencing an edited book the editors should be included immediately following the chapter title (e.g., In A. B. Kennedy (Ed.), Title of Work Goes Here) (Chapter 7, 7.02, p. 202).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** Online Sources *****************************************************

    Public Sub OnlineSources(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag OnlineSources.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "OnlineSources " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Online sources should always contain 'Retrieved from' and a URL at the end of the reference if no doi is available (Chapter 7, 7.11, pp. 214-215).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** DOI Numbers *****************************************************

    Public Sub DOI(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag DOI.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "DOI " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("All sources should include the doi if available (Chapter 6, 6.31, p. 189).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** DOI Format *****************************************************

    Public Sub DOIFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag DOIFormat.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "DOIFormat " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The DOI label should be in all lower case (e.g., doi) (Chapter 6, 6.31, p. 189). ")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** Print Books *****************************************************

    'This reference check is for the new guidance on printbooks in 2012

    Public Sub PrintBooks(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag PrintBooks.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "PrintBooks " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("For electronic version of print books the version should be indicated in brackets immediately following the title inside the period of the title element (Chapter 7, 7.02, p. 203).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** URL *****************************************************

    Public Sub URL(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag URL.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "URL " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The URL for electronic books should link directly to the book (Chapter 7, 7.02, p. 203).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub
    '********************** No DOI for Article *****************************************************

    Public Sub NoDOIforArticle(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag NoDOIforArticle.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoDOIforArticle " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        ' The feedback text is built from two literals joined with & and typed as one string.
        applicationObject.Selection.TypeText("When no DOI is available for electronically obtained journal, magazine, or newspaper " & _
                                             " articles the URL for the journal, magazine, or newspaper should be used in lieu of the doi preceded by the words 'Retrieved from: ' (Chapter 6, 6.31, p. 189; Chapter 7, 7.01, pp. 199-201).")
        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** No DOI for Book *****************************************************

    Public Sub NoDOIforBook(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag NoDOIforBook.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoDOIforBook " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("When no DOI is available for electronically obtained books or book chapters " & _
                                            " the URL for the publisher should be used in lieu of the doi preceded by the words 'Retrieved from: ' (Chapter 6, 6.31, p. 189).")


        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** No Database *****************************************************

    Public Sub NoDatabase(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag NoDatabase.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoDatabase " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The name of the database (e.g., EBSCO) is not typically included in the retrieved statement for electronic resources (Chapter 6, 6.31, p. 192).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** No Date in Retrieved from *****************************************************

    Public Sub NoDateinRetreivedfrom(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag NoDateinRetreivedfrom,
        ' spelled as the method name.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoDateinRetreivedfrom " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Do not provide a retrieval date in the retrieved from element.")
        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** Periodical Title in Italics *****************************************************


    Public Sub ItalicsJournalTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag ItalicsJournalTitle.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "ItalicsJournalTitle " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The periodical title should be in italics (Chapter 6, 6.30, p. 186; Chapter 7 gives specific examples).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** Paper and Poster Titles in Italics *****************************************************


    Public Sub PaperandPosterTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag PaperandPosterTitles.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "PaperandPosterTitles " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name


        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Paper and poster titles presented at meetings that are not a part of a symposium should be in italics (Chapter 7, 7.04, p. 206).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** Symposium Title in Italics *****************************************************


    Public Sub SymposiumTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag SymposiumTitles.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "SymposiumTitles " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name


        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Symposium titles should be in italics (Chapter 7, 7.04, p. 206).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** Book Title in Italics *****************************************************

    Public Sub ItalicsBookTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag ItalicsBookTitle.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "ItalicsBookTitle " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Book and report titles should be in italics (Chapter 6, 6.30, p. 186; Chapter 7 gives specific examples).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** Volume Number in Italics *****************************************************

    Public Sub ItalicsVolumeNumber(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag ItalicsVolumeNumber.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "ItalicsVolumeNumber " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The volume number should be in italics (Chapter 6, 6.30, p. 186; Chapter 7 gives specific examples). ")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** No Italics Symposium Contribution *****************************************************


    Public Sub NoItalicsSymposiumContributions(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag
        ' NoItalicsSymposiumContributions.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoItalicsSymposiumContributions " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name


        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Only the first word of the symposium contribution title and subtitle is capitalized. Subtitles are indicated by the presence of a colon (Chapter 7, 7.04, p. 207).")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    '********************** No Italics *****************************************************

    Public Sub NoItalics(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag NoItalics.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoItalics " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name


        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("Article titles and chapter titles should not be in italics.")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    '********************** No Issue Number *****************************************************

    Public Sub NoItalicsIssueNumber(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' Same steps as RefMeetingsandSymposia, logged under the tag NoItalicsIssueNumber.
        ReDim Preserve CountsArray(TotalCounts)  'CountsArray holds counts data for each comment until count data is written to file
        CountsArray(TotalCounts) = "NoItalicsIssueNumber " + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments    'Insert comment code
            .Add(applicationObject.Selection.Range)
        End With

        applicationObject.Selection.TypeText("The issue number should not be in italics (Chapter 6, 6.30, p. 186; Chapter 7 gives specific examples). ")

        If (CountsValid) Then
            'open file for update
            Dim fStream As New System.IO.StreamWriter(FILE_NAME, True)
            fStream.WriteLine(CountsArray(TotalCounts))
            'close file
            fStream.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub
End Class
