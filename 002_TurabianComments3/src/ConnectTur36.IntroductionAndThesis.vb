' Adds a fixed feedback remark as a Word comment on the current selection, one ribbon callback per
' remark, and records each click. Every callback follows the same sequence. It grows the shared
' CountsArray by one slot and stores a record holding a label, a UTC timestamp and the active
' document's name. It then creates a comment on the selected range and types the remark. If
' CountsValid is set, it appends the same record to the file at FILE_NAME. Finally it advances
' TotalCounts, which is both the number of stored records and the index the next click will fill.
Partial Public Class ConnectTur36
    Implements CustomComments.IComments
    ''' <summary>
    ''' Shows the full pattern that every other callback in this class repeats; only the label and
    ''' the remark text differ between them. The control argument is never read, so the same method
    ''' behaves identically whichever ribbon control is bound to it.
    ''' </summary>
    Public Sub IntroductionImportance(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.IntroductionImportance
        ' ReDim Preserve keeps the earlier records and sets the upper bound to TotalCounts, so the
        ' new record gets its own slot. On the first click TotalCounts is 0 and the array becomes
        ' one element, index 0. After three clicks it holds indexes 0 to 2 and TotalCounts is 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is the label, a space, then the timestamp. The format string already ends in
        ' a space and another " " is added, so two spaces separate the seconds from the document
        ' name. ActiveDocument.Name is read here, before the comment exists. If no document is
        ' open, the call fails at this point, leaving the document untouched and TotalCounts
        ' unchanged, and the next click reuses the slot.
        CountsArray(TotalCounts) = "IntroductionImportance " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        ' Anchors the new comment to whatever range is currently selected.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' TypeText writes at the current selection, so the remark lands inside the comment only if
        ' Add has moved the selection there. Swapping these two lines would change where the text
        ' goes.
        applicationObject.Selection.TypeText("The introduction needs to make a case for the importance of your paper.")
        ' The record stays in CountsArray either way. The flag only decides whether it is also
        ' written to the file.
        If CountsValid Then
            ' The second argument True opens the file in append mode, creating it if it does not
            ' exist, so earlier lines are kept. A fresh writer is opened on every click rather
            ' than held open between calls.
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the line to disk and releases the file, so the next click can open it
            ' again.
            objWriter.Close()
        End If
        ' The counter is advanced last, after the record is stored and written, so the next click
        ' fills the following slot.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The label literal matches this method's name character for character. Any change to either
    ''' string changes the lines written to CountsArray and the file.
    ''' </summary>
    Public Sub IntorductionCompelling(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.IntorductionCompelling
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntorductionCompelling " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The introduction should help readers understand why they should read your paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Identical in behaviour to the callbacks above; only the remark text differs.
    ''' </summary>
    Public Sub IntroductionFramework(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.IntroductionFramework
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroductionFramework " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The introduction should provide readers a framework for understanding the rest of the paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The stored label is "IntrroductionTooLong" exactly as written. Anything that groups or
    ''' counts records by label sees this string, not a corrected form.
    ''' </summary>
    Public Sub IntrroductionTooLong(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.IntrroductionTooLong
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntrroductionTooLong " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The introduction is too long. Focus on the main points of the paper. This will help guide readers through your paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Uses the same spelled label form as the previous callback. Its remark is typed verbatim,
    ''' including its wording, because TypeText inserts the string unchanged.
    ''' </summary>
    Public Sub IntrroductionTooShort(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.IntrroductionTooShort
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntrroductionTooShort " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The introduction is too short. Be sure to include the main points or your paper in the introduction. This will help guide readers through your paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Positive remarks go through the same path as critical ones, so they are counted and logged
    ''' the same way.
    ''' </summary>
    Public Sub Opening(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Opening
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Opening " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Really nice opening to your introduction!")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Nothing de-duplicates clicks. Pressing the same button twice adds two separate comments and
    ''' two separate records, and advances TotalCounts by two.
    ''' </summary>
    Public Sub GoodOrganization(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.GoodOrganization
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodOrganization " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Good organization.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' DateTime.UtcNow keeps timestamps comparable across machines in different time zones. The
    ''' format has one-second resolution, so two clicks within the same second produce records that
    ''' differ only by label, or not at all.
    ''' </summary>
    Public Sub GreatIntroduction(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.GreatIntroduction
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GreatIntroduction " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Great introduction!")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The remark includes a chapter and page reference inside the string. It is typed as part of
    ''' the comment text, and the record written to the file does not include the remark at all.
    ''' </summary>
    Public Sub ThesisPurpose(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ThesisPurpose
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThesisPurpose " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The thesis should clearly articulate the purpose of your paper (e.g., persuade, assess, describe, explain, etc.) (Turabian Chapter 5, 5.3 and 5.4, p. 50-51).")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Only the label identifies which remark was used. To tell remarks apart in the records, each
    ''' callback needs a distinct label string.
    ''' </summary>
    Public Sub Rationale(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Rationale
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Rationale " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Each thesis should have clearly developed rationale in the literature.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' TotalCounts serves as both count and next index. Its upper-bound role in ReDim and its index
    ''' role in the assignment and WriteLine must stay in step with the increment at the end.
    ''' </summary>
    Public Sub Location(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Location
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Location " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The thesis statement should be located very early in your paper.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Both the record text and the file line are read from CountsArray(TotalCounts). The slot is
    ''' filled before the comment is added, so the comment and typing steps do not affect what is
    ''' logged.
    ''' </summary>
    Public Sub ThesisMissing(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ThesisMissing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThesisMissing " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The thesis or thesis statement is missing.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' WriteLine ends each record with a line terminator. The file therefore holds one record per
    ''' line in click order, subject to the CountsValid gate.
    ''' </summary>
    Public Sub Unclear(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.Unclear
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Unclear " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The thesis needs to be clearer and more concise.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' ActiveDocument.Name is the file name without its folder. Two documents with the same name in
    ''' different folders produce records that cannot be told apart.
    ''' </summary>
    Public Sub ThesisSingleSentence(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ThesisSingleSentence
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThesisSingleSentence " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The thesis should be clearly stated in a single sentence.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The whole remark is typed in one TypeText call, so it becomes a single paragraph in the
    ''' comment regardless of its length.
    ''' </summary>
    Public Sub OperationallyDefineTerms(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.OperationallyDefineTerms
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OperationallyDefineTerms " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("If a thesis statement contains words or concepts that would be considered operational definitions, these definitions need to be explained as well.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The record format is the same for every callback. A reader of the file can split on the
    ''' first space to get the label, because no label contains a space.
    ''' </summary>
    Public Sub OrganizationLogically(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.OrganizationLogically
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OrganizationLogically " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Order the sections of your paper logically to help a reader understand the flow of your text.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The remark is two sentences in one string, typed in a single call after the comment is
    ''' created.
    ''' </summary>
    Public Sub IntroductoryParagraph(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.IntroductoryParagraph
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroductoryParagraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This section needs an introductory paragraph to help guide the reader. Introduce the key terms of this section to the reader.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The comment covers exactly the selected range. If the user has only an insertion point, the
    ''' comment is attached there instead.
    ''' </summary>
    Public Sub ClearHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ClearHeadings
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ClearHeadings " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use clear, concise, and compelling language for names of section headings.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' A long remark does not change the log, because only the label, time and document name are
    ''' stored.
    ''' </summary>
    Public Sub VisualConsistency(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.VisualConsistency
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "VisualConsistency " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Order the sections of your paper visually by using consistent font faces, font sizes, and font formatting (e.g., bold) to help readers easily notice the differences between section headings, subsection headings, etc.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The remark contains a typographic apostrophe that TypeText inserts unchanged. The file write
    ''' uses StreamWriter's default UTF-8 encoding, which matters only for non-ASCII characters in
    ''' the label or document name.
    ''' </summary>
    Public Sub LessisMore(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.LessisMore
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LessisMore " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Less is more. Excessive or flowery language can obscure an author’s arguments or help a reader lose interest.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Keeps the same order as the other callbacks: store the record, add the comment, type,
    ''' optionally write, then increment.
    ''' </summary>
    Public Sub TwoSubjects(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.TwoSubjects
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TwoSubjects " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("You are dealing with two different subjects/theses. Separate these into distinct sections or papers, each with a clearer focus.")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' A new remark can be added by copying this block, giving it a unique label and text, and
    ''' keeping the steps in the same order so the counter stays in step with the array.
    ''' </summary>
    Public Sub RestateThesis(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.RestateThesis
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RestateThesis " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") _
            & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Begin your conclusion by restating in more detail the central claim or thesis of your paper (Turabian Chapter 10, 10.2.1, p. 107).")
        If CountsValid Then
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts += 1
    End Sub
End Class
