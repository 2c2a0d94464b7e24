Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports word = Microsoft.Office.Interop.Word
Imports System.IO

Partial Public Class ConnectAPA3

    ''' <summary>
    ''' Adds the anthropomorphism comment to the selected text and records the use. Every other
    ''' callback in this class repeats these same steps, with only the label and the comment text
    ''' changed, so any change to the pattern has to be made in all of them.
    ''' </summary>
    Public Sub Anthropomorphism(ByVal control As IRibbonControl)
        ' Grows the array to TotalCounts + 1 slots so index TotalCounts exists. For example, with
        ' 3 entries already logged it becomes 4 long. Each call copies the whole array.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is the label, then UTC time, then the document name. The format string ends in
        ' a space and another space is appended, so two spaces separate the time from the name.
        ' The label is the first word and has no spaces, but the document name may contain spaces,
        ' so only the label and time sit at fixed positions. Word raises an error on
        ' ActiveDocument when no document is open, which stops the click before any comment is
        ' added.
        CountsArray(TotalCounts) = "Anthropomorphism " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The With block reads applicationObject.Selection once. Comments.Add and TypeText below
        ' both go through that single reference.
        With applicationObject.Selection
            ' Adding a comment on the selection moves the selection into the new comment, so the
            ' TypeText that follows fills the comment rather than the document. TypeText must stay
            ' after this line.
            .Comments.Add(.Range)
            ' The typed text becomes the body of the new comment. The log entry keeps only the
            ' label, so this wording can change without affecting the log format.
            .TypeText("Expression of human qualities should not be used when referring to animals or things.")

            ' Each logged click opens the file, appends one line and closes it, so every entry is
            ' on disk at once and nothing holds the file open between clicks.
            If (CountsValid) Then
                ' The True argument appends. False would wipe the entries from earlier sessions.
                Dim writer As New StreamWriter(FILE_NAME, True)
                ' Writes the same string just stored in the array, so the file and the in-memory
                ' entries match line for line.
                writer.WriteLine(CountsArray(TotalCounts))
                ' Close flushes the buffered line to disk and releases the file, so the next click
                ' can reopen it for appending, whichever callback handles that click.
                writer.Close()
            End If
            ' Runs only after the comment and the log write succeed. If an earlier step throws,
            ' the count stays the same and the next click reuses that slot.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Same steps as Anthropomorphism, logged under the "Contractions" label.
    ''' </summary>
    Public Sub Contractions(ByVal control As IRibbonControl)
        ' ReDim Preserve also works when CountsArray is still Nothing. If TotalCounts is 0 at that
        ' point, the first click creates an array with one slot at index 0.
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp uses UTC, so entries from machines in different time zones line up.
        ' Because the format puts the month first, sorting the lines as text groups them by month
        ' before year. In a custom format string the colon is replaced by the current culture's
        ' time separator.
        CountsArray(TotalCounts) = "Contractions " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Avoid using contractions in formal writing.")
            ' CountsValid decides only whether the line reaches the file. The array entry above
            ' and the increment below run either way, so with logging off the entries still build
            ' up in memory for the session.
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            ' Every callback advances this same counter, so the array index is a running count of
            ' clicks across all labels, not a count per label.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' WeakLanguage follows the same steps as Anthropomorphism with its own label. The label must
    ''' stay a single word so that it remains the first space-delimited field of the log line.
    ''' </summary>
    Public Sub WeakLanguage(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WeakLanguage " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The language in this passage is too weak. Do not use qualifying language (e.g., seems or tends) when definitive language is appropriate.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            ' After this increment TotalCounts equals the length of CountsArray, since the highest
            ' index is TotalCounts minus one until the next ReDim.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' StrongLanguage follows the same steps, logged as StrongLanguage. The single quotes in its
    ''' text need no escaping inside a VB string; only a double quote would have to be doubled.
    ''' </summary>
    Public Sub StrongLanguage(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StrongLanguage " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The use of strong language such as 'prove,' is not proper in scientific writing. Terms indicating evidence for something should be more cautious such as 'suggests' or 'supports.'")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Drama(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Worked layout: "Drama" occupies characters 0 to 4 and a space follows at 5. The
        ' 19-character timestamp (10 for the date, 1 space, 8 for the time) runs from 6 to 24, two
        ' spaces follow, and the document name starts at character 27.
        CountsArray(TotalCounts) = "Drama " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Colorful and dramatic language or overly creative writing that draws away from scientific ideas or structure of the paper is distracting.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Vagueness follows the same steps, logged as Vagueness. Its comment wording differs from
    ''' Casual's only in the opening words, so in the file the label, not the text, is what tells
    ''' the two apart.
    ''' </summary>
    Public Sub Vagueness(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Vagueness " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Vague statements diminish the scientific quality of the paper and allows for confusion.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                ' WriteLine appends a line terminator after the entry, so each logged click adds
                ' exactly one line to the file.
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Ribbon onAction callbacks with this IRibbonControl signature are bound by method name, so
    ''' renaming this Sub breaks that binding. The logged label "Casual" is a separate literal and
    ''' would not change with a rename.
    ''' </summary>
    Public Sub Casual(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Casual " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Casual language statements diminish the scientific quality of the paper and allows for confusion.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' QuoteOveruse follows the same steps. None of these callbacks reads the control argument;
    ''' each Sub carries its own label and text, so every button needs its own handler.
    ''' </summary>
    Public Sub QuoteOveruse(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteOveruse " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Direct quotes should be used sparingly. Paraphrase and integrate this passage.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub RhetoricalQuestions(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' This label is 19 characters long. A line from here reads the label, one space, the
        ' 19-character timestamp, two spaces, then the document name, and the name begins at
        ' character 41.
        CountsArray(TotalCounts) = "RhetoricalQuestions " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Avoid using rhetorical questions in formal writing as they rarely add any value.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' UnfamiliarTerm follows the same steps. Its text contains no line breaks, so the whole
    ''' passage goes into the comment as a single paragraph.
    ''' </summary>
    Public Sub UnfamiliarTerm(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UnfamiliarTerm " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This term is not familiar enough to use without definition. Define this term the first time you use it in text so that the reader understands the use of the term throughout the paper.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' TermOveruse follows the same steps. ActiveDocument.Name gives the file name without its
    ''' folder, so two documents with the same name in different folders produce entries that look
    ''' identical.
    ''' </summary>
    Public Sub TermOveruse(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TermOveruse " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The overuse of technical terms (i.e., jargon) that are unnecessary or irrelevant weakens the paper. Try to be creative in word expression and not use the same term repeatedly.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Labelling follows the same steps and logs the exact string "Labelling". Anything that reads
    ''' the log file must match that spelling.
    ''' </summary>
    Public Sub Labelling(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Labelling " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The trailing space inside the quotes is typed into the comment as well.
            .TypeText("Make sure when identifying participants that sensitivity is given in how the participants are labeled. For example, an appropriate way to address a group of people within a paper would be 'individuals who have been diagnosed with a personality disorder' rather than addressing the group as 'the personality disorder group.' ")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' This method keeps the run-together capitalisation of its name in the label. Code that counts
    ''' entries must match "RaceandEthnicitySensitivity" exactly as written.
    ''' </summary>
    Public Sub RaceandEthnicitySensitivity(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RaceandEthnicitySensitivity " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Specific appropriate terms should be used in reference to ethnicity and race consistently throughout the paper.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' GenderBias follows the same steps. The spaced dots in its text are typed literally, as
    ''' separate periods and spaces.
    ''' </summary>
    Public Sub GenderBias(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GenderBias " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Rewrite this passage to remove the masculine pronoun that refers to both sexes. This can be done through the use of articles (e.g., a police officer) or plural nouns (e.g., when police officers . . ., they . . .).")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Plagiarism follows the same steps. The a) to d) cases in its text sit inside one typed
    ''' paragraph and are not Word list items.
    ''' </summary>
    Public Sub Plagiarism(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Plagiarism " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The apostrophes in this text are typographic characters and are typed into the
            ' comment as they stand.
            .TypeText("This passage appears to be plagiarized. Plagiarism includes: a) failing to cite another’s work when you have used that person’s ideas; b) copying another’s work or just changing a word or two in a passage or phrase (even if you cite it); c) copying another’s work without appropriate quotation citation; or d) copying your own work without appropriate citation. Make sure that your paper does not contain plagiarism.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' FirstPerson, SecondPerson and ThirdPerson differ only in label and text. All three labels
    ''' end in Person, so a reader of the log must match the whole first word, not the suffix.
    ''' </summary>
    Public Sub FirstPerson(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FirstPerson " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Avoid using first person in formal writing.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub SecondPerson(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SecondPerson " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' Only this string and the label on the line above separate this callback from
            ' FirstPerson. Editing one of the pair does not change the other.
            .TypeText("Avoid using second person in formal writing.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' ThirdPerson's text is about self-reference. The log keeps only the label "ThirdPerson", so a
    ''' change to this wording leaves no trace in the file.
    ''' </summary>
    Public Sub ThirdPerson(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThirdPerson " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Do not refer to yourself in the third person.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' EditorialWe follows the same steps. The single quotes around we in its text are typed into
    ''' the comment as plain apostrophes.
    ''' </summary>
    Public Sub EditorialWe(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditorialWe " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use 'we' only when referring to yourself and your coauthors.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' ActiveVoice follows the same steps. PassiveVoice logs under its own label, so the file keeps
    ''' separate counts for the two voice buttons.
    ''' </summary>
    Public Sub ActiveVoice(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ActiveVoice " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use verbs in the active rather than passive voice.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' This gives the opposite advice to ActiveVoice. The two share no state beyond the log, and
    ''' each entry records which one was used.
    ''' </summary>
    Public Sub PassiveVoice(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PassiveVoice " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' This text is typed only here. ActiveVoice types the opposite instruction, so the
            ' button the user clicks decides which advice lands in the document.
            .TypeText("In this instance, use passive voice to draw attention to the object of the sentence.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' UsePastTense follows the same steps. Its comment text is short, but the ReDim Preserve still
    ''' copies the whole array, so the cost of each click grows with TotalCounts. For example, with
    ''' 1,000 entries logged, the next click copies 1,000 strings.
    ''' </summary>
    Public Sub UsePastTense(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UsePastTense " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' A short text like this still starts a full comment. The comment attaches to whatever
            ' range was selected when the button was clicked.
            .TypeText("Use past tense.")
            If (CountsValid) Then
                Dim writer As New StreamWriter(FILE_NAME, True)
                writer.WriteLine(CountsArray(TotalCounts))
                ' The writer is a local variable on every path. Once Close returns, nothing in
                ' this class keeps a handle to the log file.
                writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

End Class
