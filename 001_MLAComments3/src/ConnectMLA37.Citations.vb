' Handles Word ribbon button clicks: each callback attaches a review comment to the current
' selection and types a fixed piece of MLA citation, name or title guidance into it. Every
' callback runs the same steps in order. It grows the in-memory log CountsArray and records the
' button name, a UTC timestamp and the active document's name. It then adds an empty comment on
' the selection, types the guidance through the Selection, appends the record to the file named by
' FILE_NAME when CountsValid is set, and finally advances TotalCounts. TotalCounts is both the
' slot filled on this click and, after the increment, the slot the next click will fill, so the
' increment must stay the last step.
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2, IRibbonExtensibility

#Region "RibbonX Callbacks"
    'Create callback methods here. For more information about adding callback methods, visit the RibbonX Developer Center (http://go.microsoft.com/fwlink/?LinkID=119011).

    Public Sub CitationsParenthetical(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, giving TotalCounts + 1 slots and
        ' keeping the earlier records. With TotalCounts = 0 the array gets one slot and index 0 is
        ' filled; the increment at the end then makes the next click resize to upper bound 1.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is the button name, a space, the UTC time with a trailing space from the
        ' format string, then another space and the document name, so two spaces separate the time
        ' from the name. ActiveDocument is read before anything is inserted; if that read throws,
        ' no comment is added and TotalCounts does not advance, so the next click rewrites this
        ' same slot.
        CountsArray(TotalCounts) = "CitationsParenthetical " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The comment is anchored to the Selection's Range, so it covers whatever text the user
        ' highlighted, or sits at the insertion point when nothing is highlighted.
        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        ' Type.Missing fills the optional text argument of the COM method, so Add creates the
        ' comment with no text of its own.
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The guidance is typed through the Selection after Add rather than passed to Add, so Add
        ' must stay ahead of this call.
        applicationObject.Selection.TypeText("When paraphrasing a work by a single author, cite the author’s name and the referenced page numbers in parentheses at the end of the sentence. For example: The main character grows in respect to his attitudes about learning… (Smith 11). (MLA Chapter 6, 6.3, 216-19). ")

        ' The file write is optional. When CountsValid is False the record stays only in
        ' CountsArray, but TotalCounts still advances below.
        If (CountsValid) Then
            ' Passing True opens FILE_NAME for appending and creates the file if it is absent, so
            ' each logged click adds one line after the earlier ones instead of replacing them.
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            ' Only the newest record is written, not the whole array, because earlier records were
            ' appended on their own clicks.
            objWriter.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the buffered line and releases the file before the next click opens it
            ' again.
            objWriter.Close()
        End If
        ' Advancing last keeps the index used by ReDim, the record and the write in step. Moved
        ' above the write, it would point WriteLine at a slot that ReDim has not created yet.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types where page numbers go when the author is already named in the sentence. The control
    ''' argument is required by the RibbonX callback signature but is never read, so the button that
    ''' fired is known only from which Sub runs.
    ''' </summary>
    Public Sub CitationWithinText(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' After three earlier clicks TotalCounts is 3, so this resizes to indexes 0 through 3 and
        ' the record lands at index 3. Preserve copies the existing records into the resized
        ' array.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationWithinText " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        ' Add creates a new comment on every call, so clicking twice on the same range leaves two
        ' separate comments.
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("When citing an author’s name in text before paraphrasing or quoting a single work, place the inclusive page numbers in parenthesis before the punctuation at the end of the sentence being paraphrased or quoted.  For example: Smith carried the memory of his daughter with him as he journeyed home (111-26). Or cite the page number after the names have been written in the sentence. For example: Smith (111-26) carried the memory of his daughter with him as he journeyed home (MLA Chapter 6, 6.3, 216-19). ")

        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' Because of this increment, CountsArray ends up holding one record per click in click
        ' order, whether or not the file was written.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule that an in-text citation should match its works-cited entry, including
    ''' listing by title when no author is given.
    ''' </summary>
    Public Sub CitationsGeneralRule(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The leading name in the record is a string literal, not taken from the Sub. Here, as in
        ' every callback shown, the literal matches the Sub name, and that literal is all the log
        ' carries to identify the button.
        CountsArray(TotalCounts) = "CitationsGeneralRule " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("When using in-text citations, it is always good to make sure that the citation matches the format in the work cited. If a citation in the work cited omits the author name and is listed by title, the in-text citation should also omit the author name and be listed by title. (MLA Chapter 6, 6.4.4, 223-24). ")
        ' Whether the click is logged to the file depends on CountsValid at the moment of the
        ' click, so clicks made while it is False never reach the file, even if it later becomes
        ' True.
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule for citing several works in one parenthetical citation, separated by
    ''' semicolons.
    ''' </summary>
    Public Sub CitationMultipleWorks(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' DateTime.UtcNow records universal time, not the user's local clock. The ':' in the
        ' format is the current culture's time separator, and 'MM' is the month while 'mm' would
        ' be minutes, so the log's time layout depends on these exact characters.
        CountsArray(TotalCounts) = "CitationMultipleWorks " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The sample citation inside the string is literal text typed into the comment. Word
        ' neither formats it nor checks it against the document's sources.
        applicationObject.Selection.TypeText("When citing multiple works in one parenthetical citation, cite each work and separate them with semicolons. For example (Kennedy 12; Volk 112-13; Randall 54) (MLA Chapter 6, 6.4.9, 229-30).  ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule that a paragraph discussing one work repeats page numbers but not the
    ''' author's name.
    ''' </summary>
    Public Sub CitationSameParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationSameParagraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        ' If Add throws, the record built above stays in its slot without being written to the
        ' file. TotalCounts does not advance, so the next click overwrites that slot.
        vComments.Add(vselection, vrng)
        ' The literal ends with three spaces, and TypeText writes them into the comment exactly as
        ' they stand.
        applicationObject.Selection.TypeText("When a paragraph is discussing a single work the author does not need to be repeatedly cited after each sentence. The page number should be cited every time a different page has been paraphrased, quoted, or referenced in the text but as long as it is clear to the reader that the same work is being discussed omit exhausting citations of the author’s name (MLA Chapter 6, 6.3, 216-19).   ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types a reminder to place the citation before the sentence's closing punctuation. Unlike
    ''' most callbacks here, its text carries no MLA chapter reference and ends without a trailing
    ''' space.
    ''' </summary>
    Public Sub CiteInsidePunctuation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CiteInsidePunctuation " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' If TypeText throws, the comment already added stays in the document without text, and
        ' the click is neither written to the file nor counted.
        applicationObject.Selection.TypeText("Be sure to include the citation within the sentence that is being cited, i.e., before the end of sentence punctuation (., ?, or !).")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule for marking a secondary source with qtd. in inside the parenthetical
    ''' citation.
    ''' </summary>
    Public Sub AsCitedIn(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AsCitedIn " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        ' The comment is added at the selection as it is when the button is clicked, so the user
        ' must select the offending citation before clicking for the comment to land on it.
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("When citing a source that is not the original source, such as a quote or idea that someone other than the author has published and cited, the citation should indicate ꞌꞌqtd. inꞌꞌ so the reader knows it is a secondary source. For example (qtd. in Kennedy 112) should appear at the end of the sentence (MLA Chapter 6, 6.4.7, 226). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            ' If opening or writing FILE_NAME throws, the comment and its text are already in the
            ' document, but TotalCounts does not advance, and the next click reuses this slot.
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types a one-sentence rule that authors sharing a surname get their initials in every in-text
    ''' citation.
    ''' </summary>
    Public Sub SameSurname(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' Every click copies the whole array into a resized one, so the work of this step grows
        ' with the number of clicks made in the session.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SameSurname " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("Authors with the same surname should also have their initials included in every in-text citation.")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule for adding a volume number after the author's name, separated by a comma,
    ''' when citing one volume of a multi-volume work.
    ''' </summary>
    Public Sub CitationVolume(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationVolume " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The guidance includes its own worked example, (Kennedy, vol. 9), followed by the MLA
        ' chapter and section reference, all as plain typed text.
        applicationObject.Selection.TypeText("When citing a source in text that is part of a multi-volume work, include the volume number after the author’s name, separated by a comma in the citation. For example: (Kennedy, vol. 9) (MLA Chapter 6, 6.4.3, 222-23). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule for citing a work with an unknown author, or legal material, by a short title
    ''' and the year of publication.
    ''' </summary>
    Public Sub UnknownAuthor(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UnknownAuthor " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("For a work that has an unknown author or a reference that is legal material, cite in text the short form of the title and the year of publication (MLA Chapter 5, 5.4.9, 145). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' After this line TotalCounts equals the number of records in CountsArray, since the
        ' highest filled index is one less than the new value.
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Types the rule that a person's full name is used the first time and the last name alone
    ''' afterwards.
    ''' </summary>
    Public Sub CitationFirstName(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationFirstName " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The text is typed at the Selection, not into a stored range, so its placement follows
        ' wherever the Selection is after Add returns.
        applicationObject.Selection.TypeText("When citing a name the first time in text, write out the full name exactly as it appears in the original source. Every subsequent time the name is used cite the last name only (MLA Chapter 3, 3.4.1, 79-80). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Types the rule against formal titles such as Ms. or Mrs. before a person's name in the text.
    ''' </summary>
    Public Sub CitationFormalName(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Each record line starts with this button name, followed by the time and the document
        ' name, so log lines can be grouped by button from their leading word.
        CountsArray(TotalCounts) = "CitationFormalName " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("Do not use Ms. or Mrs. or other formal titles when referring to an individual in text, only use the full name as it appears in the source (MLA, Chapter 3, 3.4.2, 80). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Types the note that well-known informal names of authors or fictional characters may be used
    ''' throughout the text.
    ''' </summary>
    Public Sub CitationInformalName(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationInformalName " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The string ends with a trailing space, as most of the guidance strings here do.
        applicationObject.Selection.TypeText("When referring to an author or fictional character informal names that are well-known and commonly used are acceptable to use throughout the text (MLA, Chapter 3, 3.4.3, 81). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Types only the short phrase Citation needed., the briefest guidance of all these callbacks;
    ''' the steps around it are unchanged.
    ''' </summary>
    Public Sub CitationNeeded(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationNeeded " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' Lacking a trailing space, this short text ends right at the final period inside the
        ' comment.
        applicationObject.Selection.TypeText("Citation needed.")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types a notice that the selected citation has no matching entry on the reference page.
    ''' </summary>
    Public Sub CitationMismatch(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CitationMismatch " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The code does not compare the citation with any reference list; the user decides the
        ' mismatch by choosing this button, and the callback only inserts the fixed message.
        applicationObject.Selection.TypeText("This citation does not have a corresponding entry on the reference page. This may be due to oversight or you may not have included all of the authors in the citation or works cited.")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rules for writing a source's title in the text: its own capitalization, and no
    ''' added punctuation apart from a colon before a subtitle.
    ''' </summary>
    Public Sub TitleofWork(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument.Name is only the file name Word shows for the document, with no folder,
        ' so two open documents with the same name produce log records that look alike.
        CountsArray(TotalCounts) = "TitleofWork " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("When citing the title of a source within text, write the title out as it is presented on the title page of the source (capitalizing the first word, the last word, and principle words within the title). Do not add any punctuation to the title that is not already there with the exception of a colon to separate the title and subtitle (MLA Chapter 3, 3.6.1, 86-7). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Types the note that a title cited several times may be shortened after its first use.
    ''' </summary>
    Public Sub ShortenedTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ShortenedTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        applicationObject.Selection.TypeText("If a title is cited several times within the text then it is acceptable to use a shortened version of the title for all subsequent uses (MLA Chapter 3, 3.6.6, 92). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the list of title kinds that are italicized in the text, such as plays, books and web
    ''' sites.
    ''' </summary>
    Public Sub ItalicizedTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ItalicizedTitle " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The callback inserts advice only; it does not italicize anything in the document.
        applicationObject.Selection.TypeText("Titles should be italicized in text when the title is one of the following: a play, web site, dance, opera, book, newspaper, magazine, or piece of art (MLA Chapter 3, 3.6.2, 88). ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the rule that titles of parts of larger works, such as articles, poems or episodes, go
    ''' in quotation marks.
    ''' </summary>
    Public Sub TitleinQuotes(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitleinQuotes " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' The guidance ends with two spaces after its MLA reference, and both are typed into the
        ' comment.
        applicationObject.Selection.TypeText("Titles should be in quotation marks when the title is a piece of a larger work such as a journal article, magazine article, story, poem, lecture, television episode, etc.)(MLA Chapter 3, 3.6.3, 89).  ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types the note that scripture cited in the text takes neither italics nor quotation marks.
    ''' </summary>
    Public Sub Scripture(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Scripture " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' Like every guidance string in these callbacks, this text is fixed in the code, so
        ' changing the advice means editing the literal and rebuilding.
        applicationObject.Selection.TypeText("Italics and Quotations are not used when scripture writings are cited in text (MLA Chapter 3, 3.6.5, 91).  ")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Types a note that footnotes should be concise and hold only necessary information. It is the
    ''' last callback in the region, and it runs the same logging and comment steps as the others.
    ''' </summary>
    Public Sub FootnotesConcise(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FootnotesConcise " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim vComments As Word.Comments = applicationObject.Selection.Comments
        Dim vselection As Word.Range = applicationObject.Selection.Range
        Dim vrng As Object = Type.Missing
        vComments.Add(vselection, vrng)
        ' This string has no trailing space, like CitationNeeded and CiteInsidePunctuation, so the
        ' comment text ends at the closing period.
        applicationObject.Selection.TypeText("Footnotes are used to strengthen a paper. They should be concise and contain only necessary information (MLA Chapter 6.5, 6.5, 230-31).")
        If (CountsValid) Then
            Dim objWriter As IO.StreamWriter = New IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' The final increment completes the click. Later clicks on any of these buttons continue
        ' from this new value, since all the callbacks share the same counter and array.
        TotalCounts = TotalCounts + 1
    End Sub
#End Region
End Class
