' Ribbon button callbacks for a Word grading add-in. Most insert a canned writing-feedback remark
' at the current selection, some inside a new Word comment anchored to the selection and some
' straight into the document text, while the rest open a web page in the browser. Every callback
' also records one usage line in the shared CountsArray at index TotalCounts, appends that same
' line to FILE_NAME when CountsValid is set, and then advances TotalCounts. The array, counter,
' flag, file name and applicationObject are shared with the rest of the partial class, so each
' callback must keep the order of grow, fill, write and increment for the next slot to line up.
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices

Imports Office = Microsoft.Office.Core
Imports System.IO
Imports System.Diagnostics
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class ConnectAPA3
  Implements Extensibility.IDTExtensibility2
  Implements Microsoft.Office.Core.IRibbonExtensibility
  'Declaration of document variables before they are used
  'Save File Variables

  Public Sub NoItalicsPageNumbers(ByVal control As Office.IRibbonControl)
    ' ReDim Preserve grows CountsArray so its upper bound equals TotalCounts while keeping earlier
    ' entries. With TotalCounts = 3 the array gets slots 0 through 3, and the new line goes in
    ' slot 3, so the array grows by one element per click.
    ReDim Preserve CountsArray(TotalCounts)
    ' The log line is the callback name, a space, the UTC time as month.day.year
    ' hour:minute:second with a trailing space, another space, then the document name, so two
    ' spaces sit before the name. The ':' in a custom format is the culture's time separator.
    ' ActiveDocument is read without a guard, so this button needs an open document, unlike the
    ' share buttons further down.
    CountsArray(TotalCounts) = "NoItalicsPageNumbers " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    ' The comment is taken from the selection and anchored on its range, so the remark is tied to
    ' the highlighted text, or to the insertion point when nothing is selected.
    Dim c As Word.Comments
    c = applicationObject.Selection.Comments
    Dim r As Word.Range
    r = applicationObject.Selection.Range
    ' Adding a comment without text moves the selection into the new comment in Word, which is why
    ' the TypeText below fills the comment instead of the document body. Moving TypeText above
    ' this call would type the remark into the paper itself.
    c.Add(r)

    applicationObject.Selection.TypeText("The page number(s) should not be in italics (Chapter 6, 6.30, p. 186; Chapter 7 gives specific examples).")

    'Write the count to file here
    If CountsValid Then
      ' The second constructor argument opens FILE_NAME for appending and creates it if missing,
      ' so each click adds one line without rewriting earlier ones. Closing per click flushes the
      ' line to disk before the callback ends.
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    ' Incrementing last keeps TotalCounts one past the newest filled slot. If the file write
    ' throws, this line is not reached, so the next click reuses and overwrites the same slot.
    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Follows the same anchor-comment steps as NoItalicsPageNumbers, differing only in the logged
  ''' name and the remark text; a change to the logging or comment steps has to be repeated in each
  ''' of these callbacks.
  ''' </summary>
  Public Sub RefArticleTitle(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    ' The first word is the only part of the log line that identifies the button, so keep it in
    ' step with the callback name when renaming.
    CountsArray(TotalCounts) = "RefArticleTitle " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    Dim c As Word.Comments
    c = applicationObject.Selection.Comments
    Dim r As Word.Range
    r = applicationObject.Selection.Range
    c.Add(r)

    ' This string becomes the whole comment body; nothing else is written into the comment.
    applicationObject.Selection.TypeText("Only the first word of the article title and subtitle is capitalized. Subtitles are indicated by the presence of a colon (Chapter 6, 6.29, p. 185).")

    'Write the count to file here

    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub RefChapterTitle(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "RefChapterTitle " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    Dim c As Word.Comments
    c = applicationObject.Selection.Comments
    Dim r As Word.Range
    r = applicationObject.Selection.Range
    c.Add(r)

    applicationObject.Selection.TypeText("Only the first word of the chapter title and subtitle is capitalized. Subtitles are indicated by the presence of a colon (Chapter 6, 6.29, p. 185).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub RefPeriodicalTitle(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "RefPeriodicalTitle " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    Dim c As Word.Comments
    c = applicationObject.Selection.Comments
    Dim r As Word.Range
    r = applicationObject.Selection.Range
    c.Add(r)

    ' The remark ends with a space, which TypeText inserts too, so the comment body ends in a
    ' space.
    applicationObject.Selection.TypeText("The first letter of each significant word in the periodical should be capitalized (e.g., The Journal of James River Fauna) (Chapter 6, 6.29, p. 185). ")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub RefBooksandReports(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "RefBooksandReports " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    Dim c As Word.Comments
    c = applicationObject.Selection.Comments
    Dim r As Word.Range
    r = applicationObject.Selection.Range
    c.Add(r)

    applicationObject.Selection.TypeText("In a non-periodical title only the first letter of the first word is capitalized (Chapter 6, 6.29, p. 185); (Chapter 7 gives specific samples).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub RefProperNames(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "RefProperNames " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    Dim c As Word.Comments
    c = applicationObject.Selection.Comments
    Dim r As Word.Range
    r = applicationObject.Selection.Range
    c.Add(r)

    applicationObject.Selection.TypeText("Proper names are always capitalized irrespective of their placement.")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub


  ''' <summary>
  ''' From here to InterestingTopic no comment is added: TypeText writes straight into the document
  ''' at the selection, so the remark becomes part of the paper's text, and with a non-empty
  ''' selection Word's typing-replaces-selection option decides whether the highlighted text is
  ''' overwritten.
  ''' </summary>
  Public Sub GrammaticalDisruption(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "GrammaticalDisruption " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    ' The log line is built before typing, so with no document open the callback fails on
    ' ActiveDocument before anything is inserted, written or counted.
    applicationObject.Selection.TypeText("Improper use of punctuation, grammar, and spelling throughout this paper made it difficult to understand how the sentences are related and disrupted the clarity of the paper. Keep in mind that transitional words also help contribute to the flow of a paper so that it is considered smooth rather than choppy. For future papers use resources such as spell check, peer reviews, and rewrite several drafts of your paper to address these simple but pertinent mistakes in your writing (Chapter 3, 3.05, p. 65).")

    'Write the count to file here
    If CountsValid Then
      ' CountsValid is read on every click, so changing it elsewhere in the class takes effect on
      ' the next click; the entry still goes into CountsArray either way, and only the file copy
      ' is skipped.
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    ' The counter advances even when the file write is skipped, so array indices follow clicks,
    ' not lines in the file.
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub ImproperAPA(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "ImproperAPA " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("Improper use of APA format throughout this paper made it difficult to read and disrupted the clarity of the paper. To improve your writing for future papers write several drafts of your paper, use resources such as peer reviews, and become more familiar with the Sixth Edition APA Manual (Chapter 6 (Crediting Sources) is helpful with citations/quotations and Chapter 7 (Reference Examples) is very helpful as well).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub PaperLongandWordy(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "PaperLongandWordy " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("Your paper is too wordy, repetitive, and/or unnecessarily long. A research paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not bore the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper (Chapter 3, 3.01, p. 61).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub


  ''' <summary>
  ''' This text overlaps heavily with PaperLongandWordy's, but each string stands alone, so editing
  ''' one leaves the other unchanged.
  ''' </summary>
  Public Sub TooMuchDetail(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "TooMuchDetail " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("A research paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not lose the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper. Remember in future papers that a concise, efficient explanation is always a good default for paper writing (Chapter 3, 3.01, p. 61; Chapter 3, 3.08, pp. 67-68).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub TooLittleInformation(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "TooLittleInformation " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("A research paper should be able to effectively relay information and ideas by communicating how each part of the paper is connected to the central topic of the paper. A paper should not make huge leaps in conclusions or thought. As a general rule, do not merely imply the research is connected assume that the reader is not as knowledgeable about the topic being presented and take great lengths to efficiently explain the connections (Chapter 3, 3.01, 3.05, pp. 61, 65).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub


  Public Sub SubstantialPlagiarism(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "SubstantialPlagiarism " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("Your manuscript contains a substantial amount of plagiarism. Sources are not credited and/or word-for-word quotations are not cited (Chapter 1, 1.10, pp. 15-16).")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub


  Public Sub LackingEvidence(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "LackingEvidence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("There is a lack of evidence and research to support your conclusions throughout the paper. Make sure to take advantage of resources such as interlibrary loan and the University Research Portal when writing your paper so that there is substantial support for your conclusions.")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub SubjectivityandScience(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "SubjectivityandScience " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("Your paper contains subjective language and speaks in first person. This takes away from the professional thought and scientific ideas within the paper. Use objective language when describing and conducting research so as not to take away from the quality of your work. ")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Ribbon onAction callbacks are resolved by method name, so renaming any of these Subs, odd
  ''' spellings included, breaks its button unless the ribbon markup is changed to match.
  ''' </summary>
  Public Sub GoodOrganizationandTranisitions(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "GoodOrganizationandTranisitions " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("This paper is very well written. The paper shows good organization and great clarity throughout the manuscript. Your use of transitional words, clear grammar and word choice helped contribute to the flow of the paper and made it easy to understand how the sentences are related (Chapter 3, 3.05, p. 65). ")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub GoodAPA(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "GoodAPA " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("You did a great job using proper APA format throughout this paper which made it easier to read and understand the manuscript. ")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub


  Public Sub InterestingTopic(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "InterestingTopic " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.TypeText("Great paper topic: it was enjoyable to read because it was both intellectually stimulating and interesting. ")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' The share, suggestion and help buttons from here on insert nothing into the document. They
  ''' read ActiveDocument.Name for the log line only while a document is open.
  ''' </summary>
  Public Sub shareemail(ByVal control As Office.IRibbonControl)
    ' The If operator evaluates only the branch it picks, which keeps ActiveDocument untouched
    ' when Documents.Count is zero; the line then ends with the two spaces and an empty name.
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "shareemail " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    ' With shell execution, the default on the .NET Framework, Process.Start hands the address to
    ' the default browser. If that throws, the entry stays in the array but is neither written nor
    ' counted, so the next click overwrites it.
    Process.Start("http://www.vendor.example/gradeassist/share/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub sharetwitter(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "sharetwitter " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    ' The status text is already percent-encoded, with %20 for each space, so edits must stay
    ' encoded; an unencoded ampersand would start a new query parameter and cut the message short.
    Process.Start("http://twitter.com/home?status=@GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.vendor.example/gradeassist/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub sharefacebook(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "sharefacebook " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    Process.Start("http://www.facebook.com/share.php?u=http://www.vendor.example/gradeassist/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub sharelinkedin(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "sharelinkedin " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    ' Title, summary and url are separate query parameters split by '&', so an ampersand inside
    ' the title or summary has to be written as %26.
    Process.Start("http://www.linkedin.com/shareArticle?mini=true&&title=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&summary=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.vendor.example/gradeassist/&url=http://www.vendor.example/gradeassist/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub sharetumblr(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "sharetumblr " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    Process.Start("http://www.tumblr.com/share/link?url=www.vendor.example/gradeassist/&name=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&description=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.vendor.example/gradeassist/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub sharedelicious(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "sharedelicious " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    ' Only a url parameter is passed here, with no title or description, unlike the two callbacks
    ' above.
    Process.Start("http://del.icio.us/post?url=http://www.vendor.example/gradeassist/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub sharestumbleupon(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "sharestumbleupon " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    Process.Start("http://www.stumbleupon.com/submit?url=http://www.vendor.example/gradeassist/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub suggestcomment(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "suggestcomment " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    ' Nothing in the Word document changes here, so this button works with no document open, as
    ' the guarded log line above allows.
    Process.Start("http://www.vendor.example/gradeassist/suggest/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    TotalCounts = TotalCounts + 1

  End Sub

  Public Sub helpbutton(ByVal control As Office.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "helpbutton " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

    Process.Start("http://www.vendor.example/gradeassist/contact/")

    'Write the count to file here
    If CountsValid Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()
    End If
    ' The counter advances just as for the remark buttons, so share, suggestion and help clicks
    ' take slots in the same CountsArray sequence.
    TotalCounts = TotalCounts + 1

  End Sub


End Class
