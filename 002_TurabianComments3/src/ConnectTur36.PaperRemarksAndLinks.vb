' Handles the ribbon buttons of a Word add-in. Feedback buttons type a fixed grading remark at the
' cursor, and link buttons open a web page in the default browser. Every handler follows the same
' steps: grow the shared CountsArray to index TotalCounts, store a usage record there, perform its
' action, append the record to FILE_NAME when CountsValid is set, and then advance TotalCounts.
' Because TotalCounts is both the next free slot and the number of records logged so far, every
' handler must keep this order.
Option Strict Off
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Word = Microsoft.Office.Interop.Word
Imports CustomComments
Imports System.IO
Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility
    Implements IComments


    ''' <summary>
    ''' Types one feedback remark into the active document. It is the first of eight remark handlers
    ''' that differ only in their record prefix and the text they insert, so any change to the
    ''' logging steps has to be repeated in each of them.
    ''' </summary>
    Public Sub TooLittleInformation(ByVal control As IRibbonControl) Implements IComments.TooLittleInformation
        ' Sets the upper bound to TotalCounts and keeps the existing entries. For example, with
        ' TotalCounts = 3 the array grows to four elements (0 to 3), and slot 3 is filled next.
        ' Without this step the assignment below would be out of range.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is the button name, a UTC timestamp and the document name. The format string
        ' ends with a space and another space is added, so two spaces separate the time from the
        ' name. The ":" in the format follows the current culture's time separator. This line
        ' requires an open document. If ActiveDocument fails, the array has already grown but
        ' TotalCounts has not moved, so the next click overwrites the same slot.
        CountsArray(TotalCounts) = "TooLittleInformation " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' Inserts at the current selection. When Word's option to replace the selection is on, any
        ' highlighted text is overwritten rather than kept.
        applicationObject.Selection.TypeText("A paper should be able to effectively relay information and ideas by communicating how each part of the paper is connected to the central topic. A paper should not make huge leaps in conclusions or thought. As a general rule, do not merely imply the various topics, themes, or arguments are connected; assume that the reader is not as knowledgeable about the topic being presented and take great lengths to efficiently explain the connections.")
        ' CountsValid controls only the write to disk. The in-memory array and the counter advance
        ' either way, so the array can hold more records than the file.
        If CountsValid Then
            ' The True argument opens FILE_NAME for appending and creates the file if it does not
            ' exist. Opening and closing the file on each click puts every record on disk right
            ' away.
            Dim sw As New StreamWriter(FILE_NAME, True)
            ' Writes exactly the slot filled above, one record per line.
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        ' Advances the counter only after the record is stored and written, so the index used
        ' throughout the method is the slot that was just grown. If this line ran earlier, the
        ' array bound and the written slot would fall out of step.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts the plagiarism remark, using the same record-and-log sequence as the handler above.
    ''' The record starts with this method's name.
    ''' </summary>
    Public Sub SubstantialPlagiarism(ByVal control As IRibbonControl) Implements IComments.SubstantialPlagiarism
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SubstantialPlagiarism " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The remark is typed as plain text and carries no formatting of its own. It takes on
        ' whatever formatting is active at the cursor.
        applicationObject.Selection.TypeText("Your manuscript contains a substantial amount of plagiarism. Sources are not credited and/or word-for-word quotations are not cited.")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts the remark about missing supporting evidence. The logging steps are identical to the
    ''' other remark handlers.
    ''' </summary>
    Public Sub LackingEvidence(ByVal control As IRibbonControl) Implements IComments.LackingEvidence
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LackingEvidence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.TypeText("There is a lack of evidence and research to support your conclusions throughout the paper. Make sure to take advantage of resources such as interlibrary loan and the University Research Portal when writing your paper so that there is substantial support for your conclusions.")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts a positive remark about organization and transitions. The inserted text ends with a
    ''' space, so typing can continue straight after it.
    ''' </summary>
    Public Sub GoodOrganizationandTransitions(ByVal control As IRibbonControl) Implements IComments.GoodOrganizationandTransitions
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodOrganizationandTransitions " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.TypeText("This paper is very well written. The paper shows good organization and great clarity throughout the manuscript. Your use of transitional words, clear grammar and word choice helped contribute to the flow of the paper and made it easy to understand how the sentences are related. ")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts a short positive remark about formatting, then logs the click in the same way as the
    ''' other remark handlers.
    ''' </summary>
    Public Sub Greatformatting(ByVal control As IRibbonControl) Implements IComments.Greatformatting
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Greatformatting " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.TypeText("You have successfully used formatting and style rules to make this paper clear and easy to read. Good work!")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts a positive remark about the choice of topic. Like the organization remark, its text
    ''' ends with a trailing space.
    ''' </summary>
    Public Sub InterestingTopic(ByVal control As IRibbonControl) Implements IComments.InterestingTopic
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InterestingTopic " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.TypeText("Great paper topic: it was enjoyable to read because it was both intellectually stimulating and interesting. ")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts a one-line overall praise remark, then logs the click in the same way as the other
    ''' remark handlers.
    ''' </summary>
    Public Sub OutstandingPaper(ByVal control As IRibbonControl) Implements IComments.OutstandingPaper
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OutstandingPaper " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.TypeText("This is an outstanding paper. Very well done!")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts a remark noting improvement over earlier assignments. Its logging steps match the
    ''' other remark handlers.
    ''' </summary>
    Public Sub GreatImprovement(ByVal control As IRibbonControl) Implements IComments.GreatImprovement
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GreatImprovement " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.TypeText("This paper shows great improvement over your previous assignments - keep up the good work!")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a sharing page in the browser. This is the first of the link handlers, which log
    ''' clicks with the same steps as the remark handlers but never touch the document text.
    ''' </summary>
    Public Sub shareemail(ByVal control As IRibbonControl) Implements IComments.shareemail
        ReDim Preserve CountsArray(TotalCounts)
        ' Documents.Count is checked first, so this button works with no document open. In that
        ' case the name is empty and the record ends with the two spaces after the timestamp.
        CountsArray(TotalCounts) = "shareemail " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        ' Passing a URL to Process.Start hands it to the shell, which opens the default browser.
        ' The handler does not wait, so logging continues while the page loads.
        Process.Start("http://www.selnetra.example/gradeassist/share/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a social-network post form with a prefilled message. The click is logged before and
    ''' after the launch in the same way as the other link handlers.
    ''' </summary>
    Public Sub sharetwitter(ByVal control As IRibbonControl) Implements IComments.sharetwitter
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharetwitter " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        ' The message travels in the query string, so spaces are written as %20. Any edit to the
        ' wording has to keep the URL-encoding or the message will be cut off.
        Process.Start("http://twitter.com/home?status=@GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.selnetra.example/gradeassist/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a social-network share form pointing at the product page. Only the record prefix and
    ''' the URL differ from the other link handlers.
    ''' </summary>
    Public Sub sharefacebook(ByVal control As IRibbonControl) Implements IComments.sharefacebook
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharefacebook " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.facebook.com/share.php?u=http://www.selnetra.example/gradeassist/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a social-network article-share form whose title, summary and target URL are all passed
    ''' as query parameters.
    ''' </summary>
    Public Sub sharelinkedin(ByVal control As IRibbonControl) Implements IComments.sharelinkedin
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharelinkedin " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.linkedin.com/shareArticle?mini=true&&title=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&summary=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.selnetra.example/gradeassist/&url=http://www.selnetra.example/gradeassist/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a blog-share form, passing the link, a name and a description as encoded query
    ''' parameters.
    ''' </summary>
    Public Sub sharetumblr(ByVal control As IRibbonControl) Implements IComments.sharetumblr
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharetumblr " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.tumblr.com/share/link?url=www.selnetra.example/gradeassist/&name=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&description=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.selnetra.example/gradeassist/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a bookmarking service's post form with the product URL as its only parameter.
    ''' </summary>
    Public Sub sharedelicious(ByVal control As IRibbonControl) Implements IComments.sharedelicious
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharedelicious " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://del.icio.us/post?url=http://www.selnetra.example/gradeassist/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens a link-submission service with the product URL, logging the click like the other link
    ''' handlers.
    ''' </summary>
    Public Sub sharestumbleupon(ByVal control As IRibbonControl) Implements IComments.sharestumbleupon
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "sharestumbleupon " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.stumbleupon.com/submit?url=http://www.selnetra.example/gradeassist/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens the page for suggesting new remarks. Its record prefix, suggestcomment, lets these
    ''' clicks be counted separately in the log.
    ''' </summary>
    Public Sub suggestcomment(ByVal control As IRibbonControl) Implements IComments.suggestcomment
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "suggestcomment " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.selnetra.example/gradeassist/suggest/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens the contact page. The helpbutton handlers are told apart in the log only by their
    ''' method names, which form the first word of each record.
    ''' </summary>
    Public Sub helpbutton(ByVal control As IRibbonControl) Implements IComments.helpbutton
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.selnetra.example/gradeassist/contact/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens the FAQ page. Its record prefix is helpbutton2.
    ''' </summary>
    Public Sub helpbutton2(ByVal control As IRibbonControl) Implements IComments.helpbutton2
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.selnetra.example/gradeassist/faq/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens the products page. Its record prefix is helpbutton3.
    ''' </summary>
    Public Sub helpbutton3(ByVal control As IRibbonControl) Implements IComments.helpbutton3
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton3 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.selnetra.example/gradeassist/products/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Opens the renewal page. Like every handler here, it appends at most one line to FILE_NAME
    ''' per click and advances TotalCounts by exactly one.
    ''' </summary>
    Public Sub helpbutton4(ByVal control As IRibbonControl) Implements IComments.helpbutton4
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton4 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.selnetra.example/gradeassist/renew/")
        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

End Class
