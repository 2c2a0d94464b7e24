Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports CustomComments
Imports System.Runtime.InteropServices

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments

#Region " Common Variables "
#End Region

#Region "Word Usage Comment Methods"
    ''' <summary>
    ''' Ribbon onAction callbacks take exactly one IRibbonControl argument and are bound by method
    ''' name, so renaming this Sub means changing the ribbon markup to match. Every handler in this
    ''' class follows the same steps in the same order: record the log entry, attach a comment to
    ''' the selection, type the feedback, append to the log file, then advance the counter.
    ''' </summary>
    Public Sub AlreadyAllReady(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' Only Add is called on this collection, and the Comment object it returns is discarded,
        ' so the feedback reaches the comment through the Selection instead; what matters
        ' afterwards is where Add leaves the selection.
        Dim comments As Word.Comments
        ' cRange serves only as the anchor for Add; with a collapsed selection (nothing
        ' highlighted) it has zero length and the comment marks just the insertion point.
        Dim cRange As Word.Range

        ' This grows the array by one slot on every click, keeping earlier entries, so index
        ' TotalCounts is always the last slot. On the first click TotalCounts is 0 and the array
        ' gets one element; after 50 clicks it holds 50 entries.
        ReDim Preserve CountsArray(TotalCounts)
        ' The log line is the button label, a UTC timestamp, then the document name. The format
        ' string ends in a space and another is added, so two spaces precede the name. A click at
        ' 2:05:09 PM UTC logs 14:05:09, because HH is the 24-hour clock. If no document is open,
        ' ActiveDocument throws here, before anything is inserted.
        CountsArray(TotalCounts) = "AlreadyAllReady " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The Comments collection is taken from the selection before the comment is added, so it
        ' belongs to the text the instructor highlighted.
        comments = applicationObject.Selection.Comments
        ' Selection.Range returns a separate Range object, so reading it here fixes the anchor to
        ' the highlighted text, and Add receives that range rather than wherever the selection
        ' ends up.
        cRange = applicationObject.Selection.Range
        ' The comment is added with no text. Word then moves the selection into the new comment,
        ' which is why TypeText must come after this call. Reversing the two would type over the
        ' student's selected text instead.
        comments.Add(cRange)

        ' The string ends with a space, and TypeText inserts it exactly as written, so the comment
        ' text ends in a blank after the last period.
        applicationObject.Selection.TypeText("Already refers to time (e.g., I already cleaned my room); all ready is an indication of preparation (The students are all ready for the exam). ")

        ' The entry is always kept in CountsArray, but it is written to disk only when logging is
        ' enabled.
        If CountsValid = True Then
            ' Passing True opens the file in append mode, so earlier lines are kept and the file
            ' is created if it is missing. The writer is opened and closed on every click, so the
            ' file is not held open between uses.
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            ' Only the entry just built is written, as one line ending in the platform newline, so
            ' the file grows by one line per logged click, in click order.
            objWriter.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the writer's buffer and releases the file, so the line is on disk
            ' before the counter moves and the next click, from any handler, can open the same
            ' file again.
            objWriter.Close()
        End If
        ' The counter advances only after everything above succeeds. If any earlier step throws,
        ' the same slot is reused on the next click and the entry that failed is overwritten.
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Same steps as AlreadyAllReady. Only the log label and the typed text differ.
    ''' </summary>
    Public Sub AlrightAllRight(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' These locals hold Word COM references only for the duration of one click; nothing from
        ' the Word objects is kept in fields between clicks.
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ' ReDim Preserve allocates a new array one slot longer and copies every earlier entry into
        ' it, so the array holds every click of the session from every handler that shares
        ' CountsArray, in click order.
        ReDim Preserve CountsArray(TotalCounts)
        ' In .NET custom date formats the colon is the current culture's time separator
        ' placeholder, so the time prints with that culture's separator, while the dots and spaces
        ' are copied literally.
        CountsArray(TotalCounts) = "AlrightAllRight " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        ' Unlike AlreadyAllReady, this string has no trailing space, so the comment ends right
        ' after the final period.
        applicationObject.Selection.TypeText("All right means adequate or satisfactory. Alright is not a word.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' TotalCounts is shared by every handler, so after three clicks on any buttons it is 3 and
        ' CountsArray spans indices 0 to 2; the next click resizes it to span 0 to 3.
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This ribbon callback has the same five steps as AlreadyAllReady, and only the log label and
    ''' the feedback text differ, so a change to the shared steps has to be copied here by hand.
    ''' </summary>
    Public Sub AnyoneAnyOne(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument.Name is the file name without its folder, so two open papers with the
        ' same file name in different folders show the same name in the log.
        CountsArray(TotalCounts) = "AnyoneAnyOne " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        ' The whole sentence goes in through one TypeText call, so it lands in the comment as one
        ' paragraph with no line breaks.
        applicationObject.Selection.TypeText("Anyone is a singular pronoun that is typically used to ascribe an action or characteristic to all people (e.g., anyone would have opened that door). Any one is more dramatic version of any that refers to a person or group.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This handles the capital/capitol button with the AlreadyAllReady sequence; the log label is
    ''' the method name, followed by one space before the timestamp.
    ''' </summary>
    Public Sub CapitalCapitol(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        ' DateTime.UtcNow makes the hours UTC rather than the grader's local time: a click at 9:00
        ' local in a zone five hours behind UTC logs 14:00:00.
        CountsArray(TotalCounts) = "CapitalCapitol " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Capital refers to the seat of government (Raleigh is the capital of North Carolina). Capitol is used to refer to the building where legislators meet.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This ribbon callback for the compliment/complement pair follows the same order of steps as
    ''' the other handlers.
    ''' </summary>
    Public Sub ComplimentComplement(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ComplimentComplement " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        ' VB string literals have no escape sequences, so the backslash between something and
        ' someone is typed into the comment as a literal backslash character.
        applicationObject.Selection.TypeText("Compliment means to praise (verb) or is a positive remark (noun). Complement means to complete or to add to in a different way (verb) or something\someone that completes or adds to in a different way (noun).")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This uses the same sequence as AlreadyAllReady, for the discreet/discrete pair.
    ''' </summary>
    Public Sub DiscreetDiscrete(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp has one-second resolution, so two clicks within the same second get
        ' identical timestamps and are told apart only by label and by their position in the array
        ' and the file.
        CountsArray(TotalCounts) = "DiscreetDiscrete " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Discreet means prudent or circumspect. Discrete means separate or distinct.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This ribbon callback is for the e.g./i.e. pair; apart from its label and text it repeats the
    ''' AlreadyAllReady steps exactly.
    ''' </summary>
    Public Sub egie(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        ' The log label is lowercase here to match the method name, so log lines map directly back
        ' to their buttons.
        CountsArray(TotalCounts) = "egie " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        ' The single quotes around e.g. and i.e. need no escaping, because a VB literal only
        ' requires a double quote to be doubled, so they appear in the comment as written.
        applicationObject.Selection.TypeText("Use 'e.g.' to clarify a preceding statement by citing an example. Use 'i.e.' to clarify a preceding statement by expanding or restating the statement more specifically.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' These are the same steps as the other handlers, for the elicit/illicit pair.
    ''' </summary>
    Public Sub ElicitIllicit(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ElicitIllicit " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        ' Like AlreadyAllReady and unlike most of its neighbours, this text ends with a trailing
        ' space.
        applicationObject.Selection.TypeText("Elicit is a verb that means to draw out or encourage a response. Illicit is an adjective that means illegal, inappropriate, or immoral. ")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The method name and the log label share the spelling IngeniousIngeneous, so anything that
    ''' matches on log labels has to use that exact spelling.
    ''' </summary>
    Public Sub IngeniousIngeneous(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IngeniousIngeneous " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Ingenious means clever, intelligent, creative. Ingenuous means simple, innocent, or unsuspecting.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This uses the same sequence as AlreadyAllReady, for the lose/loose pair; its text also
    ''' contains a literal backslash, for the reason given at ComplimentComplement.
    ''' </summary>
    Public Sub LoseLoose(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LoseLoose " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("To lose something is to misplace it (e.g., keys) or have it taken away (e.g., privileges). Loose is used to communicate something\someone is completely free.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This handles a three-word set with one comment and one log line per click; the three words
    ''' do not produce three entries.
    ''' </summary>
    Public Sub PeakPeekPique(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PeakPeekPique " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Peak is an apex. Peek is a quick glance. Pique means to arouse interest or agitation.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' These are the same steps for the principal/principle pair; the feedback is fixed text and
    ''' does not depend on which of the two words was selected.
    ''' </summary>
    Public Sub PrincipalPrinciple(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PrincipalPrinciple " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("A principle is a rule of legal, moral, or natural origin. A principal is a person in a position of authority, such as the head of an elementary school.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This is a three-word handler like PeakPeekPique, with one comment and one log entry per
    ''' click.
    ''' </summary>
    Public Sub SiteSightCite(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SiteSightCite " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Site is a place or website. Sight is a noun that refers to the capability of seeing, a device to aid the eye, or something worth seeing (the capitol is a sight worth seeing). Cite refers to the source of information (noun) or to refer to the source of information (verb).")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' These are the same steps for the tenant/tenet pair.
    ''' </summary>
    Public Sub TenantTenet(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TenantTenet " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("A tenant is a person or organization that occupies a property rented from a landlord. A tenet is a principle or belief, such as in a religion.")

        ' When CountsValid is False the entry still fills its slot and TotalCounts still advances,
        ' so the in-memory count keeps growing while the file receives nothing for these clicks.
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' These are the same steps for the then/than pair; its feedback names the problem before
    ''' giving the two definitions.
    ''' </summary>
    Public Sub ThenThan(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThenThan " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Improper use of then or than. Then is related to time. Than is used to make comparative statements.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
#End Region

#Region "Word Evaluative Methods"
    ''' <summary>
    ''' The evaluative handlers use the same insert-then-log sequence as the word-usage handlers.
    ''' Any change to that sequence has to be repeated in every handler of both regions.
    ''' </summary>
    Public Sub Reword(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        ' The first word of each log line is the method name. Keep the two identical when
        ' renaming, so the log can be traced back to the button.
        CountsArray(TotalCounts) = "Reword " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("This passage is a bit awkward. Rewrite so that it reads better.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Flow repeats the Reword sequence; only the label and the text differ.
    ''' </summary>
    Public Sub Flow(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Flow " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("This passage is choppy. Rewrite to improve the flow for clarity.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Combine repeats the Reword sequence, and the comment anchors to the whole selection however
    ''' many sentences it spans.
    ''' </summary>
    Public Sub Combine(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Combine " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("It would be more effective to combine these sentences. Combine and rewrite.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' This is the same sequence as Reword; the log label SentenceUnclear is the method name.
    ''' </summary>
    Public Sub SentenceUnclear(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SentenceUnclear " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("Unclear. Rewrite so that your intended meaning is more apparent to the reader.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Public Sub Runon(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Runon " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        ' This text has no trailing space. Some other feedback strings end in one, so comment text
        ' ends differently depending on the button used.
        applicationObject.Selection.TypeText("This is a run-on sentence.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' These are the same steps as Runon, and this text also ends without a trailing space.
    ''' </summary>
    Public Sub Fragment(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Fragment " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("This is a sentence fragment.")

        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Filler uses the same sequence; its longer text is still one TypeText call inside one
    ''' comment.
    ''' </summary>
    Public Sub Filler(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim comments As Word.Comments
        Dim cRange As Word.Range

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Filler " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        comments = applicationObject.Selection.Comments
        cRange = applicationObject.Selection.Range
        comments.Add(cRange)

        applicationObject.Selection.TypeText("The selected text is filler that adds to the length of your paper without adding sufficient value. Remove it and/or rewrite this portion of your paper.")

        ' StreamWriter in append mode creates a missing file but not a missing folder, so
        ' FILE_NAME must point into an existing folder for this write to succeed.
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' As in every handler in this file, the shared counter rises by exactly one for each click
        ' that completes.
        TotalCounts = TotalCounts + 1
    End Sub
#End Region

#Region " Common Variables "
#End Region

End Class
