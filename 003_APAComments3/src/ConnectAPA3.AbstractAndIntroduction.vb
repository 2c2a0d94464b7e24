' Adds canned writing-feedback comments about abstracts and introductions to the Word document at
' the current selection, one ribbon callback per message, and records each use. Every handler
' follows the same order. It grows the shared CountsArray by one slot and stores a label, a UTC
' time stamp and the active document's name. It then adds an empty Word comment over the selection
' and types its message through the Selection. When CountsValid is set, the same entry is appended
' as one line to the file named by FILE_NAME, and TotalCounts is advanced last so that after each
' call it equals the array's element count.
Imports Extensibility
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core
Partial Public Class ConnectAPA3



    Implements IDTExtensibility2
    Implements IRibbonExtensibility


    ' CountsArray(x) where x is 0 to (TotalCounts-1)
    ' CountsArray subscript)


    ''' <summary>
    ''' Ribbon 1 Sec 1
    ''' </summary>
    Public Sub Citations(ByVal control As IRibbonControl)
        ' ReDim Preserve with an upper bound of TotalCounts gives the array TotalCounts + 1
        ' elements and keeps the earlier entries, so index TotalCounts exists for this call. On
        ' the first call, with TotalCounts at 0, the array gets exactly one element at index 0.
        ' Preserve copies the existing entries into the resized array, so the log kept in memory
        ' survives every grow.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built from the handler's label, a space, the UTC time as month.day.year and
        ' 24-hour hour:minute:second, and the document name. The format string ends in a space and
        ' another space is concatenated, so two spaces separate the time from the name. Using
        ' UtcNow keeps entries comparable across time zones. Mixing + and & still concatenates
        ' because every operand is a String.
        CountsArray(TotalCounts) = "Citations " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        ' The collection is reached through the selection, but Add below anchors the new comment
        ' to the range it is given, not to comments already present in the selection.
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        ' Passing Missing.Value leaves the optional Text argument of Comments.Add unspecified, so
        ' the comment is created with no text of its own.
        commentReference = System.Reflection.Missing.Value
        ' The comment spans the whole selected range, or sits at the insertion point when nothing
        ' is selected. Its text is supplied afterwards by TypeText on the Selection, so the
        ' message reaches the comment only while the selection is inside the new comment at that
        ' moment.
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("An abstract rarely contains citations (Chapter 2, 2.04, p. 26).")
        ' Logging to disk is optional, while the in-memory entry is kept either way. When
        ' CountsValid is False the entry still stays in CountsArray and TotalCounts still
        ' advances.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            ' The True argument opens FILE_NAME for appending and creates the file if it is
            ' absent, so lines from earlier clicks and sessions are kept.
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            ' Opening and closing the writer on every click flushes the line to disk right away,
            ' instead of holding it in a long-lived writer.
            file.Close()
        End If
        ' The counter rises only after the entry is stored and written. If an earlier step throws,
        ' TotalCounts stays put and the next click overwrites the same slot. Example: on a second
        ' click with TotalCounts at 1, index 1 is filled and TotalCounts ends at 2, the array's
        ' element count.
        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Follows the same grow, record, comment, type, log and count order as Citations. The log
    ''' label is the literal "Numbers", which is independent of the method name, so renaming the Sub
    ''' leaves log lines unchanged.
    ''' </summary>
    Public Sub Numbers(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The first word of each entry is the only thing that tells handlers apart in the log.
        ' Changing this literal would make new lines disagree with lines already in the file.
        CountsArray(TotalCounts) = "Numbers " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("When writing in the abstract numerals should always be expressed numerically (e.g., 15) (Chapter 4, 4.31, p. 111).")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 1
    ''' </summary>
    Public Sub ContentExperimental(ByVal control As IRibbonControl)
        ' The slot is grown before anything is read from Word. If ActiveDocument or Selection
        ' fails on the next lines, the array has already grown, but TotalCounts has not moved, so
        ' the next click reuses this slot.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentExperimental " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        ' The comment is added before the long guidance text is typed. The text therefore depends
        ' on the selection being inside the new comment, as in every handler here.
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract should contain a statement of the particular research issue and a description of the participants/subjects. Also included in the abstract: special information regarding methodology, the basic findings from the results section, and concluding statements or inferences regarding the results (Chapter 2, 2.04, p. 26) (Figure 2.1, p. 41).")
        ' The line written to the file is read back from CountsArray rather than rebuilt, so the
        ' file and the array hold the identical string, timestamp included.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 2
    ''' </summary>
    Public Sub ContentTheoretical(ByVal control As IRibbonControl)
        ' Records "ContentTheoretical" and then attaches guidance on abstracts of theoretical
        ' papers. The steps and their order match the other handlers, so the counter and log rules
        ' described for Citations apply unchanged.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentTheoretical " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract for a theoretical paper should describe the theoretical elements, the related empirical results related to those elements, and any suggested modifications to the theory based on new or related literature (Chapter 2, 2.04, p. 27).")
        ' StreamWriter writes UTF-8 by default, so document names with non-ASCII characters are
        ' kept as written in the log file.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 3
    ''' </summary>
    Public Sub ContentCritique(ByVal control As IRibbonControl)
        ' Records "ContentCritique". Unlike most handlers here, the typed guidance ends without a
        ' chapter and page reference, but logging and counting are the same.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentCritique " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract for the critique should include a description of the article or book under examination, a summary of the strengths and weaknesses of the work, and the implications of the work relative to the literature and future directions.")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        ' Incrementing after the file is closed keeps the log line and the array slot tied to the
        ' same index for this click.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 3
    ''' </summary>
    Public Sub ContentProposal(ByVal control As IRibbonControl)
        ' Records "ContentProposal". The message is written for assignments that require an
        ' abstract of a proposal, and it is inserted and logged exactly like the other abstract
        ' notes.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentProposal " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("If required for an assignment, the abstract of a proposal should include a statement of the particular research issue and a description of the participants/subjects, any special information regarding methodology, and the implications of the proposed research relative to future research.")
        ' Each click adds exactly one line to the file when logging is on. Counting lines per
        ' label therefore gives how often each note was used.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 3
    ''' </summary>
    Public Sub ContentMetaAnalysis(ByVal control As IRibbonControl)
        ' Records "ContentMetaAnalysis". The typed note shares its opening wording with the
        ' ContentLiteratureReview message, but the log label keeps the two apart.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentMetaAnalysis " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract for a meta-analysis should include the focus of the study, the criteria for inclusion in the analysis (e.g., participants of included studies), and a description of the results, conclusions, and implications (Chapter 2, 2.04, p. 27). ")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 3
    ''' </summary>
    Public Sub ContentLiteratureReview(ByVal control As IRibbonControl)
        ' The label "ContentLiteratureReview" differs from the "LiteratureReview" label used by
        ' the introduction handler. Log lines can still tell the abstract note from the
        ' introduction note even though the topics match.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentLiteratureReview " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract for a literature review should include the focus of the study, the criteria for inclusion in the analysis (e.g., participants of included studies), and a description of the results, conclusions, and implications for future research and practice (Chapter 2, 2.04, p. 27). ")
        ' When CountsValid is False, this handler still types its comment. Only the file write is
        ' skipped.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 3
    ''' </summary>
    Public Sub ContentCaseStudy(ByVal control As IRibbonControl)
        ' Records "ContentCaseStudy" and attaches guidance on case-study abstracts. The grow step
        ' again sizes the array to TotalCounts + 1 before the entry is stored.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentCaseStudy " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract for a case study should include a description of the case unit (e.g., person, class, or school), how the case illustrates value, and the implications for future research and theory (Chapter 2, 2.04, p. 27).")
        ' The file path comes from FILE_NAME on each call. A change to FILE_NAME between clicks
        ' sends later lines to the new file while earlier ones stay in the old one.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    '''  Content Item Ribbon 1 Sec 3
    ''' </summary>
    Public Sub ContentMethodological(ByVal control As IRibbonControl)
        ' Records "ContentMethodological". It uses the same comment insertion as the other
        ' handlers, with Missing.Value for the comment text and TypeText for the message.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ContentMethodological " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The abstract for a methodological study should include a description of the method, potential application for the method, and the statistical procedures that can be used with the method (Chapter 2, 2.04, p. 27).")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            ' WriteLine ends the entry with the platform line terminator, giving one entry per
            ' line in the file.
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Ribbon 1 Sec 2 Content Item 1
    ''' </summary>
    Public Sub NiceAbstract(ByVal control As IRibbonControl)
        ' Records "NiceAbstract" and types short praise instead of a correction. It is counted and
        ' logged like any other note, so log totals include positive feedback too.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NiceAbstract " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("Really nicely done abstract!")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records "IntroductionTitle" and comments on how the first heading after the abstract should
    ''' look. This is the first of the introduction handlers, which follow the same order of steps.
    ''' </summary>
    Public Sub IntroductionTitle(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp is taken when the entry is built, before the comment is added. A slow Word
        ' call afterwards does not shift the recorded time.
        CountsArray(TotalCounts) = "IntroductionTitle " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The first heading of paper (on a new page immediately following the abstract) should either be the title of the paper or omitted. It should be in non-bold regular font. It is not considered in the levels of headings for the paper (Chapter 2, 2.05, p. 27) (Figure 2.1, pp. 42-43).")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records "IntroductionHeading" and comments that the introduction must not carry its own
    ''' heading. The counter and file rules are those of Citations.
    ''' </summary>
    Public Sub IntroductionHeading(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroductionHeading " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction should never have a heading that identifies it as the introduction. It is the introduction by virtue of its location (Chapter 2, 2.05, p. 27) (Figure 2.1, pp. 42-43).")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The label "Content" is also the start of every ContentX label. Anything reading the log
    ''' should match the whole first word, since a prefix match on Content would also pick up those
    ''' entries.
    ''' </summary>
    Public Sub Content(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Content " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction should create an understanding of the necessity of the problem. Explain if, and how, this research connects to any other previous work and clarify the purpose and hypothesis of the research. Indicate if there are any significant applications that can be used from the results of the study (Chapter 2, 2.05, p. 27) (Figure 2.1 pp. 42-43).")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Records "LiteratureReview" for introductions. Its log label is kept distinct from the
    ''' abstract handler's "ContentLiteratureReview".
    ''' </summary>
    Public Sub LiteratureReview(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LiteratureReview " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The literature review portion of the paper is a critique of published research. This section is important to establishing the relevance of the research that is either being proposed or has been conducted. The literature review should inform the reader of previous research conducted in the field relevant to the particular research topic and analyze and explain any room for improvement in the methods, results, or conclusions that have been drawn (Chapter 2, 2.05, pp. 27-28).")
        ' The file write happens after the comment is typed. A failure while opening the file
        ' leaves the comment in the document, but TotalCounts is not advanced.
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records "TopicalOrganization" and comments on organizing the reviewed literature by topic.
    ''' The steps match every other handler in this class.
    ''' </summary>
    Public Sub TopicalOrganization(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TopicalOrganization " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("In this portion of the paper the relevant literature should be organized topically. Your paper should be organized in a way that leads your reader to a logical next step(s) or conclusion(s) (Chapter 2, 2.05, p. 28).")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records "IntroductionContext". It is one of several short introduction notes that carry no
    ''' chapter reference, and it is logged and counted like the longer ones.
    ''' </summary>
    Public Sub IntroductionContext(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroductionContext " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction should position your paper relative to others' previous work.")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records "IntroductionImportance". Since each entry carries the active document's name,
    ''' repeated use of this note can be traced per document in the log.
    ''' </summary>
    Public Sub IntroductionImportance(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroductionImportance " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction needs to make a case for the importance of your paper.")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The log label repeats the method name exactly as it is spelled here. Searching the log for
    ''' this note has to use the same spelling.
    ''' </summary>
    Public Sub IntorductionCompelling(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label literal and the method name match, so keeping them in step on a rename avoids
        ' a mismatch between ribbon handler and log entries.
        CountsArray(TotalCounts) = "IntorductionCompelling " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction should help readers understand why they should read your paper.")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records "IntroductionFramework". The message goes into the new comment at the selection, and
    ''' the entry goes to CountsArray and, when enabled, to the file.
    ''' </summary>
    Public Sub IntroductionFramework(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroductionFramework " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction should provide readers a framework for understanding the rest of the paper.")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Records the label exactly as "IntrroductionTooLong", matching this method's spelling. Log
    ''' queries for the too-long note must use that form.
    ''' </summary>
    Public Sub IntrroductionTooLong(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntrroductionTooLong " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim currComments As Microsoft.Office.Interop.Word.Comments
        currComments = applicationObject.Selection.Comments
        Dim AddCommentHere As Range

        'insert comment 
        AddCommentHere = applicationObject.Selection.Range
        Dim commentReference As Object
        commentReference = System.Reflection.Missing.Value
        currComments.Add(AddCommentHere, commentReference)
        'User entering of document done below
        applicationObject.Selection.TypeText("The introduction is too long. Focus on the main points of the paper. This will help guide readers through your paper.")
        If (CountsValid) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        ' As in every handler, this final increment is the only place the counter moves. A click
        ' that fails partway therefore leaves TotalCounts unchanged for the next call.
        TotalCounts = TotalCounts + 1
    End Sub

End Class
