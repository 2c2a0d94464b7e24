' Ribbon button callbacks for Word that each attach a reviewer comment to the current selection,
' carrying a fixed piece of writing advice about conclusions, capitalization, alignment or font
' formatting. Every handler runs the same four steps: grow the shared CountsArray by one slot,
' store a log entry naming the handler with a UTC timestamp and the active document's name, add
' the comment and type its text, then append that entry to the file at FILE_NAME when CountsValid
' is set. TotalCounts is the shared cursor for this bookkeeping. It is read as the index of the
' new slot and advanced only after the entry is stored and written.
Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Word
Imports office = Microsoft.Office.Core
Imports System.IO
Imports Microsoft.Win32
Imports System.Security
Imports CustomComments

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments


    ''' <summary>
    ''' Asks the writer to explain why the paper matters after restating the thesis. Every other
    ''' handler in this file repeats this body exactly, differing only in the log label and the
    ''' comment text.
    ''' </summary>
    Public Sub PointOutSignificance(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PointOutSignificance
        ' ReDim Preserve keeps earlier entries and sets the upper bound to TotalCounts, so the
        ' slot written next exists: with TotalCounts at 3 the array becomes indices 0 to 3 and the
        ' entry lands at index 3. If a later step throws, TotalCounts is not advanced, so the next
        ' click redims to the same size and overwrites that slot.
        ReDim Preserve CountsArray(0 To TotalCounts)
        ' The entry is the label, a space, the UTC time in month.day.year 24-hour form, then the
        ' document name. The format string ends in a space and another space is added, so two
        ' spaces separate time and name, giving "PointOutSignificance MM.dd.yyyy HH:mm:ss
        ' Paper.docx". Reading ActiveDocument here means the click fails before any comment is
        ' added when Word has no document open.
        CountsArray(TotalCounts) = "PointOutSignificance " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The comment is anchored to the selected range. The TypeText call that follows writes
        ' wherever the selection sits after this call, so these two steps must stay in this order
        ' for the text to follow the new comment.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("After restating your paper's central claim or thesis, frame the importance of your paper for your readers; highlight why the topic is traditionally significant, new contexts in which the topic is or may be important, or new applications for the ideas, approaches, or findings in your paper. ")

        ' Only the file write depends on CountsValid. The in-memory entry and the counter update
        ' happen either way, so the array can hold entries the file lacks.
        If CountsValid Then
            ' The True argument opens FILE_NAME for appending, so each click adds one line instead
            ' of replacing the log. Close flushes the line and releases the file so the next
            ' handler can open it again.
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        ' Advancing only after the entry is stored keeps TotalCounts equal to the number of
        ' completed entries, which is also the index the next handler fills.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Suggests further avenues of research that would extend the paper. It follows the same log,
    ''' comment, write and count sequence under the label FurtherResearch.
    ''' </summary>
    Public Sub FurtherResearch(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.FurtherResearch
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "FurtherResearch " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("A single paper is rarely the definitive word on any particular topic. Identify and suggest to readers future avenues of exploration or research that would complement or extend the ideas or research in your paper.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            ' Writes the same string that was stored in the array, so the file and the array agree
            ' line for line while CountsValid stays true.
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Flags a conclusion that the body of the paper does not support. The comment text is a single
    ''' sentence.
    ''' </summary>
    Public Sub UnsupportedConclusion(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.UnsupportedConclusion
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "UnsupportedConclusion " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The conclusion is not sufficiently supported by what is written in the paper.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Flags a weak conclusion and tells the writer to revise it against the paper's main points.
    ''' </summary>
    Public Sub WeakConclusion(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.WeakConclusion
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "WeakConclusion " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The conclusion is too weak. Revisit the main points of the paper and revise the conclusions to be relevant, focused, and supported by the rest of the paper.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Advises moving supplemental material into appendices. This is the last of the content-level
    ''' handlers before the general and formatting ones.
    ''' </summary>
    Public Sub Appendix(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Appendix
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Appendix " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Include supplemental materials in appendices. Appendices might include brief information that is easily printed, a discussion of any complicated tools used, and any article lists that were not previously mentioned but bear source data for the paper.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Adds a blank comment for free-form feedback, logged under the plain label "Comment".
    ''' </summary>
    Public Sub Comment(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Comment
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Comment " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' Typing an empty string inserts nothing, so the comment is left for the reviewer to fill
        ' in.
        applicationObject.Selection.TypeText("")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        ' The empty comment is still logged and counted like any other handler's.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Starts the capitalization handlers, which run through TitlesandHeadings1. Each one pairs a
    ''' short instruction with the same bookkeeping.
    ''' </summary>
    Public Sub Capitalize(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Capitalize
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Capitalize " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalize this word.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks the writer to remove capitals from the selection. It is the opposite of Capitalize, and
    ''' the two log under separate labels.
    ''' </summary>
    Public Sub DoNotCapitalize(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.DoNotCapitalize
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "DoNotCapitalize " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Do not use capital letters in this instance.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for every letter of the selection to be capitalized.
    ''' </summary>
    Public Sub AllCaps(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.AllCaps
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "AllCaps " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalize all of these letters.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for lower-case letters. The log label LowerCase differs from DoNotCapitalize even
    ''' though the advice overlaps, so the two are counted apart.
    ''' </summary>
    Public Sub LowerCase(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.LowerCase
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "LowerCase " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use lower case letters.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for sentence case, and the comment text spells out the convention so the writer needs
    ''' no other reference.
    ''' </summary>
    Public Sub SentenceCase(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.SentenceCase
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "SentenceCase " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use sentence case capitalization convention for this phrase (i.e., capitalize the first word and any proper nouns).")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for title case, with the convention shown in the comment text by example.
    ''' </summary>
    Public Sub TitleCase(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.TitleCase
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "TitleCase " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use title case capitalization for this phrase (i.e. Capitalize the First Word and all Major Words in this Phrase).")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Reminds the writer that proper nouns and trade names take capitals. The trailing 1 from the
    ''' method name is kept in the log label.
    ''' </summary>
    Public Sub ProperNounsTradeNames1(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ProperNounsTradeNames1
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "ProperNounsTradeNames1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalization is required for major words in proper nouns and trade names.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Requires capitals on the major words of titles and headings, also logged with its trailing
    ''' 1.
    ''' </summary>
    Public Sub TitlesandHeadings1(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.TitlesandHeadings1
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "TitlesandHeadings1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalization is required in major words of titles and headings.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Starts the alignment handlers: left, center, right and full justification. Each one only
    ''' comments, and none changes the paragraph's actual alignment.
    ''' </summary>
    Public Sub LeftAlign(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.LeftAlign
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "LeftAlign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Ensure that text is left-aligned.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for the selected text to be centered.
    ''' </summary>
    Public Sub Center(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Center
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Center " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Center this text.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for the selected text to be right-aligned.
    ''' </summary>
    Public Sub RightAlign(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.RightAlign
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "RightAlign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Right-align this text.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for full justification of the selected text.
    ''' </summary>
    Public Sub Justify(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Justify
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Justify " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Apply full justification to this text.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks the writer to strip mixed fonts, sizes and emphasis from the selection. The text itself
    ''' is left unchanged.
    ''' </summary>
    Public Sub ClearFormatting1(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ClearFormatting1
        ReDim Preserve CountsArray(0 To TotalCounts)
        ' The label keeps the trailing 1, so anything reading the log must match
        ' "ClearFormatting1", not "ClearFormatting". Bold1 and Underline1 follow the same rule.
        CountsArray(TotalCounts) = "ClearFormatting1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Please remove all formatting (different font faces, sized, bold, etc.) from this text.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for bold. The comment text is one word, so the log label is the more specific record of
    ''' which button was used.
    ''' </summary>
    Public Sub Bold1(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Bold1
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Bold1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Bold.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for italics. Unlike Bold1 and Underline1, its label has no trailing digit.
    ''' </summary>
    Public Sub Italicize(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Italicize
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Italicize " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Italicize.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for underlining, logged as "Underline1".
    ''' </summary>
    Public Sub Underline1(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Underline1
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Underline1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Underline.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Asks for a larger font size to set the selection apart from the surrounding text.
    ''' </summary>
    Public Sub FontSizeBigger(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.FontSizeBigger
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "FontSizeBigger " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Increase the size of this selection to differentiate it from the surrounding text.")

        If CountsValid Then
            Dim sw As New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()

        End If
        ' This is the last handler, with the same bookkeeping as the others. Any change to the
        ' logging pattern has to be repeated in every handler of this file to keep the array, the
        ' counter and the file consistent.
        TotalCounts += 1
    End Sub

End Class
