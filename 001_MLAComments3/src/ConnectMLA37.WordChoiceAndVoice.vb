' Adds fixed feedback comments to a Word document from ribbon button callbacks, one handler per
' writing issue about word choice, person, voice and tense. Each handler first records a label, a
' UTC timestamp and the active document's name into the shared CountsArray at index TotalCounts.
' It then anchors a new Word comment to the current selection and types that issue's advice at the
' selection. When CountsValid is True it appends the record to the file named by FILE_NAME, and
' finally it increments TotalCounts. CountsArray, TotalCounts, CountsValid, FILE_NAME and
' applicationObject are shared across the partial class, so every handler must keep the grow,
' fill, increment order to keep array slots and the counter in step.
Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility


    ''' <summary>
    ''' Ribbon callback whose control argument is never read, so its behavior depends only on which
    ''' method is called, not on which button raised it. It acts on whatever document and selection
    ''' Word has active at click time.
    ''' </summary>
    Public Sub Anthropomorphism(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve resizes CountsArray so its upper bound equals TotalCounts, copying
        ' earlier entries into the new array. Traced: with TotalCounts at 0 the array gets one
        ' slot, index 0; after the increment at the end, the next click grows it to two slots, so
        ' slots 0 through TotalCounts-1 hold one record per completed click.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is the label, then the UTC time as month.day.year and 24-hour
        ' hours:minutes:seconds, then the document name. The format string ends in a space and
        ' another " " is appended, so two spaces separate time and name; a click at 1:05:09 PM UTC
        ' gives "13:05:09  " before the name. If no document is open, ActiveDocument raises an
        ' error here, after the ReDim but before the increment, so the next click reuses the same
        ' slot.
        CountsArray(TotalCounts) = "Anthropomorphism " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        ' The Comments collection and the range passed to Add both come from the selection, so the
        ' new comment is anchored to exactly the text that is highlighted when the button is
        ' pressed.
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        ' Add is given no comment text; the advice comes from the TypeText call below, which
        ' writes at the current selection. That order matters: typing before Add would put the
        ' advice into the document body at the selection instead of the comment.
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Expression of human qualities should not be used when referring to animals or things.")

        ' CountsValid gates only the file write. The in-memory record and the counter update
        ' happen whether or not it is True, so CountsArray keeps every click even when logging is
        ' off.
        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            ' With append set to True, StreamWriter creates the file if it is missing and adds to
            ' its end otherwise. The line written is the slot just filled, so while logging stays
            ' on the file and CountsArray hold records in the same order.
            myStream.WriteLine(CountsArray(TotalCounts))
            ' The file is opened and closed on every click, so nothing stays open between clicks
            ' and each record is flushed as soon as it is written.
            myStream.Close()
        End If

        ' Incrementing last is what moves the next handler to a fresh slot. Moving this above the
        ' record line would index one past the array's upper bound and throw.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same record, comment and log sequence as Anthropomorphism; only the label and the advice
    ''' differ. The label's first word matches the method name, so log lines can be grouped by the
    ''' text before the first space.
    ''' </summary>
    Public Sub Contractions(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' TotalCounts is read several times between the ReDim and the increment, so the handler
        ' assumes nothing else changes it during those steps.
        CountsArray(TotalCounts) = "Contractions " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Avoid using contractions in formal writing.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub WeakLanguage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WeakLanguage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        ' Selection is read from applicationObject at call time, not cached, so the comment
        ' follows the user's current selection on each click.
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("The language in this passage is too weak. Do not use qualifying language (e.g., seems or tends) when definitive language is appropriate.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub StrongLanguage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StrongLanguage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Be careful in the use of overly strong, definitive language. Rarely are current or historical events, research, or peoples' behaviors easily defined by a single perspective. Be cautious in over-stating points as ꞌꞌtruthꞌꞌ or ꞌꞌprovenꞌꞌ or ꞌꞌunquestionable,ꞌꞌ as they may not only be untrue, unproven, and questionable, but may also undermine the strength of the paper.")

        ' Although this advice is the longest here, its length has no effect on the log: only the
        ' label, time and document name are recorded, never the comment text.
        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub Drama(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label is a literal, not derived from the method, so renaming the method leaves log
        ' records unchanged and renaming the label changes them.
        CountsArray(TotalCounts) = "Drama " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Colorful and dramatic language or overly creative writing undermines the strength of the paper and distracts the reader from the paper's key message. Revise this section to better support the arguments or points being made.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    Public Sub Vagueness(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Vagueness and Casual type advice that differs only in its first word, so a change to the
        ' shared wording has to be made in both methods.
        CountsArray(TotalCounts) = "Vagueness " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Vague language can diminish the overall quality of a paper and allow a reader to misunderstand key themes, points, or arguments. Revise this section to increase its clarity.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Separate label from Vagueness, so the two kinds of feedback stay distinct in CountsArray and
    ''' the log even though their advice texts nearly match.
    ''' </summary>
    Public Sub Casual(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Casual " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Casual language can diminish the overall quality of a paper and allow a reader to misunderstand key themes, points, or arguments. Revise this section to increase its clarity.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub QuoteOveruse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteOveruse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        ' Add returns the new Comment object, which is discarded here; the handler reaches the
        ' comment afterward only through the selection.
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Direct quotes should be used sparingly. Paraphrase and integrate this passage.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub RhetoricalQuestions(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RhetoricalQuestions " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Avoid using rhetorical questions in formal writing as they rarely add any value.")

        ' An exception from Add or TypeText, such as on a document that refuses comments, skips
        ' both the log write and the increment. The next click then overwrites this slot, and
        ' nothing is written to the file for the failed click.
        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub UnfamiliarTerm(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UnfamiliarTerm " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("This term is not familiar enough to use without definition. Define this term the first time you use it in text so that the reader understands the use of the term throughout the paper.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            ' WriteLine ends the record with the platform newline, so each click occupies exactly
            ' one line of the file.
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub TermOveruse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' DateTime.UtcNow is used instead of local time, so records written on machines in
        ' different time zones are comparable by their time portion.
        CountsArray(TotalCounts) = "TermOveruse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("The overuse of technical terms (i.e., jargon) that are unnecessary or irrelevant weakens the paper. Try to be creative in word expression and not use the same term repeatedly.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The advice puts its examples in single quotes. Inside a Visual Basic string literal a double
    ''' quote would have to be written twice, while single quotes need no escaping.
    ''' </summary>
    Public Sub Labelling(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Labelling " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Make sure when identifying people - especially living persons - that sensitivity is given in how they are labeled. For example, an appropriate way to address a group of people within a paper would be 'individuals who have been diagnosed with a personality disorder' rather than addressing the group as 'the personality disorder group.'")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub RaceandEthnicitySensitivity(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label keeps the method's spelling exactly, including the lowercase "and", so
        ' anything matching log lines by label must use this form.
        CountsArray(TotalCounts) = "RaceandEthnicitySensitivity " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Specific appropriate terms should be used in reference to ethnicity and race consistently throughout the paper.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub GenderBias(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GenderBias " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        ' Because the range is the whole selection, a selection spanning several paragraphs
        ' produces one comment covering all of it, not one per paragraph.
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Rewrite this passage to remove the masculine pronoun that refers to both sexes. This can be done through the use of articles (e.g., a police officer) or plural nouns (e.g., when police officers . . ., they . . .).")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub Plagiarism(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Plagiarism " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("This passage appears to be plagiarized. Plagiarism includes: a) failing to cite another’s work when you have used that person’s ideas; b) copying another’s work or just changing a word or two in a passage or phrase (even if you cite it); c) copying another’s work without appropriate quotation citation; or d) copying your own work without appropriate citation. Make sure that your paper does not contain plagiarism.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            ' StreamWriter created from only a path and an append flag writes UTF-8, so a document
            ' name with non-ASCII characters is preserved in the log.
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' FirstPerson, SecondPerson and ThirdPerson differ only in label and advice. Each must be its
    ''' own callback because the control argument is never inspected to tell buttons apart.
    ''' </summary>
    Public Sub FirstPerson(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FirstPerson " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Avoid using first person in formal writing.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub SecondPerson(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SecondPerson " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Avoid using second person in formal writing.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        ' The increment has no upper limit. TotalCounts grows by one per click for as long as the
        ' shared state lives, and each click adds another CountsArray slot.
        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub ThirdPerson(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Document.Name is the file name without its folder, so two files with the same name in
        ' different folders produce records that differ only in their time.
        CountsArray(TotalCounts) = "ThirdPerson " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Do not refer to yourself in the third person.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub EditorialWe(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditorialWe " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        ' Each click adds a new comment even if one with the same advice already sits on this
        ' selection; nothing checks for duplicates.
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Use 'we' only when referring to yourself and your coauthors.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub ActiveVoice(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ActiveVoice " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Use verbs in the active rather than passive voice.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' This advice is the opposite of ActiveVoice's. The distinct labels keep the two kinds of
    ''' feedback separate so each can be counted on its own in the log.
    ''' </summary>
    Public Sub PassiveVoice(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "PassiveVoice " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("In this instance, use passive voice to draw attention to the object of the sentence.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub UsePastTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)

        CountsArray(TotalCounts) = "UsePastTense " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        'Populate the Comments
        Dim commentDialog As Microsoft.Office.Interop.Word.Comments
        Dim commentRange As Microsoft.Office.Interop.Word.Range
        commentDialog = applicationObject.Selection.Comments
        commentRange = applicationObject.Selection.Range
        commentDialog.Add(commentRange)

        'Populate the Balloon
        applicationObject.Selection.TypeText("Use past tense.")

        If CountsValid = True Then
            'Write to the log file
            Dim myStream As New IO.StreamWriter(FILE_NAME, True)
            myStream.WriteLine(CountsArray(TotalCounts))
            myStream.Close()
        End If

        ' After this final step the invariant holds again: CountsArray's upper bound is
        ' TotalCounts minus one, ready for the next handler's ReDim.
        TotalCounts = TotalCounts + 1

    End Sub

End Class
