' Ribbon button handlers that each attach a fixed feedback remark as a Word comment on the current
' selection and record the click. The remarks cover a dash, symbol, indentation, spacing, margin
' or pronoun problem. Every handler runs the same sequence on state shared across the class. It
' grows CountsArray by one slot at index TotalCounts and stores a line made of a tag, the current
' UTC time and the active document's name. It then adds the comment and types the remark into it,
' appends that same line to the FILE_NAME log when CountsValid is True, and only then advances
' TotalCounts. TotalCounts thus equals the number of handler runs that reached their end and is
' also the next free index.
Option Strict Off
Option Explicit On

Imports Extensibility
Imports Microsoft.Office.Core
Imports Office = Microsoft.Office.Core
Imports System.IO
Imports System.Runtime.InteropServices
Imports Word = Microsoft.Office.Interop.Word
Imports System.Windows.Forms

Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility

    ''' <summary>
    ''' Ribbon action handler whose control argument is never read, so any button wired here gets
    ''' the same behaviour. The ReDim Preserve below resizes CountsArray to TotalCounts + 1 slots
    ''' and keeps earlier entries. With TotalCounts = 0, the array gets one slot, index 0, which
    ''' this click fills.
    ''' </summary>
    Public Sub EditEnDash(ByVal control As IRibbonControl)
        'Edit En Dash
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is the tag, a space, the UTC time as month.day.year hours:minutes:seconds with
        ' a trailing space, another space and the document name, so time and name end up two
        ' spaces apart. Reading ActiveDocument needs an open document. If it throws, TotalCounts
        ' is not advanced and the next click reuses this slot.
        CountsArray(TotalCounts) = "EditEnDash " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The comment is created empty. Word then places the selection inside the new comment, so
        ' the TypeText that follows writes the remark into the comment body rather than over the
        ' selected document text.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use an en dash here.")
        ' The file line is written only when CountsValid is True, but the in-memory entry is kept
        ' either way. Opening with append True adds to the end of FILE_NAME, creating it if
        ' absent. Close flushes and releases the file before the next click opens it again.
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        ' Advancing last keeps TotalCounts equal to the next free index. If any earlier step
        ' throws, this is skipped and the partly used slot is overwritten on the next click.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Identical sequence to the en dash handler. Only the tag and the remark text differ, so a
    ''' change to the logging format has to be repeated in every handler of this class.
    ''' </summary>
    Public Sub EditEmDash(ByVal control As IRibbonControl)
        'Edit Em Dash
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditEmDash " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use an em dash here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        ' For example, entering with TotalCounts = 5 fills index 5 of a six-slot array and leaves
        ' TotalCounts at 6.
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The tag literal carries the 2 suffix of the method name. It is a plain string, so renaming
    ''' the method does not change what appears in the log.
    ''' </summary>
    Public Sub EditAmpersand2(ByVal control As IRibbonControl)
        'Edit Ampersand
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAmpersand2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use an ampersand here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Same add-comment-then-type order. Reversing the two calls would type the remark into the
    ''' document at the selection instead of into a comment.
    ''' </summary>
    Public Sub EditPercent2(ByVal control As IRibbonControl)
        'Edit Percent
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditPercent2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use the percent symbol here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' When the selection is only an insertion point, the comment is anchored at that point.
    ''' </summary>
    Public Sub EditSlash2(ByVal control As IRibbonControl)
        'Edit Slash
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditSlash2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use a slash here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The log line is built before the comment is added, so the document name recorded is the one
    ''' active at the moment of the click.
    ''' </summary>
    Public Sub EditBackslash2(ByVal control As IRibbonControl)
        'Edit Backslash
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditBackslash2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use a backslash here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Each click adds a new comment, even when an identical remark already sits on the same range.
    ''' Duplicates are neither detected nor merged.
    ''' </summary>
    Public Sub EditAtSymbol2(ByVal control As IRibbonControl)
        'Edit At Symbol
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAtSymbol2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use the at symbol here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The timestamp uses the HH pattern, so hours run 0 to 23 and need no AM/PM marker.
    ''' </summary>
    Public Sub EditDollarSign2(ByVal control As IRibbonControl)
        'Edit Dollar Sign
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditDollarSign2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use a dollar sign here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' A new StreamWriter is opened and closed per click. No file handle is held between clicks,
    ''' and the log can be read by other programs in the meantime.
    ''' </summary>
    Public Sub EditAsterisk2(ByVal control As IRibbonControl)
        'Edit Asterisk
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAsterisk2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use an asterisk here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The tag is followed by one space before the timestamp. Anything parsing the log can split
    ''' the tag off at the first space, because no tag here contains one.
    ''' </summary>
    Public Sub EditPound2(ByVal control As IRibbonControl)
        'Edit Pound
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditPound2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use the pound sign here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The remark says "angle brackets" in the plural, unlike the singular wording of the other
    ''' symbol remarks.
    ''' </summary>
    Public Sub EditAngleBracket2(ByVal control As IRibbonControl)
        'Edit Angle Bracket
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAngleBracket2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use angle brackets here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The remark text is fixed. The typed characters follow whatever text formatting is in effect
    ''' inside the comment.
    ''' </summary>
    Public Sub EditCaret2(ByVal control As IRibbonControl)
        'Edit Caret
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditCaret2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use a caret here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The indentation handlers only leave a remark. Neither the paragraph format nor the indent of
    ''' the selected text is changed.
    ''' </summary>
    Public Sub LineIndent(ByVal control As IRibbonControl)
        'Line Indent
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LineIndent " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Indent this line.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Writing the entry to the array and the file from the same element keeps both records word
    ''' for word identical.
    ''' </summary>
    Public Sub ParagraphIndent(ByVal control As IRibbonControl)
        'Paragraph Indent
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ParagraphIndent " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Indent this paragraph.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The tag is the method name without a suffix, as in the other indentation and spacing
    ''' handlers.
    ''' </summary>
    Public Sub QuoteIndent(ByVal control As IRibbonControl)
        'Quote Indent
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteIndent " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Indent this quote.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' No line spacing is applied to the selection. The remark asks the writer to make the change.
    ''' </summary>
    Public Sub SingleLineSpacing(ByVal control As IRibbonControl)
        'Single-Line Spacing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SingleLineSpacing " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This section of text should be single-spaced.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The CountsArray entry remains even if the later file write fails, and TotalCounts is then
    ''' not advanced.
    ''' </summary>
    Public Sub DoubleLineSpacing(ByVal control As IRibbonControl)
        'Double-Line Spacing
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DoubleLineSpacing " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This section of text should be double-spaced.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' Like every handler here, this handler returns nothing. The only effects are the new comment,
    ''' the array entry, the optional log line and the counter.
    ''' </summary>
    Public Sub InsertLine(ByVal control As IRibbonControl)
        'Insert Line
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InsertLine " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Insert a line here.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The tag keeps the mixed-case spelling of the method name exactly as written, so a search of
    ''' the log for it must match that case unless it ignores case.
    ''' </summary>
    Public Sub Removeextraline(ByVal control As IRibbonControl)
        'Remove extra line
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Removeextraline " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("There is an unnecessary line here; delete it.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' This remark is longer and points the reader back to the assignment instructions instead of
    ''' naming a specific correction.
    ''' </summary>
    Public Sub IncorrectMargins(ByVal control As IRibbonControl)
        'Incorrect Margins
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IncorrectMargins " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Your margins appear to be incorrect. Please re-read the assignment instructions to correct this error.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The tag differs from the remark subject. It logs as ReReadSpacing while the remark concerns
    ''' line spacing in general.
    ''' </summary>
    Public Sub ReReadSpacing(ByVal control As IRibbonControl)
        'Line Spacing Reread
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ReReadSpacing " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Your line spacing appears to be incorrect. Please re-read the assignment instructions to correct this error.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' The whole multi-sentence remark is typed in one TypeText call, so it becomes a single
    ''' comment rather than several.
    ''' </summary>
    Public Sub PronounAmbiguity(ByVal control As IRibbonControl)
        'Pronoun Ambiguity
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PronounAmbiguity " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Do not use pronouns referring to the previous sentence, thought, or idea. Ambiguity in the use of voice and the use of vague comparisons should be avoided because it creates confusion within the paper.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

    ''' <summary>
    ''' This is the last handler in the class. Its entry follows the same tag, time and document
    ''' name layout, so the log stays uniform across all handlers.
    ''' </summary>
    Public Sub PronounAgreement(ByVal control As IRibbonControl)
        'Pronoun Agreement
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PronounAgreement " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Pronouns are used to replace nouns and should agree with all other words in the sentence both in number and in gender.")
        If CountsValid = True Then
            Dim writer As New System.IO.StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts += 1
    End Sub

End Class
