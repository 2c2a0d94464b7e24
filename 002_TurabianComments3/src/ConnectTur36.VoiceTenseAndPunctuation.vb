' Ribbon button handlers for a Word add-in. Each handler places one fixed style note on the
' current selection as a comment and records the click. Every handler runs the same three steps in
' the same order. First it grows the shared CountsArray by one slot and fills that slot with a
' label, a UTC timestamp and the active document's name. Next it adds a Word comment over the
' selection and types the note into it. Last, when CountsValid is true, it appends the same entry
' as one line to the file named by FILE_NAME. TotalCounts is the shared cursor: it names the slot
' being filled and advances only at the end, so after each completed call the array holds indices
' 0 to TotalCounts - 1.
Option Strict Off
Option Explicit On

Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments

    ''' <summary>
    ''' Ribbon callback for the second-person note. The note is chosen by which handler runs, not by
    ''' inspecting the control argument.
    ''' </summary>
    Sub SecondPerson(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.SecondPerson
        ' ReDim Preserve reallocates with upper bound TotalCounts and copies the earlier entries.
        ' With TotalCounts = 3, the array grows from indices 0..2 to 0..3, and slot 3 is ready to
        ' fill. Without Preserve, every earlier entry would be cleared.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built before the comment is inserted, so it names the document being
        ' annotated. The format string has its own trailing space and a further " " is appended,
        ' so two spaces separate the stamp from the document name. If no document is open,
        ' ActiveDocument raises an error here. The new slot then stays empty and TotalCounts is
        ' unchanged, so the next click reuses that slot.
        CountsArray(TotalCounts) = "SecondPerson " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        ' Both calls below go through the one applicationObject reference.
        With applicationObject
            ' Adds a comment with no text, anchored to the selected range. The TypeText that
            ' follows relies on the selection having moved into this new comment, so the note
            ' lands there and not in the body text.
            .Selection.Comments.Add(.Selection.Range)
            ' The note is a fixed literal. Changing its wording changes only what readers see, not
            ' the label that gets logged.
            .Selection.TypeText("Avoid using second person in formal writing.")
        End With
        ' CountsValid gates only the copy on disk. The in-memory entry and the counter advance
        ' either way, so TotalCounts counts every click even when file logging is off.
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            ' Passing True opens FILE_NAME for appending and creates it if it is absent. Earlier
            ' lines are kept, and each click adds one line at the end.
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            ' WriteLine adds a newline after the entry, so the file holds one entry per line in
            ' click order.
            FILE.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the buffered line and releases the handle, so the next click can open
            ' the same file again. A writer is opened and closed per click rather than held open.
            FILE.Close()
        End If
        ' Advancing last keeps TotalCounts equal to the number of filled slots, which the next
        ' ReDim relies on. With TotalCounts now 4, the next click grows the array to 0..4 and
        ' writes slot 4.
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Same record, comment and log sequence as SecondPerson; only the label and the note differ.
    ''' Any change to the shared steps has to be repeated in every handler of this class.
    ''' </summary>
    Sub ThirdPerson(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ThirdPerson
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThirdPerson " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Do not refer to yourself in the third person.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The logged label is a literal copied from the method name. Renaming the method does not
    ''' change what gets logged unless this literal is edited too.
    ''' </summary>
    Sub EditorialWe(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.EditorialWe
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditorialWe " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Use 'we' only when referring to yourself and your coauthors.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' ActiveVoice and PassiveVoice give opposite advice for different sentences. The label is the
    ''' only thing that tells their log lines apart.
    ''' </summary>
    Sub ActiveVoice(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.ActiveVoice
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ActiveVoice " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Use verbs in the active rather than passive voice.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PassiveVoice(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PassiveVoice
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PassiveVoice " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' This note endorses the passive construction for the selected sentence, so it can sit
            ' in the same document as ActiveVoice notes placed elsewhere.
            .Selection.TypeText("In this instance, use passive voice to draw attention to the object of the sentence.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The three single-tense handlers differ only in the tense named in the note and in the label.
    ''' That lets the log show which tense was requested at each spot.
    ''' </summary>
    Sub UsePastTense(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.UsePastTense
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UsePastTense " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Use past tense.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub UsePresentTense(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.UsePresentTense
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UsePresentTense " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Use present tense.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub UseFutureTense(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.UseFutureTense
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UseFutureTense " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Use future tense.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Used when a passage mixes tenses rather than needing one particular tense. Its label stays
    ''' distinct from the three single-tense labels.
    ''' </summary>
    Sub UseConsistentTense(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.UseConsistentTense
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UseConsistentTense " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Use consistent verb tense throughout this passage.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' First of the punctuation handlers. Their labels all start with Punct, so their log lines can
    ''' be grouped by that prefix.
    ''' </summary>
    Sub PunctPeriods(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctPeriods
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctPeriods " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The note is joined from several literals with & and line continuations into one
            ' string. It is typed as a single paragraph with no line breaks, so each piece has to
            ' carry its own space at the joins.
            .Selection.TypeText("Periods ( . ) are most frequently used to end declarative sentences. They are also " & _
                                "used in many abbreviations (e.g., Ph.D., Dr., Mrs.) and when noting initials in a name, " & _
                                "such as D. B. Cooper.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctCommas(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctCommas
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctCommas " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' Each piece here except the last ends with a space before its closing quote. Dropping
            ' it would fuse words at the join; for example, "a" and "comma" would become "acomma".
            .Selection.TypeText("When presenting lists of three or more items, be sure to separate each item with a " & _
                                "comma (e.g., milk, bread, and butter). Commas may also be used to assist the reader " & _
                                "in making sense of long passages or compound sentences by indicating opportunities " & _
                                "for brief pauses.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The logged label is the literal PunctExclmationMark, spelled as the method and the interface
    ''' member are.
    ''' </summary>
    Sub PunctExclmationMark(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctExclmationMark
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctExclmationMark " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The first piece ends in a slash with no space, so it joins straight onto "outcry"
            ' and the typed note reads outburst/outcry.
            .Selection.TypeText("Use an exclamation point ( ! ) to convey emphasis of a particular point or an outburst/" & _
                                "outcry in dialogue, but use it sparingly to avoid undermining the strength of your text. " & _
                                "This mark should appear within quotes, brackets, and parentheses only when it is part " & _
                                "of the original text.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctColons(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctColons
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctColons " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' Two pieces joined into one sentence; the space before "emphasizes" sits at the start
            ' of the second line's text.
            .Selection.TypeText("Add a colon ( : ) after a key phrase/clause in order to add subsequent text that " & _
                                "emphasizes or elaborates upon the meaning of the key phrase/clause.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctSemicolons(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctSemicolons
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctSemicolons " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' A one-sentence note, so it is a single literal with no continuation.
            .Selection.TypeText("A semicolon ( ; ) should be used to separate independent clauses within a sentence.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctSingleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctSingleQuote
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctSingleQuote " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The mark shown in parentheses is a typographic left single quote, not the ASCII
            ' apostrophe. TypeText inserts it unchanged, so the source file's encoding has to keep
            ' that character intact.
            .Selection.TypeText("Single quotation marks ( ‘ ) can be used within double quotation marks to denote " & _
                                "text that was originally contained within double quotes in the original passage " & _
                                "or source material.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctDoubleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctDoubleQuote
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctDoubleQuote " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The mark shown is a double-prime character rather than an ASCII double quote. An
            ' ASCII double quote would have to be written doubled inside a VB string literal.
            .Selection.TypeText("Double quotation marks ( ″ ) are used at the beginning and ending of a (non-block) " & _
                                "direct quotation. They can also be used to convey the ironic or slang nature of a " & _
                                "word or phrase or to identify article or chapter titles within text.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctApostrophe(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctApostrophe
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctApostrophe " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The examples use the typographic apostrophe ’, while the parenthetical sample shows
            ' ‘. Both are typed into the comment exactly as written across the six joined pieces.
            .Selection.TypeText("An apostrophe ( ‘ ) can be used to indicate the possessive form of nouns and to " & _
                                "indicate the omission of letters in a contraction. To make a singular noun " & _
                                "possessive, add an apostrophe followed by an S (e.g., the cat’s toy). To make a " & _
                                "plural noun possessive, add an S followed by an apostrophe (e.g., the teachers’ " & _
                                "salaries). An apostrophe is never used to make a singular word plural. " & _
                                "An apostrophe can also be used to create contractions (e.g., can’t, won’t, shouldn’t).")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctParentheses(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctParentheses
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctParentheses " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The nested parentheses in the series example are ordinary characters inside the
            ' string literal and need no escaping.
            .Selection.TypeText("Parentheses ( ) are most often used to identify independent elements within a " & _
                                "sentence or paragraph, such as reference citations (See Table 12). They are also " & _
                                "used to denote items appearing in a series (e.g., (a) Apples, (b) Pears, " & _
                                "(c) Oranges), and to enclose certain numerical or statistical data, such as " & _
                                "formulas, equations, and statistical information.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Logged as PunctBrackets. The square brackets in its note are ordinary characters in the
    ''' literal.
    ''' </summary>
    Sub PunctBrackets(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctBrackets
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctBrackets " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            .Selection.TypeText("Brackets ( [ ] ) are used highlight changes to quotations added by someone other " & _
                                "than the author of the source material. Brackets can also be used to insert " & _
                                "parenthetical material within text already enclosed within parentheses, or to " & _
                                "denote certain types of statistical data, such as confidence intervals.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctHyphen(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctHyphen
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctHyphen " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' This note shows the ASCII hyphen-minus. The en dash handler below uses the separate
            ' – character, so the two notes display different marks.
            .Selection.TypeText("Use a hyphen ( - ) when creating compound terms from more than one word.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    Sub PunctEnDash(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.PunctEnDash
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctEnDash " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " + applicationObject.ActiveDocument.Name
        With applicationObject
            .Selection.Comments.Add(.Selection.Range)
            ' The en dash appears in the parentheses and in both examples, each as the –
            ' character. Like the quote marks above, the source encoding has to preserve it.
            .Selection.TypeText("Use an en dash ( – ) to join words of similar weight in a compound adjective, such " & _
                                "as heart–lung transplant or blackberry–rhubarb pie.")
        End With
        If CountsValid Then
            Dim FILE As System.IO.StreamWriter
            FILE = New System.IO.StreamWriter(FILE_NAME, True)
            FILE.WriteLine(CountsArray(TotalCounts))
            FILE.Close()
        End If
        ' After this update, TotalCounts points at the next free slot for whichever handler runs
        ' next.
        TotalCounts = TotalCounts + 1
    End Sub
End Class
