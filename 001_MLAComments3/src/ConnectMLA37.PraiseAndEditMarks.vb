' Ribbon callbacks that each attach a fixed praise or editing note as a Word comment on the
' current selection and keep a log of each use. Each handler grows the shared CountsArray by one
' slot at index TotalCounts and stores a line made of the handler's tag, a UTC timestamp and the
' active document's name. It then adds an empty comment on the selection, types its fixed text,
' and appends the same line to the file at FILE_NAME when CountsValid is True. TotalCounts is
' advanced only at the very end, so it both counts finished uses and names the next free slot.
' Every handler repeats this same order, so a change to the log format or the file handling has to
' be made in each one.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word



Imports Microsoft.Office.Core
Imports Microsoft.Win32

Imports System.Drawing ' Access color

Imports System.Windows.Forms
Imports System.IO

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2 ' Required in order to access extensibility features
    Implements Microsoft.Office.Core.IRibbonExtensibility ' Required in order to access the Ribbon user interface. This happens in GetCustomUI() below.

    ' -------------- Ribbon buttons Shortcut Comments -------------
    Public Sub Excellent(ByVal control As IRibbonControl)
        ' ReDim Preserve with upper bound TotalCounts yields TotalCounts + 1 slots and keeps
        ' earlier entries. With TotalCounts at 0 the array gets its first slot, 0. At 3 it holds
        ' slots 0 through 3, and slot 3 is the new one.
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp is UTC, written as month.day.year followed by 24-hour
        ' hours:minutes:seconds. The format string ends in a space and another " " is added after
        ' it, so two spaces come before the document name. If no document is open, reading
        ' ActiveDocument throws after the array has already grown, and the empty slot is reused by
        ' the next call.
        CountsArray(TotalCounts) = "Excellent " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' No Text argument is passed, so the comment starts empty and its wording comes from the
        ' TypeText call that follows. The two calls must stay in this order.
        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The text goes wherever Word leaves the selection once the comment has been added.
        applicationObject.Selection.TypeText("Excellent!")

        ' When CountsValid is False the entry stays only in CountsArray. No code here writes it to
        ' the file later, even if CountsValid turns True.
        If CountsValid = True Then
            Dim writer As StreamWriter
            ' Passing True opens the file for appending and creates it if it is absent, so each
            ' use adds one line after the existing ones.
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            ' Closing flushes the line to disk and releases the file before the next press opens
            ' it again.
            writer.Close()
        End If
        ' This runs last, so if any earlier step throws, TotalCounts does not move and the next
        ' press overwrites the same slot. For example, a failure at slot 4 leaves TotalCounts at
        ' 4.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The IRibbonControl argument is never read, so this handler behaves the same for any ribbon
    ''' control bound to it.
    ''' </summary>
    Public Sub GreatPoint(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The tag "GreatPoint" is what identifies this button in the log. The typed phrase is not
        ' logged.
        CountsArray(TotalCounts) = "GreatPoint " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Great point!")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub Ilike(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Ilike " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("I really like this!")

        ' The same append-and-close sequence as the other handlers. Opening a new writer for each
        ' press keeps no file handle open between presses.
        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The tag "GoodRationale" and the typed text "Good line of thinking." are set independently of
    ''' each other.
    ''' </summary>
    Public Sub GoodRationale(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodRationale " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Good line of thinking.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub NiceSentence(ByVal control As IRibbonControl)
        ' Index TotalCounts is always one past the last filled slot, so growing to it and then
        ' writing to it keeps the array dense with no gaps.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NiceSentence " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Nice sentence.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence as the other handlers. Only the tag on the line below and the text typed after
    ''' the comment differ.
    ''' </summary>
    Public Sub ReallyGoodWord(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ReallyGoodWord " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Really good word choice!")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' This note asks for more detail rather than praising. It is logged in the same file and array
    ''' as the praise buttons, told apart only by its tag.
    ''' </summary>
    Public Sub Elaborate(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Elaborate " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Elaborate on this a bit more.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Only a comment is added; the selected text is not deleted. Removing the text is left to the
    ''' writer.
    ''' </summary>
    Public Sub EditDelete(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditDelete " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Delete.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The comment is anchored to the selection range. With a collapsed selection it marks the
    ''' insertion point where the space belongs.
    ''' </summary>
    Public Sub EditAddSpace(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAddSpace " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Add a space here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The logged tag keeps the method's casing, "EditRemoveextraspace", which any log reader must
    ''' match exactly.
    ''' </summary>
    Public Sub EditRemoveextraspace(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditRemoveextraspace " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("There is an unnecessary space here; delete it.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The punctuation notes from here down share the same logging and comment steps. Each one
    ''' differs only in its tag and its typed text.
    ''' </summary>
    Public Sub EditPeriod(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditPeriod " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use a period here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditComma(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditComma " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The comma note is typed as literal text, and no punctuation is inserted into the
        ' document itself.
        applicationObject.Selection.TypeText("Use a comma here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditQuestionMark(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditQuestionMark " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The log line is built before the comment is added, so the document name recorded is the
        ' one active when the button was pressed.
        applicationObject.Selection.TypeText("Use a question mark here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The tag is written exactly as "EditExclmationMark", so log readers must look for that
    ''' spelling.
    ''' </summary>
    Public Sub EditExclmationMark(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditExclmationMark " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use an exclamation mark here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditColon(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditColon " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' Appending uses FILE_NAME as it stands at the moment of the press, so changing it between
        ' presses splits the log across files.
        applicationObject.Selection.TypeText("Use a colon here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditSemicolon(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditSemicolon " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The StreamWriter uses its default encoding, and WriteLine ends each entry with the
        ' platform newline.
        applicationObject.Selection.TypeText("Use a semicolon here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditSingleQuote(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditSingleQuote " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The brackets and quotes named in these notes appear only inside the comment text. They
        ' are never written to the log line.
        applicationObject.Selection.TypeText("Use a single quotation mark here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditDoubleQuotation(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditDoubleQuotation " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' Typing happens after Comments.Add returns. If Add throws, no text is typed and nothing
        ' is logged to the file.
        applicationObject.Selection.TypeText("Use a double quotation mark here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditApostrophe(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditApostrophe " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The array entry is kept in memory even when file logging is off, so CountsArray holds
        ' every use made during the session.
        applicationObject.Selection.TypeText("Use an apostrophe here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditParentheses(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditParentheses " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The text is typed exactly as shown; it is not checked against any existing comment on
        ' the same range, so repeated presses add duplicate comments.
        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use parentheses here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditBrackets(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditBrackets " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The brackets in the string are literal characters typed into the comment.
        applicationObject.Selection.TypeText("Use brackets [ ] here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub EditBraces(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditBraces " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        ' The braces are literal text here as well. Nothing in the string is treated as a format
        ' placeholder.
        applicationObject.Selection.TypeText("Use braces { } here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The last handler follows the same order: grow the array, build the entry, add and fill the
    ''' comment, optionally append the line to the file, then advance TotalCounts.
    ''' </summary>
    Public Sub EditHyphen(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditHyphen " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(Range:=applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use a hyphen here.")

        If CountsValid = True Then
            Dim writer As StreamWriter
            writer = New StreamWriter(FILE_NAME, True)
            writer.WriteLine(CountsArray(TotalCounts))
            writer.Close()
        End If
        ' After this step the next press of any handler, whichever button it is, writes to the
        ' following slot.
        TotalCounts = TotalCounts + 1
    End Sub

End Class
