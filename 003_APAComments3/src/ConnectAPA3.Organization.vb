' Adds a fixed feedback comment to the active Word document for each of a set of
' organization-related buttons, and records every use. Each handler runs the same steps in order:
' grow the shared CountsArray to index TotalCounts, store a line of the handler's label, a UTC
' timestamp and the document name, insert a Word comment on the current selection and type the
' feedback into it, append that line to FILE_NAME when CountsValid is True, then advance
' TotalCounts. CountsArray, TotalCounts, CountsValid, FILE_NAME and applicationObject are class
' state shared by all these handlers.
Imports Extensibility
Imports Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports System.IO
Partial Public Class ConnectAPA3

#Region "Custom Comments Buttons"

    ''' <summary>
    ''' Has the Sub(IRibbonControl) shape of a ribbon button callback; every handler below keeps
    ''' this shape and this body, differing only in label and comment text.
    ''' </summary>
    Public Sub TransitionWeak(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve makes TotalCounts the new upper bound, so the array grows to TotalCounts
        ' + 1 elements and earlier entries are kept; with TotalCounts at 0 the first press creates
        ' a one-element array.
        ReDim Preserve CountsArray(TotalCounts)
        ' The format string ends in a space and another space is concatenated, so two spaces
        ' separate the seconds from the document name. ActiveDocument needs an open document; Word
        ' raises an error otherwise, after the array has already grown.
        CountsArray(TotalCounts) = "TransitionWeak " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            ' The comment is anchored to the selected text, or to the insertion point when nothing
            ' is selected; it is added first so that the TypeText that follows fills the new
            ' comment.
            .Comments.Add(.Range)
            .TypeText("Your transitional statement is missing or is too weak.")
        End With
        ' Writing to disk is optional; when CountsValid is False the entry still stays in
        ' CountsArray for the rest of the session.
        If CountsValid = True Then
            ' Passing True opens FILE_NAME for appending and creates it if absent, so lines from
            ' earlier presses are kept.
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the buffered line and releases the file; no handle is held between
            ' presses, and the next handler opens it again.
            sw.Close()
        End If
        ' Incrementing last keeps a single index for the ReDim, the stored entry and the written
        ' line; after three presses TotalCounts is 3 and the next press fills CountsArray(3).
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Follows the same steps as TransitionWeak.
    ''' </summary>
    Public Sub Parallel(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label at the front of each entry matches the handler name, which is what tells log
        ' lines from different buttons apart.
        CountsArray(TotalCounts) = "Parallel " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use parallel construction within sentence format.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub NewParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' DateTime.UtcNow keeps timestamps in UTC whatever the machine's time zone, and HH gives
        ' 24-hour time, so a press at 3:05:09 PM UTC is written as 15:05:09.
        CountsArray(TotalCounts) = "NewParagraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This sentence should be a new paragraph.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub NoNewParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Document.Name holds the file name without its folder, so documents with the same name in
        ' different folders produce identical log lines.
        CountsArray(TotalCounts) = "NoNewParagraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The text ends with a trailing space, which is typed into the comment as it stands.
            .TypeText("This sentence should not begin a new paragraph. Combine and integrate this into the previous paragraph to make the organization clearer and more logical. ")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Pressing this button twice on the same selection adds two separate comments and two log
    ''' entries; nothing checks for an existing one.
    ''' </summary>
    Public Sub ParagraphTooLong(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Each ReDim Preserve allocates a new array and copies the existing entries into it, so
        ' the work per press grows with the number of entries already recorded.
        CountsArray(TotalCounts) = "ParagraphTooLong " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("In most writing, excessively long paragraphs should be avoided.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub ParagraphTooShort(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Entries split on spaces give the label as the first token, the date as the second and
        ' the time as the third; the document name is everything after the two spaces and may
        ' itself contain spaces.
        CountsArray(TotalCounts) = "ParagraphTooShort " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The whole multi-sentence text is typed as a single run into one comment.
            .TypeText("Avoid short paragraphs (i.e., less than four sentences). Reserve the use of short paragraphs for introductions, conclusions, and lists.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub OffFocus(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' A document that has never been saved still has a Name, so logging works before the first
        ' save.
        CountsArray(TotalCounts) = "OffFocus " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The apostrophe is a typographic one and is typed into the comment unchanged.
            .TypeText("This part of the paper isn’t clearly related to your stated topic. Revise or remove this section to increase the clarity and strength of the text.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Paired with StateLater; the two log under different labels, so suggestions to move material
    ''' earlier or later can be counted separately.
    ''' </summary>
    Public Sub StateEarlier(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StateEarlier " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This should be introduced earlier in the paper.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub StateLater(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StateLater " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' Like NoNewParagraph's text, this ends in a trailing space that lands in the comment.
            .TypeText("This should be introduced later in the paper. ")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Paired with VaryVocabulary below; the two address sentence structure and word choice under
    ''' separate labels.
    ''' </summary>
    Public Sub VarySentence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VarySentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Using the same sentence structure over and over throughout a paper makes it a chore to read and can weaken the effectiveness of the text.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub VaryVocabulary(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built before the comment is added, so the timestamp marks the start of the
        ' press.
        CountsArray(TotalCounts) = "VaryVocabulary " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Frequent repetition of similar words weakens prose and discourages people from reading to the end of an essay. Use a wider variety of words to effectively convey intent and increase the readability of the text.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Every handler writes exactly one array entry and at most one file line per press.
    ''' </summary>
    Public Sub ConnectionUnclear(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConnectionUnclear " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The connection between these ideas is unclear.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub MoreDetail(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry records which button was pressed but not the commented text itself, so the log
        ' shows counts and timing rather than content.
        CountsArray(TotalCounts) = "MoreDetail " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Add additional detail to more fully explain or support this line of thought.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps as the handlers above.
    ''' </summary>
    Public Sub MissingTopicSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingTopicSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            ' No closing period is typed, so this comment ends without one.
            .TypeText("This paragraph is missing a topic sentence")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub RelateTopicSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The stored line and the written line are the same string, so CountsArray and the file
        ' agree entry for entry while CountsValid stays True.
        CountsArray(TotalCounts) = "RelateTopicSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Each paragraph should address only one idea. The topic sentence and all other sentences within the paragraph should relate and address the same idea.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps as the handlers above.
    ''' </summary>
    Public Sub MissingOrganizingSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingOrganizingSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This paragraph is missing an introductory/organizing sentence or two.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub SentenceOrder(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Because the file is appended to and never truncated here, lines from earlier sessions
        ' remain ahead of this one.
        CountsArray(TotalCounts) = "SentenceOrder " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Sentences in a paragraph should be ordered systematically (e.g., compare and contrast, chronological, simple to complex, less important to more important, etc.).")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub CommunicateOrder(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The comment text is fixed and identical for every document.
        CountsArray(TotalCounts) = "CommunicateOrder " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Inform the reader of sentence organization with the use of transitional words (e.g., first or more important).")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps as the handlers above.
    ''' </summary>
    Public Sub EaseIntoDifficult(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EaseIntoDifficult " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Allow the reader to ease into new information and tough subject matter within the paper. Start the paragraph with familiar information and then slowly introduce the detail and unfamiliar information. Always assume the reader is not as familiar with the subject as the writer.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub InrodcutoryParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label is written with this exact spelling, so any count keyed on log labels must use
        ' it as it stands.
        CountsArray(TotalCounts) = "InrodcutoryParagraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This section needs an introductory paragraph to help guide the reader. Introduce the key terms of this section to the reader.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub SupportMainPoints(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Only the text changes between handlers, so adding a new button means copying one of
        ' these bodies and changing both the label and the text together.
        CountsArray(TotalCounts) = "SupportMainPoints " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Every main point should have direct support from the literature.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps as the handlers above.
    ''' </summary>
    Public Sub Revise(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Revise " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name.ToString
        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This section should be revised further.")
        End With
        If CountsValid = True Then
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        ' All handlers advance the same counter, so entries from every button interleave in
        ' CountsArray and in the file in the order the buttons were pressed.
        TotalCounts = TotalCounts + 1
    End Sub

#End Region

End Class
