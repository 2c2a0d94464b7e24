Imports System.IO
Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments

    ''' <summary>
    ''' This is a ribbon onAction callback. Its name and single IRibbonControl parameter must match
    ''' the ribbon XML, or the button stops firing. Each handler does the same steps in order: grow
    ''' the array, build the entry, open a comment, type the feedback, append the entry when logging
    ''' is on, then count it. The entry begins with the method name, so each button's lines can be
    ''' told apart in the log. The timestamp is UTC, month first, on a 24-hour clock. The trailing
    ''' space in the format string plus the separator leave two spaces before the document name.
    ''' </summary>
    Public Sub DOI(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "DOI " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            Me.applicationObject.ActiveDocument.Name

        ' Comments.Add anchors a new, empty comment to the selected range and moves the selection
        ' into that comment's text. That is why TypeText comes right after it. Typing first would
        ' put the feedback into the student's paper instead of into the comment.
        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        ' The range is taken before Add, so the comment anchors to what the grader had selected.
        ' With a collapsed selection the comment sits at the insertion point.
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        ' The chapter, section and page references are part of the fixed feedback text and can
        ' only be changed here.
        Me.applicationObject.Selection.TypeText("All sources should include the doi if available (Chapter 17, 17.1.7, p. 177) and (Chapter 19, 19.1.8, p. 243).")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            ' The True argument opens the file for appending, so earlier lines are kept and a
            ' missing file is created.
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            ' Only the newest entry, at index TotalCounts, is written. Entries recorded while
            ' CountsValid was False are never written afterwards by these handlers.
            outputFile.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the line, so each press reaches the file before the handler returns.
            outputFile.Close()
        End If

        ' TotalCounts advances only after the document edit and the log write have both succeeded.
        ' If any earlier step throws, the slot just filled is overwritten on the next press and
        ' the press is not counted. The feedback may already be in the document by then.
        TotalCounts += 1
    End Sub


    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with DOIFormat.
    ''' </summary>
    Public Sub DOIFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "DOIFormat " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The DOI label should be in all lower case (e.g., doi) (Chapter 17, 17.1.7, p. 177) and (Chapter 19, 19.1.8, p. 243).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with PrintBooks.
    ''' </summary>
    Public Sub PrintBooks(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "PrintBooks " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("For electronic version of print books the version should be indicated in parentheses (Chapter 17, 17.1.10, p. 181)")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with URL.
    ''' </summary>
    Public Sub URL(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "URL " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The URL for electronic books should link directly to the book (Chapter 17, 17.1.10, p. 181). ")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with NoDOIforArticle.
    ''' </summary>
    Public Sub NoDOIforArticle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "NoDOIforArticle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("When no DOI is available for electronically obtained journal, magazine, or newspaper articles the URL for the journal, magazine, or newspaper should be used in lieu of the doi preceded by the words 'accessed ' (Chapter 17, 17.1.7, p. 177).")


        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with ItalicsJournalTitle.
    ''' </summary>
    Public Sub ItalicsJournalTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "ItalicsJournalTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The periodical title should be in italics (Chapter 22, 22.3.2, p. 316).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with SymposiumTitles.
    ''' </summary>
    Public Sub SymposiumTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "SymposiumTitles " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Symposium titles should be in italics (Chapter 22, 22.3.2, p. 316).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with ItalicsBookTitle.
    ''' </summary>
    Public Sub ItalicsBookTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "ItalicsBookTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Book and report titles should be in italics (Chapter 22, 22.3.2, p. 316).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with ItalicsVolumeNumber.
    ''' </summary>
    Public Sub ItalicsVolumeNumber(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "ItalicsVolumeNumber " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The volume number should not be in italics. ")


        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with
    ''' NoItalicsSymposiumContributions.
    ''' </summary>
    Public Sub NoItalicsSymposiumContributions(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "NoItalicsSymposiumContributions " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Only the first word of the symposium contribution title and subtitle is capitalized. Subtitles are indicated by the presence of a colon.")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with NoItalics.
    ''' </summary>
    Public Sub NoItalics(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "NoItalics " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Article titles and chapter titles should not be in italics. They are enclosed in quotes in notes bibliography style (Chapter 17, 17.2.2, p. 182).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with NoItalicsIssueNumber.
    ''' </summary>
    Public Sub NoItalicsIssueNumber(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "NoItalicsIssueNumber " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The issue number should not be in italics. ")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with NoItalicsPageNumbers.
    ''' </summary>
    Public Sub NoItalicsPageNumbers(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "NoItalicsPageNumbers " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The page number(s) should not be in italics.")


        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with RefArticleTitle.
    ''' </summary>
    Public Sub RefArticleTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "RefArticleTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Only the first word of the article title and subtitle is capitalized. Subtitles are indicated by the presence of a colon (Chapter 19, 19.1.9, p. 244).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with RefChapterTitle.
    ''' </summary>
    Public Sub RefChapterTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "RefChapterTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Only the first word of the chapter title and subtitle is capitalized. Subtitles are indicated by the presence of a colon (Chapter 19, 19.1.9, p. 244).")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with RefPeriodicalTitle.
    ''' </summary>
    Public Sub RefPeriodicalTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "RefPeriodicalTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("The first letter of each significant word in journals, magazines, and newspapers should be capitalized (e.g., The Journal of James River Fauna). ")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with RefBooksandReports.
    ''' </summary>
    Public Sub RefBooksandReports(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "RefBooksandReports " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("In a non-periodical title only the first letter of the first word is capitalized (Chapter 19, 19.1, p. 229).")


        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This follows the same steps as DOI. Its log entry begins with RefProperNames.
    ''' </summary>
    Public Sub RefProperNames(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "RefProperNames " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        Dim LastComment As Microsoft.Office.Interop.Word.Comments = Me.applicationObject.Selection.Comments
        Dim LastRng As Microsoft.Office.Interop.Word.Range = Me.applicationObject.Selection.Range
        LastComment.Add(LastRng)

        Me.applicationObject.Selection.TypeText("Proper names are always capitalized irrespective of their placement.")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1

    End Sub

    ''' <summary>
    ''' This gives whole-paper feedback. Unlike the citation handlers, it does not call Comments.Add
    ''' before typing.
    ''' </summary>
    Public Sub PleaseRereadAssignmentInstructions(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "PleaseRereadAssignmentInstructions " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            Me.applicationObject.ActiveDocument.Name
        ' No comment is opened first, so this text goes into the document body at the current
        ' selection.
        Me.applicationObject.Selection.TypeText("Please re-read the instructions for this assignment. You have made several errors that can be easily corrected by following the instructions more closely.")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' This is whole-paper feedback like PleaseRereadAssignmentInstructions, with no comment
    ''' opened. Its log entry begins with GrammaticalDisruption.
    ''' </summary>
    Public Sub GrammaticalDisruption(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "GrammaticalDisruption " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        ' No comment is opened first, so this text goes into the document body at the current
        ' selection.
        Me.applicationObject.Selection.TypeText("Improper use of punctuation, grammar, and spelling throughout this paper made it difficult to understand how the sentences are related and disrupted the clarity of the paper. Keep in mind that transitional words also help contribute to the flow of a paper so that it is considered smooth rather than choppy. For future papers, ne sure to use resources such as spell check, peer reviews, and rewrite several drafts of your paper to address these simple but pertinent mistakes in your writing.")

        If CountsValid Then
            '*** Note that the following code opens and closes the file specified for every instance.
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' This is whole-paper feedback with no comment opened. Its log entry begins with
    ''' PaperLongandWordy.
    ''' </summary>
    Public Sub PaperLongandWordy(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "PaperLongandWordy " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        ' No comment is opened first, so this text goes into the document body at the current
        ' selection.
        Me.applicationObject.Selection.TypeText("Your paper is too wordy, repetitive, and/or unnecessarily long. A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not bore the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper.")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' This is whole-paper feedback with no comment opened. Its log entry begins with
    ''' TooMuchDetail.
    ''' </summary>
    Public Sub TooMuchDetail(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' *** Redim preserve the array
        ReDim Preserve CountsArray(TotalCounts)
        ' *** Fill the array with the name of the current document
        CountsArray(TotalCounts) = "TooMuchDetail " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
        Me.applicationObject.ActiveDocument.Name

        ' No comment is opened first, so this text goes into the document body at the current
        ' selection.
        Me.applicationObject.Selection.TypeText("A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not lose the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper. Remember in future papers that a concise, efficient explanation is always a good default for paper writing.")

        If CountsValid Then
            '*** Note: opens and closes the file specified for every instance. Did not see a more efficient alternative, only a slight risk of data loss
            Dim outputFile As System.IO.StreamWriter
            outputFile = New System.IO.StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        TotalCounts += 1
    End Sub


End Class
