' Word COM add-in that supplies a ribbon whose buttons each attach a Word comment with a fixed
' feedback message to the current selection and log the press to a text file. OnConnection stores
' the host Word application, and GetCustomUI returns the ribbon markup from resources; Office then
' calls the button Subs by name. Every button Sub runs the same steps in the same order: grow
' CountsArray, build a record of the button name, UTC time and active document name, add the
' comment, type the message, append the record to the log if the data folder existed, then advance
' TotalCounts. CountsArray and TotalCounts are shared by all buttons, so presses of any button
' form one numbered sequence for the session.
Imports System
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.IO

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility
    ''' <summary>
    ''' Set in OnConnection; every button Sub reads ActiveDocument and Selection through it, so it
    ''' must be assigned before any ribbon button can work.
    ''' </summary>
    Private applicationObject As Word.Application
    ''' <summary>
    ''' One log record per button press this session, in press order; the record for a press sits at
    ''' the index TotalCounts held when that press began.
    ''' </summary>
    Private CountsArray() As String
    ''' <summary>
    ''' Count of records built so far and also the index of the next free slot in CountsArray; an
    ''' Integer field starts at 0, so the first press fills index 0.
    ''' </summary>
    Private TotalCounts As Integer
    ''' <summary>
    ''' Log file that each press appends one line to; StreamWriter creates it on the first write if
    ''' it does not exist yet.
    ''' </summary>
    Private FILE_NAME As String = "C:\ProgramData\Microsoft\OFFICE\DATA\gradeassiststats.txt"
    ''' <summary>
    ''' Evaluated once when the add-in object is created, so a folder created later does not turn
    ''' logging on for this instance, and all button Subs consult this one flag.
    ''' </summary>
    Private CountsValid As Boolean = Directory.Exists("C:\ProgramData\Microsoft\OFFICE\DATA")

    ''' <summary>
    ''' CType requires the host object to be a Word.Application and throws otherwise; the mode,
    ''' instance and custom arguments are ignored.
    ''' </summary>
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        applicationObject = CType(application, Word.Application)
    End Sub

    ''' <summary>
    ''' This and the following empty handlers exist only because IDTExtensibility2 requires all five
    ''' members.
    ''' </summary>
    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
    End Sub

    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
    End Sub

    ''' <summary>
    ''' The same markup is returned for every RibbonID; the callback names in that markup must match
    ''' the Sub names below, since Office binds them by name.
    ''' </summary>
    Public Function GetCustomUI(ByVal RibbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
        Return My.Resources.Ribbon
    End Function

#Region "RibbonGeneration"
#Region "Tab1"
    ''' <summary>
    ''' The only button whose comment text is blank (three spaces), leaving a nearly empty comment
    ''' to be written by hand.
    ''' </summary>
    Sub Comment(ByVal control As IRibbonControl)
        ' ReDim with upper bound TotalCounts gives TotalCounts + 1 slots; for example on the third
        ' press TotalCounts is 2, the array becomes indexes 0 to 2, and Preserve keeps the two
        ' earlier records.
        ReDim Preserve CountsArray(TotalCounts)
        ' The record is built before the comment is added: tag, space, then the UTC time in
        ' 24-hour form (MM is month, mm is minutes); the format string ends with a space and
        ' another is appended, so two spaces separate the time from the document name.
        CountsArray(TotalCounts) = "Comment " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        ' The comment is anchored to the selection's range; with a bare insertion point it is
        ' anchored at the caret, and adding it moves the selection into the new comment.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        ' TypeText therefore writes into the comment body rather than into the document text.
        applicationObject.Selection.TypeText("   ")
        ' Skipped entirely when the folder was missing at startup; the record still stays in
        ' CountsArray.
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            ' True opens in append mode, so earlier lines are kept; opening and closing on each
            ' press writes the line out immediately and leaves the file unheld between presses.
            file = New System.IO.StreamWriter(FILE_NAME, True)
            ' Writes the record just stored at index TotalCounts, which has not yet been advanced.
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        ' Advanced last so the index above still names this press; if an earlier step throws, the
        ' counter stays put and the next press reuses and overwrites the same slot.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence as the button above; only the log tag and the typed message differ, and the
    ''' tag repeats the Sub name so each log line can be traced to its button.
    ''' </summary>
    Sub Capitalize(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Capitalize " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalize this word.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Shares CountsArray and TotalCounts with every other button, so its record simply takes the
    ''' next index in the common sequence.
    ''' </summary>
    Sub DoNotCapitalize(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DoNotCapitalize " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Do not use capital letters in this instance.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Traced example: after one Comment press and one Capitalize press, TotalCounts is 2, so this
    ''' press resizes to upper bound 2, fills slot 2, logs it, and leaves TotalCounts at 3.
    ''' </summary>
    Sub AllCaps(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AllCaps " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalize all of these letters.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Only adds guidance; the case of the selected text itself is not changed.
    ''' </summary>
    Sub LowerCase(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LowerCase " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use lower case letters.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The parentheses and punctuation in the message are typed literally by TypeText and need no
    ''' escaping.
    ''' </summary>
    Sub SentenceCase(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SentenceCase " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use sentence case capitalization for this phrase (i.e., capitalize the first word and any proper nouns).")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The mixed capitals inside the message are part of the typed text and appear in the comment
    ''' exactly as written.
    ''' </summary>
    Sub TitleCase(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitleCase " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Use title case capitalization for this phrase (i.e., Capitalize the First Word and all Major Words in this Phrase).")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The trailing 1 is part of both the Sub name and the log tag, so log lines carry it too.
    ''' </summary>
    Sub ProperNounsTradeNames1(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ProperNounsTradeNames1 " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalization is required for major words in proper nouns and trade names.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence; its tag keeps the lowercase "and" exactly as in the Sub name.
    ''' </summary>
    Sub TitlesandHeadings1(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitlesandHeadings1 " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Capitalization is required in major words of titles and headings.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Inserts a comment only; the paragraph alignment of the selected text is left as it is, as
    ''' with the other alignment buttons below.
    ''' </summary>
    Sub LeftAlign(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "LeftAlign " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Ensure that text is left-aligned.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Logs under the tag Center; the message and tag are the only values that differ from the
    ''' neighbouring alignment buttons.
    ''' </summary>
    Sub Center(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Center " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Center this text.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence, with its own tag and message.
    ''' </summary>
    Sub RightAlign(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RightAlign " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Right-align this text.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence; the selected text is not justified by this code.
    ''' </summary>
    Sub Justify(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Justify " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Apply full justification to this text.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Only describes the change in a comment; no formatting is removed from the selection.
    ''' </summary>
    Sub ClearFormatting1(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ClearFormatting1 " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Please remove all formatting (different font faces, sized, bold, etc.) from this text.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Tag Bold1 keeps the numeric suffix; the message is a single word, and the selection's font
    ''' is not altered.
    ''' </summary>
    Sub Bold1(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Bold1 " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Bold.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence with tag Italicize; the selection's formatting is unchanged.
    ''' </summary>
    Sub Italicize(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Italicize " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Italicize.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Tag Underline1 includes the suffix, matching the Sub name.
    ''' </summary>
    Sub Underline1(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Underline1 " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Underline.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Only the message and tag differ from the smaller-size button that follows; the font size is
    ''' not changed.
    ''' </summary>
    Sub FontSizeBigger(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontSizeBigger " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Increase the size of this selection to differentiate it from the surrounding text.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence; the log tag distinguishes it from the larger-size button.
    ''' </summary>
    Sub FontSizeSmaller(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontSizeSmaller " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Decrease the size of this selection to differentiate it from the surrounding text.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Its message names a suggested font as text; no font is applied to the selection.
    ''' </summary>
    Sub FontFaceComplicated(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontFaceComplicated " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("This font is too complicated or fancy for use in an academic paper. Please select a more appropriate font, such as Times New Roman.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same sequence; the message points the reader back to the assignment rather than naming a
    ''' font.
    ''' </summary>
    Sub FontFaceReRead(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontFaceReRead " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Your font appears to be incorrect. Please re-read the assignment instructions to correct this error.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Praise buttons follow the same logging path, so the log records positive remarks alongside
    ''' corrections.
    ''' </summary>
    Sub Nice(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Nice " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Nice.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Last button; a new button added after it would need the full sequence, including the counter
    ''' step, or its next press would overwrite the same CountsArray slot.
    ''' </summary>
    Sub Good(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Good " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Good.")
        If (CountsValid = True) Then
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(FILE_NAME, True)
            file.WriteLine(CountsArray(TotalCounts))
            file.Close()
        End If
        ' After this step TotalCounts equals the number of presses made this session across all
        ' buttons.
        TotalCounts = TotalCounts + 1
    End Sub

#End Region

#End Region


End Class
