' Ribbon button callbacks that each attach a Word comment to the current selection and record the
' click in a usage log. Every handler runs the same steps in the same order. It grows CountsArray
' so index TotalCounts exists, stores a line naming the handler with a UTC timestamp and the
' active document's name, adds a comment anchored on the selection, and types text into that
' comment. When CountsValid is set, it also appends the line to FILE_NAME, and finally it
' increments TotalCounts. The handlers share applicationObject, CountsArray, TotalCounts,
' CountsValid and FILE_NAME, and they differ only in the log label and in the text typed into the
' comment.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.IO.IsolatedStorage
Imports Microsoft.Office.Interop.Word

Partial Public Class ConnectAPA3

    'For tracking


    Public Sub Comment(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' ReDim Preserve sets the upper bound to TotalCounts, so the array has TotalCounts + 1
        ' slots and this write fills the new last one; with TotalCounts = 2, for example, indexes
        ' 0 to 2 exist and index 2 is filled. The format string ends in a space and another is
        ' appended, so two spaces separate the time from the document name. If Word has no open
        ' document, reading ActiveDocument raises an error here, before anything is inserted or
        ' counted.
        CountsArray(TotalCounts) = "Comment " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        With applicationObject
            ' Comments.Add anchors a new comment to the selection's range, which is a single point
            ' when nothing is highlighted. It also moves the insertion point into that comment,
            ' which is why the following TypeText writes into the comment rather than into the
            ' document body.
            .Selection.Comments.Add(.Selection.Range)
            ' Three spaces leave the comment otherwise blank, with the cursor after them, so the
            ' user types the feedback by hand; every other handler here types a fixed sentence
            ' instead.
            .Selection.TypeText("   ")

            'For tracking
            If CountsValid Then
                ' The line is persisted only when CountsValid is set. The True argument opens
                ' FILE_NAME for appending, creating it if needed, so earlier entries are kept and
                ' each click adds exactly one line.
                Dim Sw As New StreamWriter(FILE_NAME, True)
                ' WriteLine ends the entry with a newline, so the file holds one logged click per
                ' line in the same format as the array entry.
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            ' The counter advances whether or not the file was written, so CountsArray keeps every
            ' click of the session in memory. If opening or writing the file throws, the increment
            ' is skipped and the next handler overwrites this same slot.
            TotalCounts += 1
        End With

    End Sub

    Public Sub Capitalize(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The first word of the log line matches the method name, so the entries in FILE_NAME can
        ' be grouped and counted per ribbon button.
        CountsArray(TotalCounts) = "Capitalize " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The sentence says "this word", so it reads correctly only when the user has
            ' highlighted the word before clicking.
            .Selection.TypeText("Capitalize this word.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub DoNotCapitalize(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The label is recorded before the comment is added. A failure while inserting the comment
        ' therefore leaves a filled array slot that is neither written to the file nor counted,
        ' and the next click overwrites it.
        CountsArray(TotalCounts) = "DoNotCapitalize " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The sentence is the opposite of Capitalize; only the typed string and the log label
            ' distinguish the two handlers.
            .Selection.TypeText("Do not use capital letters in this instance.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub AllCaps(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The label written here is "AllCaps", which is the text to search the log for when
        ' counting uses of this button.
        CountsArray(TotalCounts) = "AllCaps " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The instruction is typed at the insertion point inside the new comment, so the whole
            ' sentence becomes the comment body.
            .Selection.TypeText("Capitalize all of these letters.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub LowerCase(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp uses UtcNow rather than local time, so entries written from machines in
        ' different time zones sort consistently in the log.
        CountsArray(TotalCounts) = "LowerCase " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The instruction does not change the case of any document text; the handler only
            ' annotates the selection.
            .Selection.TypeText("Use lower case letters.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub SentenceCase(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The trailing space inside the format string is part of the timestamp, so the log line
        ' keeps two spaces before the document name.
        CountsArray(TotalCounts) = "SentenceCase " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' This sentence is the longest so far. TypeText inserts it as a single run inside the
            ' comment, with no line breaks.
            .Selection.TypeText("Use sentence case capitalization convention for this phrase (i.e., capitalize the first word and any proper nouns).")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub TitleCase(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitleCase " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The text defines title case by example within the sentence itself, so the whole
            ' instruction lands as one comment.
            .Selection.TypeText("Use title case capitalization for this phrase (i.e. Capitalize the First Word and all Major Words in this Phrase).")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub ProperNounsTradeNames1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The trailing "1" is kept in both the method name and the log label, so log entries for
        ' this button read "ProperNounsTradeNames1".
        CountsArray(TotalCounts) = "ProperNounsTradeNames1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The sentence refers to proper nouns and trade names in general and does not depend
            ' on what the selection contains.
            .Selection.TypeText("Capitalization is required for major words in proper nouns and trade names.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub TitlesandHeadings1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' As in every handler, the document name is taken from ActiveDocument, the document the
        ' selection belongs to while the user is working in it.
        CountsArray(TotalCounts) = "TitlesandHeadings1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Capitalization is required in major words of titles and headings.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub LeftAlign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        ' The alignment handlers record their own labels, so each one is counted separately in the
        ' log.
        CountsArray(TotalCounts) = "LeftAlign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' Only a comment is added; the paragraph alignment is left as it is for the writer to
            ' change.
            .Selection.TypeText("Ensure that text is left-aligned.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Center(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Center " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' Center follows the same steps as LeftAlign, with its own label and a shorter
            ' instruction.
            .Selection.TypeText("Center this text.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub RightAlign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RightAlign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The selection anchors the comment, so the instruction applies to whatever text the
            ' user highlighted before clicking.
            .Selection.TypeText("Right-align this text.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Justify(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Justify " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The counter is advanced at the end of the With block, after the optional file write,
            ' which keeps the array index and the logged line in step.
            .Selection.TypeText("Apply full justification to this text.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub ClearFormatting1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ClearFormatting1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The instruction lists example kinds of formatting to remove; the handler itself
            ' removes none of them.
            .Selection.TypeText("Please remove all formatting (different font faces, sized, bold, etc.) from this text.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Bold1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Bold1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The short feedback words such as "Bold." rely on the comment's anchor to show which
            ' text is meant.
            .Selection.TypeText("Bold.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Italicize(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Italicize " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The label "Italicize" has no numeric suffix, unlike Bold1 and Underline1, so log
            ' queries must use the exact method name.
            .Selection.TypeText("Italicize.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Underline1(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Underline1 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The handler appends to the log only under CountsValid, but it still grows
            ' CountsArray by one slot per click either way.
            .Selection.TypeText("Underline.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub FontSizeBigger(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontSizeBigger " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The instruction explains why a size change is asked for, so the comment is useful
            ' without further text from the user.
            .Selection.TypeText("Increase the size of this selection to differentiate it from the surrounding text.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub FontSizeSmaller(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontSizeSmaller " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The text mirrors FontSizeBigger, and the two buttons are distinguished in the log
            ' only by their labels.
            .Selection.TypeText("Decrease the size of this selection to differentiate it from the surrounding text.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub FontFaceComplicated(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontFaceComplicated " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The text names a specific typeface as an example, so changing the recommended font
            ' means editing this string.
            .Selection.TypeText("This font is too complicated or fancy for use in an academic paper. Please select a more appropriate font, such as Times New Roman.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub FontFaceReRead(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontFaceReRead " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The text points the writer back to the assignment instructions rather than naming a
            ' font.
            .Selection.TypeText("Your font appears to be incorrect. Please re-read the assignment instructions to correct this error.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Nice(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Nice " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The positive feedback buttons use the same comment and tracking steps as the
            ' correction buttons, so praise is logged and counted too.
            .Selection.TypeText("Nice.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

    Public Sub Good(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'For tracking
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Good " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' As the last handler, Good leaves TotalCounts one past the highest filled index,
            ' which is where the next click from any handler will write.
            .Selection.TypeText("Good.")

            'For tracking
            If CountsValid Then
                Dim Sw As New StreamWriter(FILE_NAME, True)
                Sw.WriteLine(CountsArray(TotalCounts))
                Sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub

End Class
