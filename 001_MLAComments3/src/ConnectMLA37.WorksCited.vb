' Ribbon button handlers that each attach a fixed note about Works Cited formatting to the current
' Word selection and record the click. Every handler runs the same four steps: grow CountsArray so
' index TotalCounts exists, fill that slot with a tag, the UTC time and the active document's
' name, add the comment and type its text, then append the same line to FILE_NAME when CountsValid
' is True. TotalCounts is shared by all handlers and is raised by one at the end of each, so it
' counts the clicks and also points at the next free slot. While CountsValid stays True, the array
' and the file receive the same lines in the same order.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports word = Microsoft.Office.Interop.Word
Imports System.IO
Imports System.Resources
Imports System.Reflection


Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2, Microsoft.Office.Core.IRibbonExtensibility


#Region "Comments Calls"

    ''' <summary>
    ''' Inserts the note that the list must start on a new page. The IRibbonControl argument is
    ''' never read here or in the other handlers, so one fixed message goes out whichever control
    ''' fired.
    ''' </summary>
    Public Sub RefNewPage(ByVal control As IRibbonControl)



        ' ReDim Preserve keeps the existing entries and makes TotalCounts the new upper bound.
        ' With TotalCounts = 0 the array gets one slot at index 0; with TotalCounts = 4 it gets
        ' five slots, and only the last one is empty.
        ReDim Preserve CountsArray(TotalCounts)

        ' The line is the tag, a space, then the UTC time as two-digit month.day.year and a
        ' 24-hour clock. The format string ends in a space and one more space is added, so two
        ' spaces separate the seconds from the document name.
        CountsArray(TotalCounts) = "RefNewPage" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        ' Adding a comment through the Selection moves the insertion point into the new comment.
        ' That is why the TypeText call below writes into the comment and not into the paper's
        ' text.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Start on a new page (MLA Chapter 5, 5.3.2, 130-31).")

        ' When CountsValid is False, the line is kept only in CountsArray and nothing reaches the
        ' file.
        If CountsValid = True Then
            ' The True argument opens FILE_NAME for appending and creates the file if it is
            ' absent. The writer is opened and closed on every click, so each line is flushed to
            ' disk as soon as it is written.
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        ' The counter must rise only after the slot at index TotalCounts has been filled. Raising
        ' it between the ReDim and the assignment would index one past the upper bound just set.
        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same pattern as RefNewPage, but the note asks for a centered Works Cited title.
    ''' </summary>
    Public Sub RefHeading(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefHeading" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The marks around Works Cited are letter characters, not ASCII double quotes. They
        ' therefore do not end the Visual Basic string, and they are typed into the comment as
        ' they stand.
        applicationObject.Selection.TypeText("The Works Cited page must have ꞌꞌWorks Citedꞌꞌ as the title, centered on the page (MLA Chapter 5, 5.3.2, 130-31). ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Comments on hanging-indent layout. Like several handlers below, its tag has no Ref prefix,
    ''' so anything reading the log must match tags exactly and not by prefix.
    ''' </summary>
    Public Sub HangingIndent(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "HangingIndent" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' The message ends with a space, and TypeText types that space into the comment as well.
        applicationObject.Selection.TypeText("Each work cited in the Works Cited page must be in hanging-indent format (MLA Chapter 5, 5.3.2, 130-31, see also figure 12, 131). ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Flags line spacing on the Works Cited page that differs from the double spacing used in the
    ''' rest of the paper.
    ''' </summary>
    Public Sub RefDoubleSpace(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefDoubleSpace" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The Works Cited page should be consistent with the double-spaced format throughout the paper (MLA Chapter 5, 5.3.2, 130-31). ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        ' The counter goes up whether or not the file was written, so the array index and the
        ' click count stay equal.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Used on an entry that has no matching in-text citation. Unlike the formatting notes, its
    ''' message cites no MLA section.
    ''' </summary>
    Public Sub RefReferenceMismatch(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefReferenceMismatch" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This reference does not have a corresponding citation in your paper. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Notes that the reference list is longer or more detailed than the research needs.
    ''' </summary>
    Public Sub RefReferenceDetails(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefReferenceDetails" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The references should be sufficient to back up the research but do not need to be tedious and unnecessarily lengthy.")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' A praise comment rather than a correction. It is logged in the same way, so the log counts
    ''' positive feedback alongside the fixes.
    ''' </summary>
    Public Sub RefGreatReferencePage(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefGreatReferencePage" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Great Works Cited page!")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Flags entries that are out of order by the first author's last name.
    ''' </summary>
    Public Sub Alphabetical(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        ' The tag written here is the method's own name. Each log line therefore shows which
        ' button produced the comment.
        CountsArray(TotalCounts) = "Alphabetical" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The order of the works should be alphabetical by last name of the first author, letter by letter (MLA Chapter 5, 5.3.3, 131-32).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Covers several works by the same author: they are ordered by title, and hyphens replace the
    ''' name in later entries.
    ''' </summary>
    Public Sub SameAuthor(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "SameAuthor" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' This message ends in two spaces, and both are typed into the comment.
        applicationObject.Selection.TypeText("If there are multiple works by the same author(s), they are ordered alphabetical by title. Subsequent entries have three hyphens in place of the author(s) names (MLA Chapter 5, 5.3.4, 133).  ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Covers ordering when one author appears both alone and with co-authors, with the
    ''' single-author entries first.
    ''' </summary>
    Public Sub SameAuthorwithCoauthors(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "SameAuthorwithCoauthors" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Entries with one author should come before entries with that same author and multiple other authors (MLA Chapter 5, 5.3.4, 134). ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Concerns where a work with no author is placed in the alphabetical order. RefRefNoAuthor
    ''' covers what takes the author's position in the entry, and the different tags keep the two
    ''' apart in the log.
    ''' </summary>
    Public Sub RefNoAuthor(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefNoAuthor" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Works with no author should be alphabetized by the first significant word in the title (MLA Chapter 5, 5.3.4, 133).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Concerns alphabetizing by an organization's name. RefOrganizationAuthor, below, instead asks
    ''' for the organization's full name.
    ''' </summary>
    Public Sub OrganizationAuthor(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "OrganizationAuthor" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Work with an organization listed as the author should be placed in alphabetical order by the first significant word in the organization name (MLA Chapter 5, 5.4.9, 145).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' A judgement on the source itself, not on its formatting. The message cites no MLA section.
    ''' </summary>
    Public Sub RefSourceInappropriate(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefSourceInappropriate" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This source is not appropriate for this paper.")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Used when punctuation inside a single entry is missing.
    ''' </summary>
    Public Sub RefPunctuation(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefPunctuation" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Appropriate punctuation is missing in this reference.")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Explains that only the first listed name is inverted, surname first, and that later names
    ''' keep first-name-last-name order.
    ''' </summary>
    Public Sub RefAuthorName(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefAuthorName" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The first name listed in the work should always be inverted (Surname, First Name and Middle Name or Initial) while the subsequent names will be in first name last name format.")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        ' As in every handler, this increment is the only place the counter changes, so one click
        ' always adds exactly one line.
        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Covers listing all authors, or the first author plus et al. when a work has more than three.
    ''' </summary>
    Public Sub RefMultipleAuthors(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefMultipleAuthors" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("All authors are typically included in the reference. You may name only the frist author and add et al. for those works with more than three authors (MLA Chapter 5, 5.5.4, 155).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Pairs with OrganizationAuthor but logs under its own tag.
    ''' </summary>
    Public Sub RefOrganizationAuthor(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefOrganizationAuthor" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When an organization is the author, be sure to include the full name of the organization  (MLA Chapter 5, 5.5.5, 156).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Companion to RefNoAuthor: the title moves into the author position of the entry.
    ''' </summary>
    Public Sub RefRefNoAuthor(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefRefNoAuthor" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("In works with no author, the title takes the author position (MLA Chapter 5, 5.4.9, 145).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' For a whole edited book, the editors take the author's place. RefEditorName covers a chapter
    ''' inside such a book.
    ''' </summary>
    Public Sub RefAuthorEditors(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefAuthorEditors" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When referencing an edited book (not a chapter in an edited book) the editors of the book should take the place of the author name (MLA Chapter 5, 5.5.3, 153).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' For a chapter in an edited book, the editors follow the chapter title. The example name in
    ''' the message is part of the fixed text.
    ''' </summary>
    Public Sub RefEditorName(ByVal control As IRibbonControl)


        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "RefEditorName" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When referencing chapter in an edited book the editors should be included immediately following the chapter title (e.g., Ed. A. B. Kennedy) (MLA Chapter 5, 5.5.6, 157).")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Concerns italic, capitalized titles of books and periodicals.
    ''' </summary>
    Public Sub TitleofWork2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "TitleofWork2" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The titles of books and periodicals are in italics with all major words capitalized (MLA Chapter 5, 5.5.2, 151). ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Despite the method's name, the message typed here is about chapter titles in quotation
    ''' marks, not book titles.
    ''' </summary>
    Public Sub TitleofBook(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "TitleofBook" + " "c + Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The titles of book chapters are in quotes with all major words capitalized (MLA Chapter 5, 5.5.6, 157). ")

        If CountsValid = True Then
            Dim mysw As New StreamWriter(FILE_NAME, True)
            mysw.WriteLine(CountsArray(TotalCounts))
            mysw.Close()
        End If

        ' This is the last handler. After this increment, TotalCounts equals the number of entries
        ' now in CountsArray.
        TotalCounts = TotalCounts + 1

    End Sub

#End Region

End Class
