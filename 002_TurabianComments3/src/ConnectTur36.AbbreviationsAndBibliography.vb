Imports Microsoft.Office.Interop
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.IO
Imports CustomComments.Comments

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility      'RIBBON
    Implements CustomComments.IComments 'COMMENTS

    ''' <summary>
    ''' Ribbon callback. Office finds onAction handlers by name and by this signature, so renaming a
    ''' handler or changing its parameter detaches its button. The comment is added before TypeText
    ''' so the typed text lands in the new comment, where Word leaves the selection. Every handler
    ''' below follows the same steps and differs only in its log tag and its text.
    ''' </summary>
    Public Sub PresentasText(ByVal control As IRibbonControl)

        ' Grows the array by one slot and copies the existing entries, so each click costs more as
        ' earlier clicks pile up. With TotalCounts = 0 this creates a one-element array.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built before any Word edit. It holds the tag, a month-first 24-hour UTC
        ' timestamp and the document name. The format string ends in a space and a further " "
        ' follows, so two spaces separate the time and the name. If no document is open,
        ' ActiveDocument throws here after the array has grown. TotalCounts is not raised in that
        ' case, so the next click reuses the same slot.
        CountsArray(TotalCounts) = "PresentasText " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("By presenting this section as text, you may significantly increase its clarity or readability for your audience.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                ' Append mode (True) keeps earlier lines. The file is opened and closed on every
                ' click, so it is not held between uses and each logged click adds exactly one
                ' line.
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                ' This must read slot TotalCounts before the increment below. After the increment
                ' the index would be past the end of the array.
                sw.WriteLine(CountsArray(TotalCounts))
                ' Close flushes the buffered line to disk. An exception in the write leaves
                ' TotalCounts unchanged, so the same slot is refilled on the next click.
                sw.Close()
            End If

            ' Runs whether or not logging is on, which keeps TotalCounts equal to the number of
            ' filled slots.
            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText. The log tag matches the method name, so log lines can be traced
    ''' back to their handler.
    ''' </summary>
    Public Sub PresentasGraph(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasGraph " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("By presenting this section as a graph, you may significantly increase its clarity or readability for your audience.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "PresentasTable".
    ''' </summary>
    Public Sub PresentasTable(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasTable " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("By presenting this section as a table, you may significantly increase its clarity or readability for your audience.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "GeneralUse".
    ''' </summary>
    Public Sub GeneralUse(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GeneralUse " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("When using an unfamiliar abbreviation for the first time, write out the full word and follow it with the abbreviation in parentheses. Then use only the abbreviation in all successive contexts.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "CommonAbbreviations".
    ''' </summary>
    Public Sub CommonAbbreviations(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonAbbreviations " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("Abbreviations must fully be explained with the exception of those that are found as words in the dictionary.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "AbbBeginningaSentence".
    ''' </summary>
    Public Sub AbbBeginningaSentence(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AbbBeginningaSentence " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("When beginning a sentence, always use the written form (as opposed to an abbreviated form) of a word. When writing out the written word of the abbreviation at the beginning of a sentence the first letter should be capitalized in every part of the replacing word (e.g., S-Adenosyl).")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "LatinAbbreviations".
    ''' </summary>
    Public Sub LatinAbbreviations(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LatinAbbreviations " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("Latin abbreviations are acceptable for use within parenthetical notation in a paper, but in text, Latin abbreviations are typically not be used and should be written out so as not to take away from the professional manner of the writing.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "AbbPlural".
    ''' </summary>
    Public Sub AbbPlural(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AbbPlural " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("When using the plural form of an abbreviation, do not use an apostrophe; only add an S (not in italics) to the end of the abbreviation M330.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "OverUnderUse".
    ''' </summary>
    Public Sub OverUnderUse(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OverUnderUse " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("Avoid overuse or underuse of abbreviations.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "ScientificUnitofMeasurement".
    ''' </summary>
    Public Sub ScientificUnitofMeasurement(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ScientificUnitofMeasurement " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("If a scientific unit of measurement is used following a numerical value, then abbreviations and symbols can be used; otherwise the units of measurements should be written out.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "CommonJournalAbbreviations".
    ''' </summary>
    Public Sub CommonJournalAbbreviations(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommonJournalAbbreviations " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("The best rule of thumb is to assume that the reader is not familiar with the abbreviation and to write the word out the first time it appears, regardless of what scientific journal recognizes it.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RefNewPage".
    ''' </summary>
    Public Sub RefNewPage(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefNewPage " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        'Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("The list of references starts on a separate page.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RefHeading". The inserted text ends with a space,
    ''' and that space is typed into the comment too.
    ''' </summary>
    Public Sub RefHeading(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefHeading " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("The reference page should have a heading, (i.e., 'Bibliography' or 'Selected Bibliography' in notes-bibliography style  and 'References' or 'Works Cited' in reference list style). ")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "HangingIndent".
    ''' </summary>
    Public Sub HangingIndent(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HangingIndent " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("The references should be in hanging indent format.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RefReferenceMismatch".
    ''' </summary>
    Public Sub RefReferenceMismatch(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefReferenceMismatch " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("This reference does not have a corresponding citation in your paper. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RefReferenceDetails".
    ''' </summary>
    Public Sub RefReferenceDetails(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefReferenceDetails " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("The references should be sufficient to back up the research but do not need to be tedious and unnecessarily lengthy.")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RefGreatReferencePage". Praise goes through the
    ''' same log path, so the counts include positive remarks as well as corrections.
    ''' </summary>
    Public Sub RefGreatReferencePage(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefGreatReferencePage " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT

            applicationObject.Selection.TypeText("Great bibliography!")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "Alphabetical".
    ''' </summary>
    Public Sub Alphabetical(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Alphabetical " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("The order of the bibliography should be alphabetical by last name, letter by letter (Turabian Chapter 16, 16.2.2, p. 148).")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "SameAuthor". The inserted text ends with a space,
    ''' and that space is typed into the comment too.
    ''' </summary>
    Public Sub SameAuthor(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SameAuthor " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("If there are multiple works by the same author(s), then order alphabetically by title (major words only) (Turabian Chapter 16, 16.2.2, p. 148). ")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RepeatedNames". The dashes in the text are typed
    ''' into the comment as they stand.
    ''' </summary>
    Public Sub RepeatedNames(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RepeatedNames " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("When multiple works by the same author(s) are included in the bibliography, use 3-em dash (———) in place of the name for entries after the first (Turabian Chapter 16, 16.2.2, p. 149).")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "SameAuthorwithCoauthors".
    ''' </summary>
    Public Sub SameAuthorwithCoauthors(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SameAuthorwithCoauthors " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("Entries with one author should come before entries with that same author and multiple other authors (Turabian Chapter 16, 16.2.2, p. 149).")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

    ''' <summary>
    ''' Same steps as PresentasText, with the tag "RefNoAuthor".
    ''' </summary>
    Public Sub RefNoAuthor(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefNoAuthor " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' Insert a comment at the current location.

        With applicationObject.Selection
            'INSERT COMMENT
            ' Add the comment where the user has selected text.
            .Comments.Add(.Range)

            'INSERT TEXT
            applicationObject.Selection.TypeText("Works with no author should be alphabetized by the first significant word in the title (Turabian Chapter 16, 16.2.2, p. 149).")

            'Collect data on frequency of use (to study trends in errors)
            If CountsValid = True Then
                Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If

            TotalCounts = TotalCounts + 1

        End With

    End Sub

End Class
