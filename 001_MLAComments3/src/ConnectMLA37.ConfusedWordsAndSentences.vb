Imports Microsoft.Office.Core
Imports Extensibility
Imports System.IO
Imports Microsoft.Office.Interop

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility

#Region " Private Member Variables "

#End Region

    ''' <summary>
    ''' Ribbon click handler for one canned comment. The control argument is never read, so which
    ''' button was pressed is fixed by which handler runs. Every handler in this class follows the
    ''' same steps: grow the shared log array, build a record, insert a comment, optionally append
    ''' the record to a file, then advance the shared counter.
    ''' </summary>
    Public Sub ElicitIllicit(ByVal control As IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, so the slot about to be written
        ' exists and earlier records survive. For example, on the first click with TotalCounts = 0
        ' the array gets one element at index 0; on the next click, after the increment below, it
        ' grows to indices 0..1. Writing before this resize would fail with an index out of range.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is the handler's tag, then a UTC timestamp in month.day.year and 24-hour
        ' form, then the document name. The format string ends in a space and another " " follows,
        ' so two spaces separate the time from the name. If no document is open, ActiveDocument
        ' raises an error here, before any comment is inserted or the counter moves.
        CountsArray(TotalCounts) = "ElicitIllicit " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                ' Word anchors a new comment to the current selection's range, or to the insertion
                ' point if nothing is selected. With no text argument, the insertion point moves
                ' into the new comment, so the TypeText call that follows fills the comment rather
                ' than overwriting the selected document text.
                .Comments.Add(.Range)
                .TypeText("Elicit is a verb that means to draw out or encourage a response. Illicit is an adjective that means illegal, inappropriate, or immoral. ")
                ' The file is only written when CountsValid is True. The in-memory record and the
                ' counter are updated either way, so CountsArray still holds every click when file
                ' logging is off.
                If (CountsValid = True) Then
                    ' Passing True opens FILE_NAME in append mode and creates it if it is absent.
                    ' Each click adds exactly one line, and earlier lines are kept.
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    ' The writer is closed on every click so each line reaches disk immediately
                    ' and the file is not held open between clicks. If the open or write throws,
                    ' the increment below is skipped, and the next click reuses and overwrites the
                    ' same array slot.
                    swriter.Close()
                End If
                ' The counter moves only after the record is stored and logged, so TotalCounts
                ' always equals the number of completed records and also serves as the next free
                ' index.
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The tag written into the record is the method name followed by a space. Log lines can
    ''' therefore be grouped by their first word, and a new handler keeps that property only if its
    ''' tag is unique.
    ''' </summary>
    Public Sub IngeniousIngeneous(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IngeniousIngeneous " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                ' This comment is attached before any text is typed. Reversing the two calls would
                ' type the explanation into the document body at the selection instead of into the
                ' comment.
                .Comments.Add(.Range)
                .TypeText("Ingenious means clever, intelligent, creative. Ingenuous means simple, innocent, or unsuspecting.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Same sequence as the other handlers; only the tag and the comment text differ. Adding a
    ''' handler means copying all five steps in this order, since the array index, the log line and
    ''' the counter are shared by every handler.
    ''' </summary>
    Public Sub LoseLoose(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LoseLoose " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                ' In this literal the backslash is an ordinary character, because Visual Basic
                ' strings have no escape sequences. The comment therefore shows
                ' "something\someone" exactly as written.
                .TypeText("To lose something is to misplace it (e.g., keys) or have it taken away (e.g., privileges). Loose is used to communicate something\someone is completely free.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Handler whose comment distinguishes three words in one note, so one button covers all three
    ''' spellings.
    ''' </summary>
    Public Sub PeakPeekPique(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PeakPeekPique " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("Peak is an apex. Peek is a quick glance. Pique means to arouse interest or agitation.")
                ' The flag is compared explicitly with True, so any False value skips the file
                ' entirely while leaving the array record intact.
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The record is built before the comment is added, so its timestamp reflects the click time,
    ''' not the time the comment finished.
    ''' </summary>
    Public Sub PrincipalPrinciple(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PrincipalPrinciple " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                ' The text is inserted as one run with no trailing space. A later TypeText in the
                ' same comment would join directly onto the final period.
                .TypeText("A principle is a rule of legal, moral, or natural origin. A principal is a person in a position of authority, such as the head of an elementary school.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The tag order here is Site, Sight, Cite, matching the order the comment explains them.
    ''' </summary>
    Public Sub SiteSightCite(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SiteSightCite " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                ' This is the longest text in the confused-word group; TypeText inserts it as one
                ' run, so any line wrapping is done by Word.
                .TypeText("Site is a place or website. Sight is a noun that refers to the capability of seeing, a device to aid the eye, or something worth seeing (the capitol is a sight worth seeing). Cite refers to the source of information (noun) or to refer to the source of information (verb).")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Handler for the tenant/tenet pair; its logging and counting match the other handlers
    ''' exactly.
    ''' </summary>
    Public Sub TenantTenet(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TenantTenet " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("A tenant is a person or organization that occupies a property rented from a landlord. A tenet is a principle or belief, such as in a religion.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The comment text opens by naming the error before defining both words, unlike the pure
    ''' definition notes above.
    ''' </summary>
    Public Sub ThenThan(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThenThan " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                ' Because TypeText goes into the comment just added, the document text under the
                ' selection is left unchanged.
                .TypeText("Improper use of then or than. Then is related to time. Than is used to make comparative statements.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Sentence-level handlers start here. They use the same log format, so a single file mixes
    ''' records from word-choice and sentence-level notes.
    ''' </summary>
    Public Sub Reword(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Reword " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                ' The text asks the writer to rewrite the passage without naming a specific error.
                .TypeText("This passage is a bit awkward. Rewrite so that it reads better.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Each click creates a separate comment, even on a range that already has one. Clicking twice
    ''' adds two comments and two log records.
    ''' </summary>
    Public Sub Flow(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Flow " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("This passage is choppy. Rewrite to improve the flow for clarity.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The selection should span the sentences meant to be combined, because the comment anchors to
    ''' whatever range is selected.
    ''' </summary>
    Public Sub Combine(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Combine " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("It would be more effective to combine these sentences. Combine and rewrite.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Tag "SentenceUnclear" identifies this handler in the log, separate from the
    ''' confusing-sentence handlers below.
    ''' </summary>
    Public Sub SentenceUnclear(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SentenceUnclear " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("Unclear. Rewrite so that your intended meaning is more apparent to the reader.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The tag is spelled "Runon" without a hyphen, while the comment text says "run-on". Anything
    ''' searching the log must match the tag form.
    ''' </summary>
    Public Sub Runon(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Runon " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("This is a run-on sentence.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' This handler and the run-on one insert the shortest texts; they state the error without
    ''' giving guidance.
    ''' </summary>
    Public Sub Fragment(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Fragment " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("This is a sentence fragment.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The text tells the writer to remove or rewrite the selection, so this comment is most useful
    ''' when the whole filler span is selected.
    ''' </summary>
    Public Sub Filler(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Filler " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("The selected text is filler that adds to the length of your paper without adding sufficient value. Remove it and/or rewrite this portion of your paper.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The text assumes the point was made earlier in the paper; the code does not check this and
    ''' only records the click.
    ''' </summary>
    Public Sub Redundant(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Redundant " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("This text is repetitive, as you have previously made this point.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The counter and array grow by one per click with no upper limit. Memory use rises with every
    ''' comment inserted during a session, whichever handler runs.
    ''' </summary>
    Public Sub ConfusingLongSentence(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConfusingLongSentence " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("Make sure when writing that the sentence is not so long and wordy that the main point is lost. Complex sentences often strengthen a paper, but only when they convey the point clearly.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The record's document name comes from ActiveDocument, while the comment goes to the
    ''' Selection. Both normally refer to the same window.
    ''' </summary>
    Public Sub ConfusingSubject(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConfusingSubject " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("The subject of your sentence should be easy to understand and clearly connected to the verb. It may help to reorganize the sentence in such a way that relationship between the subjects and verbs is clear.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The advice text suggests moving the interrupting phrase to the beginning or end of the
    ''' sentence. The code itself only annotates and never edits the sentence.
    ''' </summary>
    Public Sub InterruptingThought(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InterruptingThought " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("When a sentence contains an interrupting thought that separates the subject and the verb it can be hard for the reader to grasp the main point of the sentence. Try rearranging the sentence so the interrupting thought is at the beginning or end of the sentence.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' This is the longest comment text in the file. It is still a single TypeText call, so the
    ''' whole explanation lands in one comment.
    ''' </summary>
    Public Sub MissingStrongVerbs(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingStrongVerbs " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("When a sentence is worded in such a way that the verbs are weak it makes the sentence weak. To strengthen the sentence, erase weak verbs and use the nouns in the sentence to create new strong verbs. Strong verbs are common verbs that change their stem spelling (i.e. do not end in -ed) in the simple past tense and past participle forms (e.g., sing-sang-sung or arise-arose-arisen).")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The text concerns missing support or citations, and the log tag is "Evidence".
    ''' </summary>
    Public Sub Evidence(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Evidence " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("You have yet to discuss the evidence or cite any works that support this assertion.")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' The final handler keeps the same ordering: resize, record, comment, optional file append,
    ''' increment. A new handler placed after it should do the same.
    ''' </summary>
    Public Sub Transition(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Transition " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject
            With .Selection
                .Comments.Add(.Range)
                .TypeText("Include a transition for greater clarity (e.g. likewise, for example, in contrast, accordingly).")
                If (CountsValid = True) Then
                    Dim swriter As New Global.System.IO.StreamWriter(FILE_NAME, True)
                    swriter.WriteLine(CountsArray(TotalCounts))
                    swriter.Close()
                End If
                TotalCounts = TotalCounts + 1
            End With
        End With
    End Sub

End Class
