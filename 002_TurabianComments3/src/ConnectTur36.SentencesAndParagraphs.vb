' Ribbon button handlers for Word that each attach a fixed writing-feedback message as a comment
' on the current selection and record the click. Every handler runs the same steps in order. It
' grows the shared CountsArray to hold index TotalCounts and stores a log line there made of a
' tag, the UTC time and the active document's name. It then adds a comment anchored to the
' selection and types the message into it. When CountsValid is set it appends the log line to
' FILE_NAME, and finally it advances TotalCounts. After each completed click, TotalCounts equals
' the number of entries logged and points at the next free slot, and every handler here shares
' that counter and array.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Runtime.InteropServices
Imports CustomComments

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2, Microsoft.Office.Core.IRibbonExtensibility, IComments

#Region "Comment Button Functions"

    ''' <summary>
    ''' Word's ribbon calls this through the IComments binding when its button is clicked. The
    ''' control argument is never read, because each handler is tied to one fixed message and tag.
    ''' Because of the Implements clause, the VB method could be renamed without breaking the ribbon
    ''' binding, as long as the clause still names the interface member.
    ''' </summary>
    Sub Redundant(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Redundant
        ' Extends the array so index TotalCounts exists while keeping earlier entries. For
        ' example, with TotalCounts = 3 the array holds indices 0 to 2 before this line and 0 to 3
        ' after it, and the new entry goes into slot 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The format string ends with a space and another " " is appended, so two spaces separate
        ' the seconds from the document name. UtcNow keeps logged times independent of the
        ' machine's time zone. If no document is open, reading ActiveDocument raises an error
        ' after the array has already grown. TotalCounts is then not advanced, so the next click
        ' overwrites this same slot.
        CountsArray(TotalCounts) = "Redundant " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            ' Adding the comment must come before TypeText. Word moves the insertion point into
            ' the new comment, so the typed message becomes the comment body. If the order were
            ' swapped, TypeText would type over the selected text in the document itself.
            .Comments.Add(applicationObject.Selection.Range)
            ' TypeText acts on the selection that now sits inside the comment, so the whole
            ' message lands in the comment and the document text stays unchanged.
            applicationObject.Selection.TypeText("This text is repetitive, as you have previously made this point.")
            ' When CountsValid is off, nothing reaches disk, but the entry stays in CountsArray
            ' and the counter still advances. The in-memory log therefore covers every click
            ' either way.
            If CountsValid Then
                ' Passing True opens FILE_NAME for appending and creates it if it does not exist.
                ' Opening and closing the file on each click writes every line out at once and
                ' leaves the file unlocked between clicks.
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            ' The counter is advanced last, after any file write. If the write throws, this line
            ' is skipped and the next click reuses and overwrites the same array slot.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Uses the same record-then-comment sequence as the other handlers. The tag written to the log
    ''' matches the method name, so log lines can be grouped by feedback type.
    ''' </summary>
    Sub ConfusingLongSentence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ConfusingLongSentence
        ReDim Preserve CountsArray(TotalCounts)
        ' Each click gets its own slot, so repeated clicks on the same button produce several
        ' lines with the same tag and different times.
        CountsArray(TotalCounts) = "ConfusingLongSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Make sure when writing that the sentence is not so long and wordy that the main point is lost. Complex sentences often strengthen a paper, but only when they convey the point clearly.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Records and comments exactly like the other handlers. Only the tag and the message text
    ''' differ.
    ''' </summary>
    Sub ConfusingSubject(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ConfusingSubject
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConfusingSubject " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            ' The comment's anchor is the selection's range at the moment of the click. An empty
            ' selection anchors the comment at the cursor position.
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The subject of your sentence should be easy to understand and clearly connected to the verb. It may help to reorganize the sentence in such a way that relationship between the subjects and verbs is clear.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Has the same structure as the other handlers. A change to the shared logging steps has to be
    ''' copied into each handler, since none of them calls a common routine.
    ''' </summary>
    Sub InterruptingThought(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.InterruptingThought
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InterruptingThought " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("When a sentence contains an interrupting thought that separates the subject and the verb it can be hard for the reader to grasp the main point of the sentence. Try rearranging the sentence so the interrupting thought is at the beginning or end of the sentence.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The long message, including its parenthesized examples, goes into the comment through a
    ''' single TypeText call. The log line contains only the tag, not the message.
    ''' </summary>
    Sub MissingStrongVerbs(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.MissingStrongVerbs
        ReDim Preserve CountsArray(TotalCounts)
        ' The document name comes from ActiveDocument at click time. If several documents are
        ' open, the entry is credited to whichever one is active.
        CountsArray(TotalCounts) = "MissingStrongVerbs " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("When a sentence is worded in such a way that the verbs are weak it makes the sentence weak. To strengthen the sentence, erase weak verbs and use the nouns in the sentence to create new strong verbs. Strong verbs are common verbs that change their stem spelling (i.e. do not end in -ed) in the simple past tense and past participle forms (e.g., sing-sang-sung or arise-arose-arisen).")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Inserts the evidence message and logs under the Evidence tag. Its steps are identical to
    ''' those of the other handlers.
    ''' </summary>
    Sub Evidence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Evidence
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Evidence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("You have yet to discuss the evidence or cite any works that support this assertion.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Logs under the Transition tag, which is separate from TransitionWeak. The two are counted as
    ''' different kinds of feedback even though both concern transitions.
    ''' </summary>
    Sub Transition(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Transition
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Transition " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Include a transition for greater clarity (e.g. likewise, for example, in contrast, accordingly).")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Uses the TransitionWeak tag, so its clicks stay distinguishable from those logged by
    ''' Transition.
    ''' </summary>
    Sub TransitionWeak(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.TransitionWeak
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TransitionWeak " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Your transitional statement is missing or is too weak.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Inserts the parallel-construction message and records one log line per click in the usual
    ''' order.
    ''' </summary>
    Sub Parallel(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Parallel
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Parallel " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Use parallel construction within sentence format.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' NewParagraph and NoNewParagraph give opposite advice and use different tags. Each click is
    ''' counted under whichever button was pressed.
    ''' </summary>
    Sub NewParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.NewParagraph
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NewParagraph " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("This sentence should be a new paragraph.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The message ends with a trailing space, which is typed into the comment as part of its text.
    ''' </summary>
    Sub NoNewParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.NoNewParagraph
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoNewParagraph " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("This sentence should not begin a new paragraph. Combine and integrate this into the previous paragraph to make the organization clearer and more logical. ")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Calls Comments.Add and TypeText through the full applicationObject.Selection path instead of
    ''' a With block. The result is the same, since both refer to the same Selection object at each
    ''' call.
    ''' </summary>
    Sub ParagraphTooLong(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ParagraphTooLong
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ParagraphTooLong " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("In most writing, excessively long paragraphs should be avoided.")

        ' Runs outside any With block, but the gate, append and close behave exactly as in the
        ' other handlers.
        If CountsValid Then
            Dim outputFile As New StreamWriter(FILE_NAME, True)

            outputFile.WriteLine(CountsArray(TotalCounts))
            outputFile.Close()
        End If

        ' Advancing the counter here keeps this handler in step with the shared counter that every
        ' other handler also uses.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Inserts the short-paragraph message and records the click. The sentence count in the text is
    ''' part of the message only and is not checked against the document.
    ''' </summary>
    Sub ParagraphTooShort(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ParagraphTooShort
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ParagraphTooShort " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Avoid short paragraphs (i.e., less than four sentences). Reserve the use of short paragraphs for introductions, conclusions, and lists.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Records and comments like the others. The apostrophe in the message is a typographic
    ''' character, and TypeText passes it into the comment unchanged.
    ''' </summary>
    Sub OffFocus(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.OffFocus
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OffFocus " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("This part of the paper isn’t clearly related to your stated topic. Revise or remove this section to increase the clarity and strength of the text.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' StateEarlier and StateLater are logged under separate tags, so they can be told apart in the
    ''' output file.
    ''' </summary>
    Sub StateEarlier(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.StateEarlier
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StateEarlier " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("This should be introduced earlier in the paper.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Like NoNewParagraph, the message here ends with a trailing space that becomes part of the
    ''' comment text.
    ''' </summary>
    Sub StateLater(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.StateLater
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StateLater " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("This should be introduced later in the paper. ")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Logs under VarySentence, which is kept apart from VaryVocabulary even though the two
    ''' messages are close in subject.
    ''' </summary>
    Sub VarySentence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.VarySentence
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VarySentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Using the same sentence structure over and over throughout a paper makes it a chore to read and can weaken the effectiveness of the text.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Inserts the vocabulary message and appends its log line only when CountsValid is set, as the
    ''' other handlers do.
    ''' </summary>
    Sub VaryVocabulary(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.VaryVocabulary
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VaryVocabulary " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Frequent repetition of similar words weakens prose and discourages people from reading to the end of an essay. Use a wider variety of words to effectively convey intent and increase the readability of the text.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Records the click and attaches the connection message to whatever range is selected, which
    ''' may span several sentences.
    ''' </summary>
    Sub ConnectionUnclear(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ConnectionUnclear
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ConnectionUnclear " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The connection between these ideas is unclear.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Follows the shared order: grow the array, build the entry, comment, write the optional file
    ''' line, then advance the counter.
    ''' </summary>
    Sub MoreDetail(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.MoreDetail
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MoreDetail " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Add additional detail to more fully explain or support this line of thought.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The message is typed exactly as written, without a closing period, and is logged under the
    ''' MissingTopicSentence tag.
    ''' </summary>
    Sub MissingTopicSentence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.MissingTopicSentence
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MissingTopicSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("This paragraph is missing a topic sentence")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' This is the last handler in the region. It shares CountsArray and TotalCounts with all the
    ''' others, so its entries interleave with theirs in click order, both in memory and in
    ''' FILE_NAME.
    ''' </summary>
    Sub RelateTopicSentence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.RelateTopicSentence
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RelateTopicSentence " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Each paragraph should address only one idea. The topic sentence and all other sentences within the paragraph should relate and address the same idea.")
            If CountsValid Then
                Dim outputFile As New StreamWriter(FILE_NAME, True)

                outputFile.WriteLine(CountsArray(TotalCounts))
                outputFile.Close()
            End If

            TotalCounts = TotalCounts + 1
        End With
    End Sub

#End Region

End Class
