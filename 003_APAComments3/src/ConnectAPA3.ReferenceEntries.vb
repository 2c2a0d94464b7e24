' Ribbon button callbacks that each attach a fixed reference-list feedback note to the selected
' text in the active Word document and record the click. Every handler runs the same steps in the
' same order. It grows CountsArray by one slot at index TotalCounts and stores a line there with a
' label, a UTC timestamp and the document name. It then adds a comment over the selection, types
' the note, and appends the line to FILE_NAME when CountsValid is true. Finally it advances
' TotalCounts. The handlers share CountsArray, TotalCounts, CountsValid, FILE_NAME and
' applicationObject, so TotalCounts must only move after the slot it indexes has been filled and
' logged.
Option Explicit On
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms
Imports System.Drawing


Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility

#Region "Word button click code (Macro definitions)"


    'alphabetical
    Sub Alphabetical(ByVal control As IRibbonControl)
        ' ReDim Preserve resizes CountsArray to upper bound TotalCounts and keeps the earlier
        ' entries. On the first click (TotalCounts 0) the array holds one element, and each later
        ' click adds exactly one slot for the entry written next.
        ReDim Preserve CountsArray(TotalCounts)
        ' The log line is the button label, then a UTC time in MM.dd.yyyy HH:mm:ss form, then the
        ' active document's file name. The format's trailing space plus the separator leaves two
        ' spaces before the name, and using UTC keeps entries from different time zones in one
        ' order.
        CountsArray(TotalCounts) = "Alphabetical " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            ' TypeText runs after this call, so the note lands wherever the selection sits once
            ' the comment is added; this handler relies on that being the new comment's text.
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("The order of the reference page should be alphabetical by last name, letter by letter.  ")
            ' Writing to disk is optional. When CountsValid is False the entry exists only in
            ' CountsArray, but TotalCounts is still advanced below.
            If CountsValid Then
                ' Passing True opens FILE_NAME in append mode and creates it if absent, so each
                ' click adds one line after the previous ones instead of overwriting the file. The
                ' writer is opened and closed within each click rather than kept between handlers.
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If

            ' Incrementing last keeps TotalCounts equal to the number of recorded clicks and one
            ' past the highest filled index. Moving it above the assignment would index past the
            ' end of the array just resized.
            TotalCounts = TotalCounts + 1

        End With
    End Sub
    'same author 
    Sub SameAuthor(ByVal control As IRibbonControl)
        ' Worked example: after one Alphabetical click TotalCounts is 1, so this ReDim gives
        ' indices 0 to 1 and the SameAuthor entry goes to index 1, with the earlier entry kept at
        ' 0.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SameAuthor " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("If there are multiple works by the same author(s), then order by year from earliest to latest (Chapter 6, 6.23, p. 182).")
            ' The line written to disk is the same string stored in CountsArray for this click, so
            ' the file and the in-memory record hold identical text.
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Same steps as the other handlers; only the label and the note about putting single-author
    ''' entries before multi-author ones by that author differ. Any change to the shared sequence
    ''' has to be repeated here and in every sibling.
    ''' </summary>
    Sub SameAuthorwithCoauthors(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SameAuthorwithCoauthors " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Entries with one author should come before entries with that same author and multiple other authors (Chapter 6, 6.23, p. 182). ")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Sub SameAuthorsSameYear(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label string is the only part of the log line that identifies which button fired. It
        ' must stay distinct from every other label here, including the similar SameAuthor ones.
        CountsArray(TotalCounts) = "SameAuthorsSameYear " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Works published in the same year by the same authors are arranged alphabetically by the first significant word in the title. If the works are a part of a series they are arranged in the order of the series (Chapter 6, 6.23, p. 182).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This handler and RefRefNoAuthor both concern works without an author but log different
    ''' labels. This one covers ordering by the first significant title word; the other covers the
    ''' title taking the author position.
    ''' </summary>
    Sub RefNoAuthor(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefNoAuthor " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Works with no author should be alphabetized by the first significant word in the title (Chapter 6, 6.23, p. 183).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Covers where an organization-authored work sorts in the list. RefOrganizationAuthor covers
    ''' how the organization's name is written, and the two are counted separately by label.
    ''' </summary>
    Sub OrganizationAuthor(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OrganizationAuthor " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Work with an organization listed as the author should be placed in alphabetical order by the first significant word in the organization name (Chapter 6, 6.23, p. 183).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Unlike its neighbors, this note cites no manual section, but it is logged and counted
    ''' exactly like them.
    ''' </summary>
    Sub RefSourceInappropriate(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefSourceInappropriate " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("This source is not appropriate for this paper.")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Sub RefPunctuation(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefPunctuation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Appropriate punctuation is missing in this reference; see examples in Chapter 7 for specific clarification on reference form.")
            ' The file write comes after the comment is added and typed. If either step throws, no
            ' line is appended and TotalCounts stays put, so the next click reuses and overwrites
            ' the slot already filled above.
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Sub RefIssueNumber(ByVal control As IRibbonControl)
        ' Example: with TotalCounts at 9 this gives a ten-element array, the entry goes to slot 9,
        ' and the handler finishes with TotalCounts at 10.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefIssueNumber " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Issue number is only required for journals that are paginated by issue (i.e., each issue begins at 1) (Chapter 7, 7.01, p. 199).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' TypeText inserts the string literally, so the square-bracketed descriptors in this note
    ''' appear in the comment exactly as typed here.
    ''' </summary>
    Sub RefUseBrackets(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefUseBrackets " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("For special issues, special sections, abstracts, monographs, and editorials follow the title with brackets indicating the type of source (i.e., [Special Issue], [Special section], [Abstract], [Monograph], or [Editorial]) (Chapter 7, 7.01, pp. 201-202).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The comment covers whatever is selected at click time, so the surname-first note attaches to
    ''' the author element only if that element is the current selection.
    ''' </summary>
    Sub RefAuthorName(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefAuthorName " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("The surname of the author should appear first followed by the first and middle initial (Chapter 6, 6.27, p. 184).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Pairs with RefMorethanSevenAuthors. This note covers lists of up to seven authors, where
    ''' every name is written out.
    ''' </summary>
    Sub RefMultipleAuthors(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefMultipleAuthors " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("List all authors in the reference up until and including seven authors (Chapter 6, 6.27, p. 184).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Worked example of this note's rule: with nine authors, names one through six are listed,
    ''' then the ellipsis, then author nine, so authors seven and eight are omitted.
    ''' </summary>
    Sub RefMorethanSevenAuthors(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefMorethanSevenAuthors " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("For more than seven authors, list the first six names followed by three ellipses ( . . . ) and the last author's name (Chapter 6, 6.27, p. 184; Chapter 7, Example 2).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Sub RefAuthorContribution(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefAuthorContribution " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Do not alphabetize authors within the same references. Authors are ordered based on their contribution to the piece.")
            ' The StreamWriter is constructed inside the If, so no file is opened or created when
            ' logging is disabled.
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The single quotes around 'and' need no escaping inside this double-quoted Visual Basic
    ''' string; a double quote added to the text would have to be doubled.
    ''' </summary>
    Sub RefAmpersandnotAnd(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefAmpersandnotAnd " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Do not use 'and' between authors. Use an ampersand before the last author named (Chapter 6, p. 182; Chapter 7 gives specific samples).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The label keeps the Sub's spelling of Initals, so anything that reads the log by label must
    ''' match that exact spelling.
    ''' </summary>
    Sub RefSpacebetweenAuthorInitals(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefSpacebetweenAuthorInitals " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("There should be a space between the period after the author's first name initial and the author's middle initial.")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Spells out how an organization author is written: the full name followed by a period before
    ''' the date. OrganizationAuthor is the sorting counterpart and logs under its own label.
    ''' </summary>
    Sub RefOrganizationAuthor(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefOrganizationAuthor " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("When an organization is the author, be sure to include the full name of the organization followed by a period prior to the publication date (Chapter 6, 6.27, p. 184).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Sub RefRefNoAuthor(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' This label, with its doubled prefix, is logged as written and differs from
        ' RefNoAuthor's, so the two no-author notes are counted apart.
        CountsArray(TotalCounts) = "RefRefNoAuthor " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("Works with no author the title takes the author position (Chapter 6, 6.23, p. 183).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Sub RefAuthorEditors(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefAuthorEditors " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("When referencing an edited book (not a chapter in an edited book) the editors of the book should take the place of the author name (Doe, A. B. (Ed.) (Chapter 6, 6.27, p. 184).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            ' TotalCounts advances here whether or not the file write ran. It therefore counts
            ' clicks of every handler in this region combined, not clicks of this button alone.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The note's example puts only the year in parentheses after the author;
    ''' RefDateMagazinesNewspapers extends the same pattern with month and day for periodicals.
    ''' </summary>
    Sub RefDate(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefDate " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("The publication date should follow the author(s) in the reference in parentheses (e.g., Doe, A. (2010) (Chapter 6, 6.28, p. 185); (Chapter 7 gives specific examples).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Sub RefDateMagazinesNewspapers(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefDateMagazinesNewspapers " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(Range:=.Range)
            'options added should reflect 2010 manual 
            .TypeText("For magazines and newspapers, the exact date (year, month and day (if available)) should be included in the date parentheses (e.g., Doe, A. (2010, January 12)) (Chapter 6, 6.28, p. 185); (Chapter 7 gives specific examples).")
            If CountsValid Then
                Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            ' Like every handler in this region, it leaves TotalCounts equal to the length of
            ' CountsArray, so the next click's ReDim adds exactly one slot.
            TotalCounts = TotalCounts + 1
        End With
    End Sub


#End Region

End Class
