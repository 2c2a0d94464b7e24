Imports System.IO

Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Ribbon callback. Office resolves onAction callbacks by name and passes an IRibbonControl, so
    ''' renaming this Sub or changing its parameter detaches its button. Every handler in this class
    ''' follows the same steps: record the line, add the comment, log, then count.
    ''' </summary>
    Public Sub MeasurementsandInstruments(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' Grows the array so index TotalCounts exists, keeping earlier lines. With TotalCounts = 3
        ' the bounds become 0 to 3, which is four slots. Each click copies the whole array once.
        ReDim Preserve CountsArray(TotalCounts)
        ' The line is the handler's name, a space, the UTC time as month.day.year and 24-hour
        ' hours:minutes:seconds, then two spaces and the document name. The trailing space in the
        ' format string plus the literal " " make the two spaces. The first word matches the Sub
        ' name so log lines can be grouped by button. ActiveDocument is read here, before the
        ' comment is added, so with no document open the call fails before the document changes.
        CountsArray(TotalCounts) = "MeasurementsandInstruments " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The With target, the selection's Comments collection, is read once when the block
        ' starts, and only .Add uses it. The range and TypeText go back to
        ' applicationObject.Selection, so they see the selection as it stands at that moment.
        With applicationObject.Selection.Comments
            ' The comment is anchored to the selected range. An empty selection gives a comment at
            ' the insertion point.
            .Add(applicationObject.Selection.Range)
            ' TypeText must come after Add. Adding the comment through Selection moves the
            ' insertion point into the new comment, so the text becomes the comment body. Run
            ' before Add, it would replace the selected text in the document.
            applicationObject.Selection.TypeText("Measurement approaches should be described in several ways. Thoroughly discuss any instruments used; if any particular instrument is used then also discuss the validity of the instrument. Discuss any other measurement approaches that might be used (Chapter 2, 2.06, p. 31) (Figure 2.1, pp. 44-45).")
            ' Only the file write is conditional. The in-memory line has already been stored.
            If CountsValid = True Then
                ' Append mode (True) creates the file when it is missing and otherwise adds to its
                ' end, so lines from earlier sessions are kept. The file is opened and closed on
                ' every click rather than held open.
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                ' Writes the line stored above at the current index, which is why TotalCounts must
                ' not advance until after this.
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                ' Close flushes the line to disk; without it the line could stay in the writer's
                ' buffer.
                objModuleWriter.Close()
            End If
            ' Advancing last keeps the index and the count in step: after the first click
            ' TotalCounts is 1 and CountsArray holds index 0. If any earlier step throws, this is
            ' skipped and the next click reuses the same slot.
            TotalCounts = TotalCounts + 1

        End With
    End Sub

    ''' <summary>
    ''' Same steps as MeasurementsandInstruments; only the first word of the log line and the
    ''' comment text differ. Keep that first word equal to the Sub name when copying this pattern.
    ''' </summary>
    Public Sub Reliability(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' On the first click of a session TotalCounts is 0, so this gives a one-slot array even if
        ' CountsArray has not been allocated yet. After each click that completes, the upper bound
        ' is TotalCounts - 1.
        ReDim Preserve CountsArray(TotalCounts)
        ' "Reliability " is 12 characters and the formatted time with its trailing space is 20, so
        ' with the extra space the document name begins at character index 33.
        CountsArray(TotalCounts) = "Reliability " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' Comments.Add is given only a range and no text, so the comment starts empty and its body
        ' comes only from the TypeText below.
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Historical reliability statistics should be included in your description of this instrument.")
            ' Comparing with True works the same as testing CountsValid directly. When it is False
            ' no writer is created, so the path in FILE_NAME is never opened.
            If CountsValid = True Then
                ' Every handler opens a new writer on whatever path FILE_NAME holds at the moment
                ' of the click, so all buttons append to that one file in click order. A
                ' StreamWriter built from only a path and the append flag writes UTF-8 without a
                ' byte order mark, so document names with non-ASCII characters are stored as
                ' UTF-8.
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                ' WriteLine adds the platform line terminator, so each click is exactly one line
                ' in the file and a reader can split the file on line breaks.
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            ' Runs whether or not the file write happened, so CountsArray records every click even
            ' with logging off.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Validity(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp is taken before the comment is added, so it marks the click rather than
        ' the end of the Word edits. Two clicks within the same second get identical times, and
        ' only their order tells them apart.
        CountsArray(TotalCounts) = "Validity " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            ' A selection that spans several paragraphs still gets a single comment covering the
            ' whole range, not one comment per paragraph.
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("A brief rationale for the validity of this instrument should be included in this section.")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            ' TotalCounts counts completed clicks across all handlers together, not per button. To
            ' count one button, filter CountsArray by its first word.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub ExampleItem(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' UtcNow means the logged hour does not follow the local clock. A click at 14:00 local
        ' time in a zone five hours behind UTC is logged as 19:00.
        CountsArray(TotalCounts) = "ExampleItem " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            ' The trailing space inside this text becomes part of the comment body, because
            ' TypeText inserts the string exactly as given.
            applicationObject.Selection.TypeText("Include an example item for clarity. ")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Appendix(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' In a custom format string the periods are copied literally, but each colon is replaced
        ' by the current culture's time separator. The punctuation of the time field therefore
        ' follows the culture the add-in runs under.
        CountsArray(TotalCounts) = "Appendix " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Include the complete instrument in an appendix.")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                ' The file receives the same text as the CountsArray slot. If logging stays on for
                ' the whole session, the array and the file's new lines match one for one.
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub ProcedureandResearchDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The name field is the document's Name, which carries no folder path. Two documents with
        ' the same file name in different folders therefore log identical names.
        CountsArray(TotalCounts) = "ProcedureandResearchDesign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            ' The long guidance text goes in through one TypeText call, and the double space
            ' inside it is kept as typed in the comment.
            applicationObject.Selection.TypeText("The method section should contain a description of the research design and give specific detail as to whether: a) the design was with or without intervention, b) multiple methods were used, and c) other descriptive details that allow the reader to clearly understand the specific methodology.  (Chapter 2, 2.06, p. 31) (Figure 2.1, pp. 44-45).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub SampleSizeandProcedure(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' Over a session of n completed clicks, the repeated Preserve copies n*(n-1)/2 elements in
        ' all. For example, 100 clicks copy 0+1+...+99 = 4950 references.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SampleSizeandProcedure " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Sampling procedures must be systematic and size must be appropriate to represent the intended population. Fully describe the locations and times that data were gathered, the percentages of the population that are represented in the sample, and how the sampling procedure was determined (Chapter 2, 2.06, p. 29) (Figure 2.1, pp. 44-45).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub WellWrittenMethod(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' yyyy gives four digits, and MM, dd, HH, mm and ss are zero padded, so every timestamp is
        ' 19 characters wide. The fields can therefore be cut by position.
        CountsArray(TotalCounts) = "WellWrittenMethod " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            ' Short praise texts take the same path as the longer guidance texts. Nothing checks
            ' whether the selection already has a comment, so repeated clicks stack separate
            ' comments on the same range.
            applicationObject.Selection.TypeText("Well written Method section.")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub GoodWorkParticipants(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodWorkParticipants " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Good work on the participants section.")
            ' CountsValid is read again on each click, so changing it during the session turns
            ' file logging on or off from the next click. Lines already written stay in the file.
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub ThoroughInstrument(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Nothing in these handlers removes or clears entries, so CountsArray only grows for as
        ' long as the class instance lives.
        CountsArray(TotalCounts) = "ThoroughInstrument " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Thorough instrument description. Nice work!")
            If CountsValid = True Then
                ' If the folder in FILE_NAME does not exist, the StreamWriter constructor throws.
                ' The comment already typed stays in the document, and this click is not counted.
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub GoodProcedure(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodProcedure " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            ' After TypeText the insertion point sits at the end of the typed text inside the
            ' comment. The handler does not move it back into the document body.
            applicationObject.Selection.TypeText("Your procedure did an excellent job or telling the reader exactly what you plan to do. Good work!")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The results, discussion, footnote and appendix handlers from here on follow the same steps.
    ''' None share code, so a change to the logging or counting must be repeated in every handler.
    ''' </summary>
    Public Sub Results1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' For any handler, the document name starts at the length of the handler name plus 22. For
        ' "Results1", which has 8 letters, that is index 30.
        CountsArray(TotalCounts) = "Results1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The results portion of the paper should explain and report the findings of the research (Chapter 2, 2.07, p. 32).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub AllFindings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The control argument is never read. The first word comes from this literal, so the log
        ' word stays the same whatever button raised the callback.
        CountsArray(TotalCounts) = "AllFindings " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Findings that support and those that are inconsistent with the hypothesis both should be included (Chapter 2, 2.07, p. 32). ")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub HypothesisStatement(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HypothesisStatement " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Each Hypothesis and research question should be addressed in the results section.")
            ' Whether a line is written depends only on CountsValid. The document, the selection
            ' and the comment text play no part in that choice.
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub SingleDataPoints(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' A document name that contains spaces is kept whole at the end of the line. A reader
        ' should take everything after the double space as the name rather than splitting on every
        ' space.
        CountsArray(TotalCounts) = "SingleDataPoints " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Do not discuss individual scores unless using the case study method or to use as an exemplar (Chapter 2, 2.07, p. 32).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub NoImplications(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoImplications " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Inferences about the data and what it implies should not be included in the results section but in the discussion section of the paper (Chapter 2, 2.07, p. 32).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            ' After the increment, CountsArray(TotalCounts - 1) holds this click's line.
            ' CountsArray(TotalCounts) does not exist until the next ReDim.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Discussion1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument is read again on each click, so switching windows between clicks produces
        ' lines with different document names within one session.
        CountsArray(TotalCounts) = "Discussion1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The discussion section should primarily refer to the results and whether the data confirm or negates the original hypotheses and the implications of the results (Chapter 2, 2.08, pp. 35-36). ")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' No handler catches exceptions, so a failure from Word or from the file write propagates out
    ''' of the callback, and the remaining steps of that click are skipped.
    ''' </summary>
    Public Sub Implications(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Implications " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The researcher should discuss the inferences, consequences, and application for the results (Chapter 2, 2.08, p. 35). ")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub PotentialIssues(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PotentialIssues " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            ' Add and TypeText are two separate Word calls. If TypeText fails, the empty comment
            ' created by Add remains in the document.
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("A discussion of potential biases, research imperfections, extraneous variables, limitations, and internal/external validity of findings is appropriate here (Chapter 2, 2.08, p. 35). ")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Closing(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Closing " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The discussion section should end with a concise conclusion revealing the importance of the study (Chapter 2, 2.08, p. 36).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Footnotes(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Footnotes " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            ' The three sentences go in through one TypeText call with no paragraph marks, so they
            ' appear as a single paragraph in the comment.
            applicationObject.Selection.TypeText("Footnotes are used to strengthen the text and should not be overly elaborate or express any unnecessary information. A footnote should relay one simple thought not several complex thoughts. When a footnote is numbered it is typically relaying information about sources within the text (Chapter 2, 2.12, pp. 37-38) (Figure 2.1 p. 51).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    Public Sub Appendices(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' A handler copied from this one needs its own literal first word, its own comment text
        ' and the same IRibbonControl parameter. The ReDim, logging and increment steps must keep
        ' their order.
        CountsArray(TotalCounts) = "Appendices " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Include supplemental materials in appendices. Appendices might include brief information that is easily printed, a discussion of any complicated tools used, and any article lists that were not previously mentioned but bear source data for the paper (Chapter 2, 2.13, pp. 38-39) (Figure 2.1, p. 52).")
            If CountsValid = True Then
                Dim objModuleWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
                objModuleWriter.WriteLine(CountsArray(TotalCounts))
                objModuleWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

End Class
