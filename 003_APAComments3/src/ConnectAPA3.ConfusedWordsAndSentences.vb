Option Strict Off
Option Explicit On

Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO

Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility


#Region "Comments"
    ''' <summary>
    ''' Ribbon callback. Every handler in this region follows the same steps in this order. It
    ''' reserves a slot, builds the log entry, adds a Word comment at the selection and types the
    ''' feedback into it, appends the entry to the log if logging is enabled, then advances the
    ''' count. The handler's own name is the first word of its log entry, which is how entries are
    ''' told apart.
    ''' </summary>
    Public Sub ElicitIllicit(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve keeps the earlier entries and sets the upper bound to TotalCounts. The
        ' array therefore holds exactly TotalCounts + 1 slots, and the new slot is the last one.
        ' On the first click TotalCounts is 0, and this creates a one-element array.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built before Word is changed. It holds the handler name, the UTC time as
        ' month.day.year hours:minutes:seconds, and the document name. The format string ends in a
        ' space and another space is appended, so two spaces separate the time from the name. If
        ' reading ActiveDocument fails here, the handler stops before any comment is inserted.
        CountsArray(TotalCounts) = "ElicitIllicit " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The feedback text is typed through the Selection after the comment is created. This
        ' relies on Word moving the selection into the new comment. Calling TypeText before this
        ' line would type the text into the paper at the selection instead.
        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The trailing space at the end of this text is typed into the comment as well.
        applicationObject.Selection.TypeText("Elicit is a verb that means to draw out or encourage a response. Illicit is an adjective that means illegal, inappropriate, or immoral. ")

        ' The entry is stored in CountsArray whether or not logging is on. Only the file write
        ' depends on CountsValid.
        If CountsValid = True Then
            ' Declared inside the If block, so the writer exists only in the logging branch and
            ' the same name can be reused in every handler without clashing.
            Dim file As System.IO.StreamWriter
            ' The second argument True opens the file for appending and creates it if it does not
            ' exist. The writer is opened and closed on every click, so each entry reaches the
            ' file at once and the file is not held open between clicks.
            file = New System.IO.StreamWriter(FILE_NAME, True)
            ' Only this click's entry is written. Earlier entries were written by their own
            ' clicks.
            file.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the writer's buffered text to the file and releases the file; until
            ' this call the entry may sit only in memory.
            file.Close()
        End If

        ' Incremented last so that every CountsArray(TotalCounts) above refers to this click's
        ' slot. After three clicks TotalCounts is 3 and the entries sit at indexes 0 to 2. If an
        ' earlier step throws, the count does not advance, and the next click reuses and
        ' overwrites the same slot.
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Runs the same steps as ElicitIllicit. Its log tag is the method name exactly as spelled,
    ''' IngeniousIngeneous, so anything that tallies the log must match that string rather than the
    ''' spelling used in the comment text.
    ''' </summary>
    Public Sub IngeniousIngeneous(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument.Name gives the file name without its folder, so two papers with the same
        ' name in different folders produce entries that differ only in their time.
        CountsArray(TotalCounts) = "IngeniousIngeneous " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' Unlike ElicitIllicit's text, this string ends at its final period with no trailing
        ' space, so nothing follows the last sentence in the comment.
        applicationObject.Selection.TypeText("Ingenious means clever, intelligent, creative. Ingenuous means simple, innocent, or unsuspecting.")

        ' CountsValid is read fresh on each click, so switching it between clicks only changes
        ' whether later entries reach the file; entries already held in CountsArray are not
        ' written out afterwards.
        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' LoseLoose shares CountsArray and TotalCounts with every handler here, so indexes record
    ''' click order across buttons: starting from zero, a LoseLoose click followed by a Flow click
    ''' puts LoseLoose at index 0 and Flow at index 1.
    ''' </summary>
    Public Sub LoseLoose(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LoseLoose " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' Visual Basic strings have no escape sequences, so the backslash in this text is typed
        ' into the comment exactly as written.
        applicationObject.Selection.TypeText("To lose something is to misplace it (e.g., keys) or have it taken away (e.g., privileges). Loose is used to communicate something\someone is completely free.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            ' FILE_NAME is read when the writer opens, so if its value changes between clicks,
            ' later entries go to the new file and earlier ones stay in the file they were written
            ' to.
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' One comment covers all three words; the log tag records only that this button was used, not
    ''' which of the words was at the selection.
    ''' </summary>
    Public Sub PeakPeekPique(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' HH is the 24-hour clock and MM the month, while mm is minutes, so a click at 2:05:09
        ' p.m. UTC is logged with the time 14:05:09. UtcNow is read once, when the entry is built,
        ' so the logged time is taken before the comment exists.
        CountsArray(TotalCounts) = "PeakPeekPique " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Peak is an apex. Peek is a quick glance. Pique means to arouse interest or agitation.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The comment text explains principle before principal, the reverse of the order in the method
    ''' name and log tag; the text and the tag are independent.
    ''' </summary>
    Public Sub PrincipalPrinciple(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve makes a new array and copies every earlier entry into it, so each click
        ' copies all previous entries; with 100 entries already stored, the next click copies 100
        ' strings into a 101-slot array.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PrincipalPrinciple " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A principle is a rule of legal, moral, or natural origin. A principal is a person in a position of authority, such as the head of an elementary school.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The comment text contains a parenthesized example; TypeText types the parentheses as
    ''' ordinary characters.
    ''' </summary>
    Public Sub SiteSightCite(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SiteSightCite " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Site is a place or website. Sight is a noun that refers to the capability of seeing, a device to aid the eye, or something worth seeing (the capitol is a sight worth seeing). Cite refers to the source of information (noun) or to refer to the source of information (verb).")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Like every handler here, TenantTenet ignores its control argument, so which ribbon control
    ''' fired it has no effect on the text or on the log tag.
    ''' </summary>
    Public Sub TenantTenet(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TenantTenet " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A tenant is a person or organization that occupies a property rented from a landlord. A tenet is a principle or belief, such as in a religion.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' For a click at 14:05:09 UTC in a paper named Essay.docx, the log line is ThenThan, a space,
    ''' the month.day.year date, a space, 14:05:09, two spaces, then Essay.docx.
    ''' </summary>
    Public Sub ThenThan(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThenThan " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Improper use of then or than. Then is related to time. Than is used to make comparative statements.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Reword and the handlers after it give general writing feedback instead of a word pair, but
    ''' they use the same sequence of slot, entry, comment, log write and count.
    ''' </summary>
    Public Sub Reword(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Reword " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The comment anchors to the whole selected range, so selecting the passage before
        ' clicking marks all of it rather than a single point.
        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This passage is a bit awkward. Rewrite so that it reads better.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Flow's tag is one word, as are all the tags in this region, so the first space-separated
    ''' token of any log line always names the handler.
    ''' </summary>
    Public Sub Flow(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Flow " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This passage is choppy. Rewrite to improve the flow for clarity.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Two Combine clicks in a row produce two separate comments and two log lines with the same
    ''' tag; nothing checks whether a comment already exists at the selection.
    ''' </summary>
    Public Sub Combine(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Combine " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("It would be more effective to combine these sentences. Combine and rewrite.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' If reading ActiveDocument.Name fails on the next line, ReDim has already added the slot but
    ''' it stays Nothing; TotalCounts does not advance, so the next click's ReDim keeps the same
    ''' size and fills that slot.
    ''' </summary>
    Public Sub SentenceUnclear(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SentenceUnclear " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Unclear. Rewrite so that your intended meaning is more apparent to the reader.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Runon's comment is the shortest in the region, but text length never affects the log entry,
    ''' which holds only the tag, the time and the document name.
    ''' </summary>
    Public Sub Runon(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Runon " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This is a run-on sentence.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The logged line includes neither the selected text nor the comment text, so the log shows
    ''' which button was used and when, but not where in the paper.
    ''' </summary>
    Public Sub Fragment(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Fragment " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This is a sentence fragment.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The comment text speaks of the selected text, so it reads correctly only when a passage was
    ''' selected before the click.
    ''' </summary>
    Public Sub Filler(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Filler " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The selected text is filler that adds to the length of your paper without adding sufficient value. Remove it and/or rewrite this portion of your paper.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' TotalCounts counts the comments added through these handlers, not lines in the file, because
    ''' it advances even when CountsValid is False.
    ''' </summary>
    Public Sub Redundant(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Redundant " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This text is repetitive, as you have previously made this point.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Each logged click appends exactly one line, so counting the lines that start with
    ''' ConfusingLongSentence gives the number of logged uses of this button.
    ''' </summary>
    Public Sub ConfusingLongSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConfusingLongSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Make sure when writing that the sentence is not so long and wordy that the main point is lost. Complex sentences often strengthen a paper, but only when they convey the point clearly.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub ConfusingSubject(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConfusingSubject " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The comment is added through the Selection's Comments collection and given the
        ' selection's own Range, so it covers exactly what was selected when the button was
        ' pressed.
        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The subject of your sentence should be easy to understand and clearly connected to the verb. It may help to reorganize the sentence in such a way that relationship between the subjects and verbs is clear.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Because the increment comes last, a failure while writing the file leaves the comment in the
    ''' paper but keeps TotalCounts unchanged, so the next click overwrites this click's entry in
    ''' CountsArray.
    ''' </summary>
    Public Sub InterruptingThought(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InterruptingThought " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("When a sentence contains an interrupting thought that separates the subject and the verb it can be hard for the reader to grasp the main point of the sentence. Try rearranging the sentence so the interrupting thought is at the beginning or end of the sentence.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub MissingStrongVerbs(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingStrongVerbs " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The whole text goes in with a single TypeText call and contains no line breaks, so it
        ' arrives in the comment as one paragraph.
        applicationObject.Selection.TypeText("When a sentence is worded in such a way that the verbs are weak it makes the sentence weak. To strengthen the sentence, erase weak verbs and use the nouns in the sentence to create new strong verbs. Strong verbs are common verbs that change their stem spelling (i.e. do not end in -ed) in the simple past tense and past participle forms (e.g., sing-sang-sung or arise-arose-arisen).")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Evidence types a fixed prompt and never reads the selection's text, so the same words appear
    ''' whatever passage is selected.
    ''' </summary>
    Public Sub Evidence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Evidence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("You have yet to discuss the evidence or cite any works that support this assertion.")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' A new handler added to this region must keep the same order, reserving the slot before
    ''' filling it and incrementing TotalCounts last, or it will overwrite or skip another handler's
    ''' entry.
    ''' </summary>
    Public Sub Transition(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Transition " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Include a transition for greater clarity (e.g. likewise, for example, in contrast, accordingly).")

        If CountsValid = True Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If

        ' After this line CountsArray.Length equals TotalCounts, which is what the next click's
        ' ReDim Preserve relies on to add exactly one new last slot.
        TotalCounts = TotalCounts + 1

    End Sub
#End Region

End Class
