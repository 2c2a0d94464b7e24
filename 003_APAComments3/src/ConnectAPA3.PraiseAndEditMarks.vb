' Each ribbon callback in this partial class puts a fixed praise or editing comment into the
' active Word document at the current selection and logs that it did so. Every handler runs the
' same steps in the same order. It grows the shared CountsArray by one slot, fills that slot with
' a log line made of a type tag, a UTC timestamp and the active document's name, and adds a Word
' comment on the selection whose text it then types. It appends the log line to FILE_NAME only
' when CountsValid is true, and it increments TotalCounts last. CountsArray, TotalCounts,
' CountsValid, FILE_NAME and applicationObject are class state that all these handlers share, and
' TotalCounts always serves as the index of the slot being filled.
Imports System.Runtime.InteropServices
Imports Extensibility
Imports Microsoft
Imports System.Security.AccessControl
Imports System.IO.IsolatedStorage
Imports System.IO
Imports Microsoft.Office.Core


Partial Public Class ConnectAPA3
    Implements IDTExtensibility2
    Implements IRibbonExtensibility


    ''' <summary>
    ''' This ribbon callback never reads its control argument, so it behaves the same whichever
    ''' control is bound to it. It logs the tag "Excellent" and inserts the visible text
    ''' "Excellent!".
    ''' </summary>
    Sub Excellent(ByVal control As Microsoft.Office.Core.IRibbonControl)   'Adds "Excellent" type comment
        ' Using TotalCounts as the upper bound makes the array exactly one slot longer than the
        ' number of earlier clicks while keeping the old entries. With TotalCounts at 0 it becomes
        ' CountsArray(0 To 0), and with TotalCounts at 3 it becomes (0 To 3), where slot 3 is the
        ' new one.
        ReDim Preserve CountsArray(0 To TotalCounts) 'Redimension CountsArray such that each comment is saved in a separate part of the array.
        ' UtcNow makes logged times UTC in 24-hour form, with dots between the date parts. The
        ' format string ends in a space and another space is concatenated, so two spaces come
        ' before the document name, as in "Excellent MM.dd.yyyy HH:mm:ss  Name.docx". With no open
        ' document, ActiveDocument fails here, before any comment is added.
        CountsArray(TotalCounts) = "Excellent" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        ' Cell structure of each comment...comment type followed by the date,the time, and the name of the active pocument
        With applicationObject.Selection
            ' The comment must be added before TypeText runs, because the typed text is what fills
            ' the new comment; reversing the two lines would type into the document body instead.
            .Comments.Add(.Range)  'Adds a comment of the following type at current selection range
            .TypeText("Excellent!") 'this is the literal text of the comment that is added to word document

            ' When CountsValid is false the entry still stays in CountsArray and TotalCounts still
            ' advances; only the write to the file is skipped.
            If CountsValid Then
                ' Passing True opens FILE_NAME for appending and creates it if it is missing, so
                ' each click adds one line after all earlier lines, including lines from earlier
                ' sessions.
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts)) ' write any APA comments in the file specified by FILE_NAME


                ' Closing after every write flushes the line and releases the file, so the next
                ' handler can open it again for appending.
                objWriter.Close() 'Close the file.
            End If

            ' The increment has to come last because the array assignment and WriteLine both read
            ' slot TotalCounts; moving it earlier would point them at a slot the ReDim has not
            ' created. If anything above throws, the count keeps its value and the next click
            ' reuses the same slot.
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This follows the same steps as Excellent, with the tag "GreatPoint" and the text "Great
    ''' point!". Only the tag, not the visible text, reaches CountsArray and the log file.
    ''' </summary>
    Sub GreatPoint(ByVal control As Microsoft.Office.Core.IRibbonControl)   'Adds "GreatPoint" type comment
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "GreatPoint" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name


        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Great point!")

            ' Each handler opens its own writer, so two handlers never share an open stream.
            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Sub Ilike(ByVal control As Microsoft.Office.Core.IRibbonControl)   'Adds "I--LIKE" type comment
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Ilike" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("I really like this!")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1

        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "GoodRationale" and inserts "Good line of thinking.".
    ''' </summary>
    Sub GoodRationale(ByVal control As Microsoft.Office.Core.IRibbonControl)   'Adds "GoodRationale" type of comment
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "GoodRationale" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Good line of thinking.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            ' As in every handler, this increment runs whether or not the file write happened, so
            ' the array length and TotalCounts stay equal.
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "NiceSentence" and inserts "Nice sentence.".
    ''' </summary>
    Sub NiceSentence(ByVal control As Microsoft.Office.Core.IRibbonControl)   'Adds "NiceSentence" type of comment
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "NiceSentence" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Nice sentence.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "ReallyGoodWord" and inserts "Really good word choice!".
    ''' </summary>
    Sub ReallyGoodWord(ByVal control As Microsoft.Office.Core.IRibbonControl)   'Adds "ReallyGoodWord" type of comment
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "ReallyGoodWord" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Really good word choice!")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub

    ''' <summary>
    ''' This logs the tag "Elaborate" and inserts "Elaborate on this a bit more.". The log line
    ''' follows the same format as every other handler, so the tag is the only part that tells
    ''' handlers apart.
    ''' </summary>
    Sub Elaborate(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' Adds "Elaborate on this a bit more." comment. Elaborate sub adds to the written comment stream.
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "Elaborate" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Elaborate on this a bit more.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditDelete" and inserts "Delete."; it adds only a comment and leaves the
    ''' selected text in place.
    ''' </summary>
    Sub EditDelete(ByVal control As Microsoft.Office.Core.IRibbonControl)  ' Writes "Delete." comment and adds to the comments stream.
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditDelete" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Delete.") ' Delete

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditAddSpace" and inserts "Add a space here."; the document text itself
    ''' is not changed.
    ''' </summary>
    Sub EditAddSpace(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' Adds space comment type
        ReDim Preserve CountsArray(0 To TotalCounts)  ' redimension the array such that each comment is saved in separate part of the array
        CountsArray(TotalCounts) = "EditAddSpace" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Add a space here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditRemoveextraspace", with its lowercase spelling kept, and inserts a
    ''' longer note that tells the writer to delete an unnecessary space.
    ''' </summary>
    Sub EditRemoveextraspace(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' remove extra space comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditRemoveextraspace" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("There is an unnecessary space here; delete it.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditPeriod" and inserts "Use a period here.". Repeated clicks on the same
    ''' spot each add a new comment and a new log line, because nothing checks for duplicates.
    ''' </summary>
    Sub EditPeriod(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' period comment type
        ReDim Preserve CountsArray(0 To TotalCounts)  ' We redimension to the count. This allows us to record each comment whether they are different or not.
        CountsArray(TotalCounts) = "EditPeriod" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a period here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditComma" and inserts "Use a comma here.".
    ''' </summary>
    Sub EditComma(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' EditComma comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditComma" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a comma here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditQuestionMark" and inserts "Use a question mark here.".
    ''' </summary>
    Sub EditQuestionMark(ByVal control As Microsoft.Office.Core.IRibbonControl)   'EditQuestionMark comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditQuestionMark" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a question mark here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' The logged tag keeps the spelling "EditExclmationMark" exactly as the method name has it,
    ''' while the inserted text spells "exclamation" in full.
    ''' </summary>
    Sub EditExclmationMark(ByVal control As Microsoft.Office.Core.IRibbonControl)   '  EditExclmationMark comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditExclmationMark" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use an exclamation mark here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditColon" and inserts "Use a colon here.".
    ''' </summary>
    Sub EditColon(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' EditColon comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditColon" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a colon here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditSemicolon" and inserts "Use a semicolon here.".
    ''' </summary>
    Sub EditSemicolon(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' EditSemicolon comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditSemicolon" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a semicolon here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1

        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditSingleQuote" and inserts "Use a single quotation mark here.".
    ''' </summary>
    Sub EditSingleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)   'EditSingleQuote comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditSingleQuote" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a single quotation mark here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditDoubleQuotation" and inserts "Use a double quotation mark here.".
    ''' </summary>
    Sub EditDoubleQuotation(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' EditDoubleQuotation comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditDoubleQuotation" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a double quotation mark here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditApostrophe" and inserts "Use an apostrophe here.".
    ''' </summary>
    Sub EditApostrophe(ByVal control As Microsoft.Office.Core.IRibbonControl)   'EditApostrophe comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditApostrophe" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use an apostrophe here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditParentheses" and inserts "Use parentheses here.".
    ''' </summary>
    Sub EditParentheses(ByVal control As Microsoft.Office.Core.IRibbonControl)   ' EditParentheses comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditParentheses" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use parentheses here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditBrackets" and inserts text that shows the bracket characters
    ''' themselves.
    ''' </summary>
    Sub EditBrackets(ByVal control As Microsoft.Office.Core.IRibbonControl)   'EditBrackets comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditBrackets" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The brackets inside the string literal are plain characters and need no escaping in
            ' VB.
            .TypeText("Use brackets [ ] here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditBraces" and inserts text that shows the brace characters themselves.
    ''' </summary>
    Sub EditBraces(ByVal control As Microsoft.Office.Core.IRibbonControl)   'EditBraces comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditBraces" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use braces { } here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            TotalCounts = TotalCounts + 1


        End With
    End Sub
    ''' <summary>
    ''' This logs the tag "EditHyphen" and inserts "Use a hyphen here.". It is the last handler to
    ''' follow the shared grow, log, comment, append and increment sequence.
    ''' </summary>
    Sub EditHyphen(ByVal control As Microsoft.Office.Core.IRibbonControl)  'EditHyphen comment type
        ReDim Preserve CountsArray(0 To TotalCounts)
        CountsArray(TotalCounts) = "EditHyphen" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        With applicationObject.Selection

            ' Selection here is whatever Word has selected when the button is clicked; if the
            ' selection spans several words, the comment covers the whole span.
            .Comments.Add(.Range)
            .TypeText("Use a hyphen here.")

            If CountsValid Then
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)
                objWriter.WriteLine(CountsArray(TotalCounts))
                objWriter.Close()
            End If
            ' After this runs, TotalCounts equals the number of comments added through these
            ' handlers in the session, one per successful click.
            TotalCounts = TotalCounts + 1

        End With
    End Sub

End Class
