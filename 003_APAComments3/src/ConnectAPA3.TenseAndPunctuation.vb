Option Strict Off
Option Explicit On

Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Word
Imports System.IO
Imports Microsoft.Office.Core
Imports System.Drawing


Partial Public Class ConnectAPA3

    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility


#Region "Macros"


    ''' <summary>
    ''' Ribbon button callback. Every handler below follows the same four steps: record a log entry,
    ''' insert a fixed comment at the selection, append the entry to the usage file when logging is
    ''' on, then advance the counter. The Ribbon binds callbacks by name, so renaming a handler
    ''' detaches its button. The control argument is not used.
    ''' </summary>
    Sub UsePresentTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' Grows the array so its last index equals TotalCounts. With TotalCounts = 3 the array has
        ' slots 0 to 3, and slot 3 takes this entry. Preserve copies the existing entries on every
        ' click, so the cost of each click grows with the length of the session.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built before the comment is inserted, so the time is taken at the click, in
        ' UTC. The format string ends in a space and another " " is appended, which leaves two
        ' spaces before the document name, as in "UsePresentTense <time>  Essay.docx". The ":" in
        ' the format is the culture's time separator, while "." is a literal.
        CountsArray(TotalCounts) = "UsePresentTense " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' The With block evaluates applicationObject.Selection once and reuses that object for
        ' both calls. Word's Selection object tracks the current selection, so TypeText acts
        ' wherever the selection sits after the comment has been added.
        With applicationObject.Selection
            ' Adding the comment moves the selection into the new comment, so the TypeText call
            ' below fills the comment body. Typing before this call would replace the selected
            ' document text instead.
            .Comments.Add(.Range)
            ' The sentence is typed exactly as written, with no line break added, so the comment
            ' body holds just this text.
            .TypeText("Use present tense.")
        End With

        ' When logging is off, the entry is still kept in CountsArray and only the file write is
        ' skipped.
        If CountsValid Then
            ' Append mode creates the file if it is absent and adds to its end. The writer is
            ' opened and closed on every click, so the file is not held open between uses.
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            ' WriteLine adds a line terminator after the entry, so one logged click gives one
            ' line, and splitting the file by lines recovers the entries in click order.
            FileWriter.WriteLine(CountsArray(TotalCounts))
            ' Close flushes the buffered line to disk. Without it the entry may never reach the
            ' file.
            FileWriter.Close()
        End If
        ' The counter only advances after a complete run. If inserting the comment or writing the
        ' file throws, TotalCounts stays the same, and the next click reuses and overwrites the
        ' same array slot.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' The label at the start of the log entry is the handler's own name, and it is what tells log
    ''' lines apart. Keep the label and the Sub name in step when adding or renaming a button.
    ''' </summary>
    Sub UseFutureTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' CountsArray and TotalCounts are shared by every button handler. The index therefore
        ' counts clicks on all buttons so far, not how many times this button was used.
        ReDim Preserve CountsArray(TotalCounts)
        ' UtcNow keeps log times free of the machine's time zone and daylight-saving shifts. HH is
        ' the 24-hour clock, so a click at a quarter past two in the afternoon logs 14:15:00
        ' rather than 02:15:00.
        CountsArray(TotalCounts) = "UseFutureTense " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' Whatever the selection covers when the button is pressed becomes the comment's anchor,
        ' so the user selects the passage first and then clicks.
        With applicationObject.Selection
            ' Comments.Add receives the selection's Range, so the comment is tied to that document
            ' text and not to the Selection object. The anchor stays put when the selection moves
            ' into the comment.
            .Comments.Add(.Range)
            ' The feedback sentence is a literal. Editing it changes only what later clicks
            ' insert, and comments already placed in documents keep their old text.
            .TypeText("Use future tense.")
        End With

        ' The counter below advances whether or not this branch runs, so TotalCounts counts
        ' clicks, not log lines. If logging is off for part of a session, the file holds fewer
        ' lines than the counter.
        If CountsValid Then
            ' A StreamWriter built from a path writes UTF-8, so a document name with accented or
            ' non-Latin letters is logged as written.
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            ' Close also releases the file handle, so other programs can open the log between
            ' clicks. Each click opens a fresh writer in append mode instead of reusing one.
            FileWriter.Close()
        End If
        ' After this line TotalCounts equals the number of completed clicks in the session. With
        ' six completed clicks it is 6, and the next handler writes slot 6.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' This repeats UsePresentTense step for step, and only the label literal and the comment text
    ''' differ. A change to the shared steps has to be made in each handler separately.
    ''' </summary>
    Sub UseConsistentTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The document name is read at click time. If the user switches documents between clicks,
        ' each entry names the document that was active for that click.
        CountsArray(TotalCounts) = "UseConsistentTense " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use consistent verb tense throughout this passage.")
        End With

        If CountsValid Then
            ' Every handler appends to the same FILE_NAME, so lines from the tense, punctuation
            ' and word-usage buttons all land in one file, in click order.
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Each label from here to PunctEmDash begins with Punct, so filtering the log on that prefix
    ''' picks out the punctuation feedback.
    ''' </summary>
    Sub PunctPeriods(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctPeriods " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The text talks about periods, but TypeText inserts it verbatim. Nothing here checks
            ' or changes the punctuation of the document itself.
            .TypeText("Periods ( . ) are most frequently used to end declarative sentences. They are also used in many abbreviations (e.g., Ph.D., Dr., Mrs.) and when noting initials in a name, such as D. B. Cooper.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctCommas(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve keeps entries 0 to TotalCounts - 1. With TotalCounts at 4, slots 0 to 3
        ' keep their text, and slot 4 is created empty until the next line fills it.
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctCommas " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' TypeText inserts the whole string in one call, so this two-sentence text arrives as
            ' a single paragraph in the comment.
            .TypeText("When presenting lists of three or more items, be sure to separate each item with a comma (e.g., milk, bread, and butter). Commas may also be used to assist the reader in making sense of long passages or compound sentences by indicating opportunities for brief pauses.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' The log label keeps this Sub name's spelling letter for letter, so anything counting this
    ''' button's lines must search for that exact spelling.
    ''' </summary>
    Sub PunctExclmationMark(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' No culture is passed to ToString, so the current culture supplies the calendar for the
        ' year as well as the time separator. The same click can therefore log differently on
        ' machines with different regional settings.
        CountsArray(TotalCounts) = "PunctExclmationMark " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use an exclamation point ( ! ) to convey emphasis of a particular point or an outburst/outcry in dialogue, but use it sparingly to avoid undermining the strength of your text. This mark should appear within quotes, brackets, and parentheses only when it is part of the original text.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctColons(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctColons " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Add a colon ( : ) after a key phrase/clause in order to add subsequent text that emphasizes or elaborates upon the meaning of the key phrase/clause.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctSemicolons(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument.Name is the file name without its folder. Documents with the same name in
        ' different folders produce log lines that differ only in the time.
        CountsArray(TotalCounts) = "PunctSemicolons " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("A semicolon ( ; ) should be used to separate independent clauses within a sentence.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctSingleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctSingleQuote " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The quote marks in this literal are typographic characters, not the ASCII
            ' apostrophe. They survive only while the source file keeps a Unicode encoding, and
            ' saving it in a narrower code page would change the text typed into comments.
            .TypeText("Single quotation marks ( ‘ ) can be used within double quotation marks to denote text that was originally contained within double quotes in the original passage or source material.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctDoubleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctDoubleQuote " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The double prime character here depends on the source file's Unicode encoding in the
            ' same way as the quote marks above.
            .TypeText("Double quotation marks ( ″ ) are used at the beginning and ending of a (non-block) direct quotation. They can also be used to convey the ironic or slang nature of a word or phrase or to identify article or chapter titles within text.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctApostrophe(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctApostrophe " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' The literal ends with a space, so the comment body ends with one too. TypeText types
            ' it like any other character.
            .TypeText("An apostrophe ( ‘ ) can be used to indicate the possessive form of nouns and to indicate the omission of letters in a contraction. To make a singular noun possessive, add an apostrophe followed by an S (e.g., the cat’s toy). To make a plural noun possessive, add an S followed by an apostrophe (e.g., the teachers’ salaries). An apostrophe is never used to make a singular word plural. An apostrophe can also be used to create contractions (e.g., can’t, won’t, shouldn’t). ")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctParentheses(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctParentheses " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' Only a double quote mark ends a VB string literal, so the nested parentheses and the
            ' numbers in this text are typed exactly as they stand.
            .TypeText("Parentheses ( ) are most often used to identify independent elements within a sentence or paragraph, such as reference citations (See Table 12). They are also used to denote items appearing in a series (e.g., (a) Apples, (b) Pears, (c) Oranges), and to enclose certain numerical or statistical data, such as formulas, equations, and statistical information (Chapter 4, 4.09, p. 93).")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctBrackets(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctBrackets " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Brackets ( [ ] ) are used highlight changes to quotations added by someone other than the author of the source material. Brackets can also be used to insert parenthetical material within text already enclosed within parentheses, or to denote certain types of statistical data, such as confidence intervals.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctHyphen(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctHyphen " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use a hyphen ( - ) when creating compound terms from more than one word.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctEnDash(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctEnDash " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            ' Like the quote characters above, the en dashes in this literal rely on the source
            ' file keeping its Unicode encoding.
            .TypeText("Use an en dash ( – ) to join words of similar weight in a compound adjective, such as heart–lung transplant or blackberry–rhubarb pie.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub PunctEmDash(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctEmDash " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("Use an em dash ( — ) to add text to a sentence that supplements or diverges from the main clause. No spaces should appear to either side of the em dash.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Spelling feedback is only inserted as a comment. Word's own proofing is not invoked, and the
    ''' selected word is left unchanged.
    ''' </summary>
    Sub Spelling(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Spelling " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This word is misspelled.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub Singular(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' An unsaved document still has a Name, the title Word shows for it, so entries for new
        ' documents record that title rather than a file name.
        CountsArray(TotalCounts) = "Singular " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The word should be singular.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Singular and Plural insert opposite advice, and the log tells them apart only by the label
    ''' at the start of each line.
    ''' </summary>
    Sub Plural(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Plural " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The word should be plural.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub SubjectVerbAgreement(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SubjectVerbAgreement " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("The singular and plural forms of subject and verb must agree.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            ' If this write fails, the inserted comment stays in the document because nothing here
            ' removes it, so the document and the log can disagree.
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' EditOneWord and EditTwoWords suggest opposite edits. Neither one joins or splits the text;
    ''' the comment only carries the suggestion.
    ''' </summary>
    Sub EditOneWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditOneWord " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This should be one word.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    Sub EditTwoWords(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditTwoWords " & (Date.UtcNow).ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(.Range)
            .TypeText("This should be two words.")
        End With

        If CountsValid Then
            Dim FileWriter As StreamWriter = New StreamWriter(FILE_NAME, True)
            FileWriter.WriteLine(CountsArray(TotalCounts))
            FileWriter.Close()
        End If
        ' The word-usage handlers in the Grammar region use this same counter, so after this line
        ' the next click on any button, in either region, fills the next slot.
        TotalCounts = TotalCounts + 1

    End Sub

#End Region

End Class
