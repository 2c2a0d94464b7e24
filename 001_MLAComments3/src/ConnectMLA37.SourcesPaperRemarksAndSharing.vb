' Ribbon button handlers for a Word add-in. Each handler either writes a fixed grading remark into
' the active document or opens a sharing page in the browser, and each records the click in a
' usage log. The source-citation remarks are attached as Word comments on the current selection,
' the paper-level remarks are typed straight at the insertion point, and the share buttons leave
' the document alone. Every handler runs the same steps over shared class state: grow CountsArray
' to index TotalCounts, fill that slot, act, append the slot to FILE_NAME when CountsValid is
' True, then advance TotalCounts. After each completed click, TotalCounts is therefore one past
' the last filled index.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.IO
Imports Microsoft.Win32

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2, Microsoft.Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Ribbon onAction callback. The control argument identifies the clicked button but is not
    ''' read, because each button has its own handler. The remark becomes a Word comment anchored to
    ''' whatever the user has selected, with a short MLA chapter and page citation at its end.
    ''' </summary>
    Public Sub RefPublisher(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ' ReDim Preserve reallocates CountsArray with upper bound TotalCounts and copies the
        ' existing entries. With TotalCounts = 3 the array gets indices 0 to 3, entries 0 to 2
        ' survive, and slot 3 is free for this click. Because the whole array is copied, each
        ' click costs more as the number of earlier clicks grows.
        ReDim Preserve CountsArray(TotalCounts)
        ' The log entry is the handler label, then the UTC time as month.day.year and 24-hour
        ' hours:minutes:seconds, then the document name. The format string ends in a space and a
        ' literal space follows it, so two spaces separate the time from the name. Using UTC keeps
        ' entries comparable across time zones and daylight-saving changes.
        CountsArray(TotalCounts) = "RefPublisher " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        ' Comments collection of the selection. Adding through it creates the comment in the
        ' document that owns the selection, which is the active document just named in the log.
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        ' The range is captured before the comment exists, so the anchor is the user's original
        ' selection and not wherever the selection sits after Add.
        rngScope = applicationObject.Selection.Range
        ' Order matters: the comment is created before TypeText, and Word moves the insertion
        ' point into the new comment, so the remark below lands in the comment text instead of the
        ' document body.
        objCmts.Add(rngScope)
        ' The doubled ꞌ characters are letters, not ASCII quotation marks, so they sit inside the
        ' literal without escaping. A real double quote here would have to be written twice.
        applicationObject.Selection.TypeText("The publisher and place of publication are necessary in all book references. If there is no place of publication given in the source then ꞌꞌn.p.ꞌꞌ should take the place of publication location in the reference. Similarly if there is no publisher information given then ꞌꞌn.p.ꞌꞌ should replace the publisher name in the reference (MLA Chapter 5, 5.5.24, 179). ")
        ' When CountsValid is not True, only the in-memory entry is kept. The file write is
        ' skipped, but TotalCounts still advances below, so the array and the file can hold
        ' different numbers of entries.
        If CountsValid = True Then
            ' The True argument opens FILE_NAME for appending and creates it if it is absent, so
            ' earlier log lines are never overwritten.
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            ' Closing right away flushes the line to disk and releases the file, so the next
            ' click, in this or any handler, can reopen it.
            sw.Close()
        End If
        ' The counter advances only after the slot is written. If it moved above the write, the
        ' index would pass the array's upper bound: with TotalCounts = 3 the bound is 3, and index
        ' 4 would throw.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same comment-then-log sequence as RefPublisher; only the label and the remark differ. The
    ''' remark tells the student to use n.d. when the source gives no date.
    ''' </summary>
    Public Sub RefDate(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RefDate " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        rngScope = applicationObject.Selection.Range
        objCmts.Add(rngScope)
        applicationObject.Selection.TypeText("Year of publication is always included in the reference. If the source does not give a date, ꞌꞌn.d.ꞌꞌ should appear in place of the date. ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Attaches the rule that online sources need the medium and an access date. Single quotes are
    ''' ordinary characters inside a VB string literal, so the quoted example needs no escaping.
    ''' </summary>
    Public Sub OnlineSources(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OnlineSources " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        rngScope = applicationObject.Selection.Range
        objCmts.Add(rngScope)
        applicationObject.Selection.TypeText("Online sources should always contain the medium of publication and the date (e.g., 'Web. 12 May 2010') (MLA Chapter 5, 5.6.2, 184-85). ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Puts the full element list for an online non-periodical reference into one comment,
    ''' including the N.p. and n.d. fallbacks for missing publisher and date.
    ''' </summary>
    Public Sub OnlineSourcesRequired(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OnlineSourcesRequired " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        rngScope = applicationObject.Selection.Range
        objCmts.Add(rngScope)
        applicationObject.Selection.TypeText("A typical reference for an online non-periodical publication includes: the surname and first name of the author (or editor, etc.); name of the work; website title (if different from publication name); version or edition; publisher (N.p. if no publisher); date of publication (n.d. if no date); medium of publication; and date of access (MLA Chapter 5, 5.6.2, 184-93)")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Comment for journal articles read electronically: cite as print, then add medium and access
    ''' date after the page numbers.
    ''' </summary>
    Public Sub ElectronicJournal(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ElectronicJournal " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        rngScope = applicationObject.Selection.Range
        objCmts.Add(rngScope)
        applicationObject.Selection.TypeText("To cite a scholarly work from a journal accessed electronically, cite as a print periodical and then add the medium of publication (web) and the date of access after the page numbers, if available (MLA Chapter 5, 5.6.3, 190-92). ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The comment text covers periodicals taken from online databases. The log entry is labelled
    ''' DOIFormat, so any tally built from the log groups these clicks under that label and not
    ''' under the message topic.
    ''' </summary>
    Public Sub DOIFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DOIFormat " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        rngScope = applicationObject.Selection.Range
        objCmts.Add(rngScope)
        applicationObject.Selection.TypeText("When a periodical is used from an online database, cite the work as a print periodical but add at the end the title of the database in italics, the medium of the work (web), and the date of access (MLA Chapter 5, 5.6.4, 192-193). ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Comment on marking the electronic version of a print book in brackets after the title.
    ''' </summary>
    Public Sub PrintBooks(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PrintBooks " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCmts As Word.Comments
        objCmts = applicationObject.Selection.Comments
        Dim rngScope As Word.Range
        rngScope = applicationObject.Selection.Range
        objCmts.Add(rngScope)
        applicationObject.Selection.TypeText("For electronic version of print books the version should be indicated in brackets immediately following the title inside the period of the title element. ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' No comment object is created here. The remark is typed at the selection in the document body
    ''' itself, as are the remarks from every later handler that edits the document.
    ''' </summary>
    Public Sub PleaseRereadAssignmentInstructions(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PleaseRereadAssignmentInstructions " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' If text is selected, Word's ReplaceSelection option decides whether TypeText overwrites
        ' the selected text or collapses the selection and inserts before it.
        applicationObject.Selection.TypeText("Please re-read the instructions for this assignment. You have made several errors that can be easily corrected by following the instructions more closely.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Body remark on punctuation, grammar, spelling and transitions, ending with advice on drafts
    ''' and spell check.
    ''' </summary>
    Public Sub GrammaticalDisruption(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GrammaticalDisruption " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("Improper use of punctuation, grammar, and spelling throughout this paper made it difficult to understand how the sentences are related and disrupted the clarity of the paper. Keep in mind that transitional words also help contribute to the flow of a paper so that it is considered smooth rather than choppy. For future papers, be sure to use resources such as spell check, peer reviews, and rewrite several drafts of your paper to address these simple but pertinent mistakes in your writing.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The second sentence of this remark also appears in TooMuchDetail. Editing the wording in one
    ''' handler leaves the other unchanged.
    ''' </summary>
    Public Sub PaperLongandWordy(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PaperLongandWordy " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("Your paper is too wordy, repetitive, and/or unnecessarily long. A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not bore the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Body remark on over-elaboration. It differs from PaperLongandWordy in its opening and
    ''' closing sentences and in one word of the shared sentence.
    ''' </summary>
    Public Sub TooMuchDetail(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TooMuchDetail " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not lose the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper. Remember in future papers that a concise, efficient explanation is always a good default for paper writing.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Body remark asking for explicit links between each part and the central topic.
    ''' </summary>
    Public Sub TooLittleInformation(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TooLittleInformation " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("A paper should be able to effectively relay information and ideas by communicating how each part of the paper is connected to the central topic. A paper should not make huge leaps in conclusions or thought. As a general rule, do not merely imply the various topics, themes, or arguments are connected; assume that the reader is not as knowledgeable about the topic being presented and take great lengths to efficiently explain the connections.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Body remark flagging uncredited sources and uncited verbatim quotations. It is logged the
    ''' same way as the other remarks, so the log records which documents received it.
    ''' </summary>
    Public Sub SubstantialPlagiarism(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SubstantialPlagiarism " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("Your manuscript contains a substantial amount of plagiarism. Sources are not credited and/or word-for-word quotations are not cited.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Body remark on missing evidence, pointing the student to research resources.
    ''' </summary>
    Public Sub LackingEvidence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LackingEvidence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("There is a lack of evidence and research to support your conclusions throughout the paper. Make sure to take advantage of resources such as interlibrary loan and the University Research Portal when writing your paper so that there is substantial support for your conclusions.")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' First of the positive remarks. Its trailing space means that anything typed next at the same
    ''' insertion point starts after a gap rather than running on.
    ''' </summary>
    Public Sub GoodOrganizationandTransitions(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodOrganizationandTransitions " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("This paper is very well written. The paper shows good organization and great clarity throughout the manuscript. Your use of transitional words, clear grammar and word choice helped contribute to the flow of the paper and made it easy to understand how the sentences are related. ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Positive body remark on formatting and style.
    ''' </summary>
    Public Sub Greatformatting(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Greatformatting " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("You have successfully used formatting and style rules to make this paper clear and easy to read. Good work!")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Positive body remark on topic choice. Like the remark on organization, it ends with a space.
    ''' </summary>
    Public Sub InterestingTopic(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InterestingTopic " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("Great paper topic: it was enjoyable to read because it was both intellectually stimulating and interesting. ")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Shortest body remark. It has no trailing space, so text typed right after it follows without
    ''' a gap.
    ''' </summary>
    Public Sub OutstandingPaper(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OutstandingPaper " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("This is an outstanding paper. Very well done!")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Positive body remark comparing this paper with earlier assignments.
    ''' </summary>
    Public Sub GreatImprovement(ByVal control As Microsoft.Office.Core.IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GreatImprovement " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.TypeText("This paper shows great improvement over your previous assignments - keep up the good work!")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Share buttons log like the others, so they also read ActiveDocument.Name, but only while a
    ''' document is open: with none, the name is left empty, as they never change the document.
    ''' </summary>
    Public Sub shareemail(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' The VB If operator evaluates only the chosen branch, so ActiveDocument is never touched
        ' when Documents.Count is 0.
        CountsArray(TotalCounts) = "shareemail " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        ' Process.Start hands the URL to the shell, which opens it in the default browser. The
        ' returned Process can be Nothing when an already running browser takes the request, so
        ' it is not kept.
        System.Diagnostics.Process.Start("http://www.vendor.example/gradeassist/share/")
        ' Logging comes after the launch. If Process.Start throws, the slot filled above is
        ' neither written nor counted, and the next click from any handler reuses and overwrites
        ' that index.
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Opens a status-post page with prefilled text. Spaces are sent as %20 so the whole message
    ''' travels as one query value.
    ''' </summary>
    Public Sub sharetwitter(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharetwitter " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        ' The add-in page address is embedded inside the status text itself, so it appears in the
        ' post as plain text after the encoded message.
        System.Diagnostics.Process.Start("http://twitter.com/home?status=@GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.vendor.example/gradeassist/")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Passes only the page address as the u parameter. No message text is prefilled, unlike the
    ''' status, title and summary handlers.
    ''' </summary>
    Public Sub sharefacebook(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharefacebook " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        System.Diagnostics.Process.Start("http://www.facebook.com/share.php?u=http://www.vendor.example/gradeassist/")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Sends title, summary and url as separate query parameters, with spaces encoded as %20 so
    ''' each value stays intact.
    ''' </summary>
    Public Sub sharelinkedin(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharelinkedin " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        System.Diagnostics.Process.Start("http://www.linkedin.com/shareArticle?mini=true&&title=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&summary=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.vendor.example/gradeassist/&url=http://www.vendor.example/gradeassist/")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Uses url, name and description parameters, which carry the same title and message wording
    ''' that the neighbouring handler sends as title and summary.
    ''' </summary>
    Public Sub sharetumblr(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharetumblr " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        System.Diagnostics.Process.Start("http://www.tumblr.com/share/link?url=www.vendor.example/gradeassist/&name=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&description=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.vendor.example/gradeassist/")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Like sharefacebook, only the page address is sent, in a url parameter. Logging and counting
    ''' follow the same order as the other share buttons.
    ''' </summary>
    Public Sub sharedelicious(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharedelicious " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        System.Diagnostics.Process.Start("http://del.icio.us/post?url=http://www.vendor.example/gradeassist/")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Last share handler: it sends the page address in a url parameter and then logs and counts
    ''' exactly as the others do, including the guarded document name.
    ''' </summary>
    Public Sub sharestumbleupon(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharestumbleupon " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        System.Diagnostics.Process.Start("http://www.stumbleupon.com/submit?url=http://www.vendor.example/gradeassist/")
        If CountsValid = True Then
            Dim sw As New System.IO.StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

End Class
