' Ribbon button handlers that each attach a fixed feedback comment to the current Word selection
' and log the click. Every handler runs the same sequence. It grows the shared CountsArray so that
' index TotalCounts exists, and stores a label with a UTC timestamp and the active document's name
' in that slot. It then adds an empty comment on the selection and types the message into it. If
' CountsValid is True it appends the same entry to FILE_NAME, and finally it advances TotalCounts.
' All handlers share that counter, array and flag with the rest of the partial class, and they
' need applicationObject to hold the running Word application before any button is clicked.
Imports Extensibility
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Resources
Imports System.IO
Imports System.Runtime.CompilerServices

Partial Public Class ConnectMLA37
    Implements IDTExtensibility2
    Implements IRibbonExtensibility

#Region "MLA Comments Buttons"

#Region "Punctuation"

    'Replace Hyphen with en dash
    Sub EditEnDash(ByVal control As IRibbonControl)

        ' ReDim Preserve keeps the earlier entries and sets the upper bound to TotalCounts, so the
        ' slot written next always exists. With TotalCounts at 3, the array holds indices 0
        ' through 3, this click fills index 3, and the counter becomes 4 at the end of the
        ' handler.
        ReDim Preserve CountsArray(TotalCounts)
        ' The format string ends with a space and another " " follows, so two spaces separate the
        ' seconds from the document name. The time is UTC on a 24-hour clock with the month first.
        ' ActiveDocument is read before the comment is added, so if no document is open the
        ' handler fails before the document changes.
        CountsArray(TotalCounts) = "EditEnDash " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

         'you want to add a comment for the replacement of a hyphen 
        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        ' Both objects come from the current selection, so the comment is anchored to whatever the
        ' user had highlighted when clicking the button.
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        ' Add is called without text, and the following TypeText relies on the selection having
        ' moved into the new comment. Swapping these two lines would type the message into the
        ' body text instead.
        comments_obj.Add(rng_obj)
        ' The hyphen itself is not changed; the handler only leaves this message for the writer to
        ' act on.
        applicationObject.Selection.TypeText("Use an en dash here.")

        ' When CountsValid is False, the entry still lands in CountsArray and the counter still
        ' advances; only the file write is skipped.
        If CountsValid = True Then
            ' The True argument opens FILE_NAME for appending and creates it if it is absent, so
            ' each click adds one line after the earlier ones rather than replacing the file.
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        ' The counter advances only after the write, because the assignment and the write both use
        ' TotalCounts as the index of the current entry. Moving this line up would point the write
        ' one past the array's last index.
        TotalCounts = TotalCounts + 1

    End Sub

    'Replace Hyphen with em dash
    Sub EditEmDash(ByVal control As IRibbonControl)

        ' The leading label is the method's own name followed by a space, and it is the only part
        ' of a log line that tells which button was clicked.
        ReDim Preserve CountsArray(TotalCounts)
        ' If reading the document name throws here, the array has already grown but TotalCounts
        ' has not moved. The next click then redims to the same bound and overwrites this slot.
        CountsArray(TotalCounts) = "EditEmDash " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use an em dash here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    'Replace "and" with ampersand
    Sub EditAmpersand2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAmpersand2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        ' If Word refuses to add the comment, the exception leaves this click's entry in the
        ' array, unwritten and uncounted, and the next click overwrites it.
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use an ampersand here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as EditEnDash with its own label and message. As a ribbon callback it receives
    ''' the clicked control, which the body never reads.
    ''' </summary>
    Sub EditPercent2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditPercent2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use the percent symbol here.")

        If CountsValid = True Then
            ' A failure while opening or writing the file stops the handler after the comment is
            ' already in place. The document then shows the comment while TotalCounts stays put,
            ' so the next click reuses this slot.
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The selection is not checked for emptiness; the comment is anchored to the selection range
    ''' as it stands.
    ''' </summary>
    Sub EditSlash2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditSlash2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use a slash here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditBackslash2(ByVal control As IRibbonControl)

        ' ReDim Preserve copies the existing elements into a new array each time, so the cost of a
        ' click grows with the number of entries already held.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditBackslash2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use a backslash here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditAtSymbol2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAtSymbol2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' The message is typed exactly as written, so editing this string changes every future
        ' comment from this button. The log line records only the label, not the message.
        applicationObject.Selection.TypeText("Use the at symbol here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditDollarSign2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditDollarSign2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use a dollar sign here.")

        If CountsValid = True Then
            ' Each click opens and closes its own writer, so the entry is on disk as soon as the
            ' handler returns rather than waiting for a later flush.
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditAsterisk2(ByVal control As IRibbonControl)

        ' The array entry and the file line are the same string, so for clicks made while
        ' CountsValid is True the in-memory record and the file match line for line.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAsterisk2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use an asterisk here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditPound2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' With month-first dates, a plain text sort of the log groups entries by month before
        ' year.
        CountsArray(TotalCounts) = "EditPound2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use the pound sign here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditAngleBracket2(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAngleBracket2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use angle brackets here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        ' All handlers share the one counter, so TotalCounts equals the number of clicks, across
        ' every button here, that reached this line.
        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditCaret2(ByVal control As IRibbonControl)

        ' The label is literal text, so renaming this method does not change it; keeping log
        ' labels in step with method names means editing this string as well.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditCaret2 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Use a caret here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

#End Region

#Region "Spacing"

    ''' <summary>
    ''' Spacing handlers take the same steps as the punctuation ones; only the label and the message
    ''' differ.
    ''' </summary>
    Sub LineIndent(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LineIndent " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' No indentation is applied; the paragraph formatting of the selection is left exactly as
        ' it was.
        applicationObject.Selection.TypeText("Indent this line.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub ParagraphIndent(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        ' The label written here is ParagraphIndent, which tells these entries apart from the
        ' LineIndent and QuoteIndent entries in the same log.
        CountsArray(TotalCounts) = "ParagraphIndent " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        applicationObject.Selection.TypeText("Indent this paragraph.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub QuoteIndent(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteIndent " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' Only a comment is added; the quoted text is neither moved nor reformatted.
        applicationObject.Selection.TypeText("Indent this quote.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub SingleLineSpacing(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SingleLineSpacing " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' The line spacing of the selection is not read or changed; the message is added whatever
        ' the current spacing is.
        applicationObject.Selection.TypeText("This section of text should be single-spaced.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub DoubleLineSpacing(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DoubleLineSpacing " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' This is the same as SingleLineSpacing except for the label and message, so a click on
        ' either button adds one comment and one log entry.
        applicationObject.Selection.TypeText("This section of text should be double-spaced.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub InsertLine(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InsertLine " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' No line is inserted; the comment only marks where the writer should add one.
        applicationObject.Selection.TypeText("Insert a line here.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The label keeps the method name's exact casing, Removeextraline, so log lines from this
    ''' button carry that spelling.
    ''' </summary>
    Sub Removeextraline(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Removeextraline " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' The extra line is not deleted; the text stays as it is and only the comment is added.
        applicationObject.Selection.TypeText("There is an unnecessary line here; delete it.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub IncorrectMargins(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IncorrectMargins " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' Margins are a page setting, yet the comment is still anchored to the selection, so where
        ' it appears depends only on what was highlighted.
        applicationObject.Selection.TypeText("Your margins appear to be incorrect. Please re-read the assignment instructions to correct this error.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub ReReadSpacing(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ReReadSpacing " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' The message is one string passed to a single TypeText call, so the comment receives it
        ' as one unbroken paragraph.
        applicationObject.Selection.TypeText("Your line spacing appears to be incorrect. Please re-read the assignment instructions to correct this error.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

#End Region

#End Region

#Region "Standard Editing Fixes"

    Sub PronounAmbiguity(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PronounAmbiguity " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' Even a long message goes in through one TypeText call, and the log entry for it is as
        ' short as for any other button.
        applicationObject.Selection.TypeText("Do not use pronouns referring to the previous sentence, thought, or idea. Ambiguity in the use of voice and the use of vague comparisons should be avoided because it creates confusion within the paper.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    Sub PronounAgreement(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PronounAgreement " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name

        Dim comments_obj As Word.Comments
        Dim rng_obj As Word.Range
        comments_obj = applicationObject.Selection.Comments
        rng_obj = applicationObject.Selection.Range
        comments_obj.Add(rng_obj)
        ' As elsewhere, the comment goes on the selected range, so the writer sees the pronoun
        ' rule next to the words that were highlighted.
        applicationObject.Selection.TypeText("Pronouns are used to replace nouns and should agree with all other words in the sentence both in number and in gender.")

        If CountsValid = True Then
            Dim SW As StreamWriter = New StreamWriter(FILE_NAME, True)
            SW.WriteLine(CountsArray(TotalCounts))
            SW.Close()
        End If

        ' After this handler, as after every one, TotalCounts is one past the index just used,
        ' ready for the next ReDim Preserve.
        TotalCounts = TotalCounts + 1

    End Sub

#End Region

End Class
