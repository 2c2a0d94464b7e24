' Provides Word ribbon button handlers that each insert one fixed piece of writing feedback as a
' Word comment on the current selection, and that log the click. Every handler runs the same steps
' in the same order. First it stores a log entry in the shared CountsArray at slot TotalCounts.
' Next it adds a comment on the selection and types the feedback into it. Then, only when
' CountsValid is True, it appends that entry to the file named by FILE_NAME. Last, it advances
' TotalCounts, which acts as the shared cursor into CountsArray.
Option Explicit On

Imports Extensibility
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2, Microsoft.Office.Core.IRibbonExtensibility

    'Buttonlist and ribbon code:
    'End Buttonlist and ribbon code

#Region "Macro Timing"

#End Region

#Region "Ribbon Macros"

    ''' <summary>
    ''' Ribbon onAction callback for the missing or weak transition feedback. The control argument
    ''' is never read, so the handler does the same work whichever ribbon control invokes it.
    ''' </summary>
    Public Sub TransitionWeak(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        ' The ReDim Preserve above resizes CountsArray to TotalCounts + 1 slots and keeps earlier
        ' entries. With TotalCounts at 0 it has one slot, index 0, and this line fills it. The
        ' entry holds the handler name, the UTC time as month.day.year and 24-hour time, and the
        ' active document's name. The format string ends in a space and another space is added
        ' after it, so two spaces separate the time from the name.
        CountsArray(TotalCounts) = "TransitionWeak " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The comment collection and the anchor range both come from the live selection, so the
        ' comment attaches to whatever text the user selected.
        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Your transitional statement is missing or is too weak."
            ' Add is called without text, so the comment starts empty and the feedback wording is
            ' supplied by the TypeText call below.
            Dim newComment As Word.Comment = .Add(range)

            ' TypeText writes at the current selection, and the feedback ends up in the comment
            ' because adding the comment has moved the selection into it. Add must run first: if
            ' the two steps were swapped, the message would replace the selected document text
            ' instead.
            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            ' The True argument opens FILE_NAME for appending and creates it if it is absent, so
            ' each click adds one line after the earlier ones. When CountsValid is False, the
            ' entry stays only in CountsArray.
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        ' The cursor advances last. If anything above throws, TotalCounts stays unchanged and the
        ' next click overwrites the same CountsArray slot. After each completed click, TotalCounts
        ' equals the number of entries recorded.
        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Follows the same log, comment, append and advance sequence as TransitionWeak. Only the log
    ''' label and the feedback text differ. Here the feedback asks for parallel construction.
    ''' </summary>
    Public Sub Parallel(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        ' The leading label is the handler's own name, so each log line shows which button
        ' produced it.
        CountsArray(TotalCounts) = "Parallel " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Use parallel construction within sentence format."
            Dim newComment As Word.Comment = .Add(range)

            ' As in every handler, the text lands inside the new comment only because Add on the
            ' line above has already moved the selection there.
            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

#End Region

#Region "Structure Ribbon Macros"

    ''' <summary>
    ''' Feedback saying the selected sentence should start a new paragraph. Nothing here checks the
    ''' text itself; the user's selection alone decides where the comment goes.
    ''' </summary>
    Public Sub NewParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NewParagraph " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "This sentence should be a new paragraph."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        ' Advancing only after the optional file append keeps the in-memory count equal to the
        ' number of completed handler runs.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Counterpart to NewParagraph: the feedback says the selected sentence should be merged into
    ''' the previous paragraph.
    ''' </summary>
    Public Sub NoNewParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoNewParagraph " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            ' The message ends with a space, and TypeText inserts it exactly as written, so this
            ' comment's text ends in a trailing space.
            Dim message = "This sentence should not begin a new paragraph. Combine and integrate this into the previous paragraph to make the organization clearer and more logical. "
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback against overly long paragraphs. The length judgement is left to the user, since the
    ''' code never measures the selection.
    ''' </summary>
    Public Sub ParagraphTooLong(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ParagraphTooLong " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "In most writing, excessively long paragraphs should be avoided."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback against short paragraphs, using the same fixed sequence as the other handlers.
    ''' </summary>
    Public Sub ParagraphTooShort(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ParagraphTooShort " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            ' The four-sentence threshold exists only in this wording. No code counts sentences,
            ' so the comment is added whenever the button is pressed.
            Dim message = "Avoid short paragraphs (i.e., less than four sentences). Reserve the use of short paragraphs for introductions, conclusions, and lists."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback that the selected passage strays from the stated topic.
    ''' </summary>
    Public Sub OffFocus(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OffFocus " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            ' The apostrophe here is a typographic one, not a plain quote, and it is typed into
            ' Word unchanged.
            Dim message = "This part of the paper isn’t clearly related to your stated topic. Revise or remove this section to increase the clarity and strength of the text."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

#End Region

#Region "Tranistions and Expressions Ribbon Macros"

    ''' <summary>
    ''' Feedback that the selected point should appear earlier in the paper. It pairs with
    ''' StateLater, which differs only in label and wording.
    ''' </summary>
    Public Sub StateEarlier(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StateEarlier " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "This should be introduced earlier in the paper."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Mirror of StateEarlier: the feedback says the point should be introduced later in the paper.
    ''' </summary>
    Public Sub StateLater(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StateLater " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            ' Like NoNewParagraph, this message carries a trailing space that ends up in the
            ' comment text.
            Dim message = "This should be introduced later in the paper. "
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback about repetitive sentence structure. The text describes the problem but gives no
    ''' instruction.
    ''' </summary>
    Public Sub VarySentence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VarySentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Using the same sentence structure over and over throughout a paper makes it a chore to read and can weaken the effectiveness of the text."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback about repeated vocabulary. Like every handler, it only annotates the selection and
    ''' never inspects its words.
    ''' </summary>
    Public Sub VaryVocabulary(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VaryVocabulary " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Frequent repetition of similar words weakens prose and discourages people from reading to the end of an essay. Use a wider variety of words to effectively convey intent and increase the readability of the text."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback that the link between the selected ideas is unclear.
    ''' </summary>
    Public Sub ConnectionUnclear(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConnectionUnclear " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "The connection between these ideas is unclear."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

#End Region

#Region "Paragraphs Ribbon Macros"

    ''' <summary>
    ''' Feedback asking for more supporting detail, which begins the paragraph-level group of
    ''' handlers.
    ''' </summary>
    Public Sub MoreDetail(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MoreDetail " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Add additional detail to more fully explain or support this line of thought."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback that the paragraph lacks a topic sentence.
    ''' </summary>
    Public Sub MissingTopicSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingTopicSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            ' The message has no closing period, and TypeText inserts it unchanged, so the comment
            ' ends without one.
            Dim message = "This paragraph is missing a topic sentence"
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback that a paragraph should address a single idea shared by its topic sentence and its
    ''' other sentences.
    ''' </summary>
    Public Sub RelateTopicSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RelateTopicSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Each paragraph should address only one idea. The topic sentence and all other sentences within the paragraph should relate and address the same idea."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback that the paragraph needs an introductory or organizing sentence.
    ''' </summary>
    Public Sub MissingOrganizingSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingOrganizingSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "This paragraph is missing an introductory/organizing sentence or two."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback asking for a systematic sentence order. The examples in the message are plain text
    ''' typed into the comment.
    ''' </summary>
    Public Sub SentenceOrder(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SentenceOrder " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Sentences in a paragraph should be ordered systematically (e.g., compare and contrast, chronological, simple to complex, less important to more important, etc.)."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback asking the writer to signal sentence order with transitional words.
    ''' </summary>
    Public Sub CommunicateOrder(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CommunicateOrder " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Inform the reader of sentence organization with the use of transitional words (e.g., first or more important)."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Feedback about introducing difficult material gradually. It is the longest message here, and
    ''' TypeText inserts it in one call whatever its length.
    ''' </summary>
    Public Sub EaseIntoDifficult(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EaseIntoDifficult " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Allow the reader to ease into new information and tough subject matter within the paper. Start the paragraph with familiar information and then slowly introduce the detail and unfamiliar information. Always assume the reader is not as familiar with the subject as the writer."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub InrodcutoryParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        ' The log label repeats the handler name exactly as spelled, so anything that groups log
        ' lines by label must match this spelling.
        CountsArray(TotalCounts) = "InrodcutoryParagraph " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "This section needs an introductory paragraph to help guide the reader. Introduce the key terms of this section to the reader."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

#End Region

#Region "Organization Ribbon"

    ''' <summary>
    ''' Feedback that every main point needs direct support from the literature. It begins the
    ''' organization group of handlers.
    ''' </summary>
    Public Sub SupportMainPoints(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SupportMainPoints " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "Every main point should have direct support from the literature."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Generic feedback that the selected section needs further revision. The sequence is identical
    ''' to the other handlers.
    ''' </summary>
    Public Sub Revise(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Macro Timing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Revise " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim comments As Word.Comments = applicationObject.Selection.Comments
        Dim range As Word.Range = applicationObject.Selection.Range

        With comments
            Dim message = "This section should be revised further."
            Dim newComment As Word.Comment = .Add(range)

            applicationObject.Selection.TypeText(message)

        End With

        ' USER TRACKING CODE
        If CountsValid = True Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If

        ' After this line, TotalCounts indexes the next free slot. For example, after three
        ' completed clicks it is 3, and CountsArray holds entries 0 through 2.
        TotalCounts = TotalCounts + 1
    End Sub

#End Region

End Class
