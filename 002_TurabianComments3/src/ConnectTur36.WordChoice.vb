Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports CustomComments
Imports System.IO
Imports Microsoft
Imports Microsoft.Office
Imports Microsoft.Office.Core.MsoTriState
Imports Word = Microsoft.Office.Interop.Word


Partial Public Class ConnectTur36
    Implements IDTExtensibility2
    Implements IRibbonExtensibility
    Implements IComments

#Region "Fields"

#End Region


#Region "IComments Members"
    ''' <summary>
    ''' Every IComments method repeats these steps in this order: reserve a slot, build the log
    ''' line, insert the comment, append to the file, advance the count. A new button method should
    ''' keep the same order.
    ''' </summary>
    Public Sub Removeextraline(ByVal control As IRibbonControl) Implements IComments.Removeextraline
        ' The upper bound equals TotalCounts, so the array holds TotalCounts + 1 elements. For
        ' example, after three comments TotalCounts is 3, and this grows the array from 3 to 4
        ' elements, indices 0 to 3. Preserve keeps the earlier lines, and on the first call the
        ' Nothing array is simply created.
        ReDim Preserve CountsArray(TotalCounts)
        ' The log line is built before the document is touched. If ActiveDocument fails here, as
        ' it does with no document open, nothing is inserted and TotalCounts stays put, so the
        ' next call reuses the same slot. The format's trailing space plus the " " gives two
        ' spaces before the document name. In a custom format ":" is the current culture's time
        ' separator, so that character can differ by locale.
        CountsArray(TotalCounts) = "Removeextraline " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        ' Comments.Add anchors the comment to the selected text, or to the insertion point when
        ' nothing is selected, and leaves the selection inside the new comment. TypeText must
        ' therefore come right after it; typed first, the text would go into the paper itself.
        With applicationObject.Selection()
            ' Inside the With block .Range is the Selection's own Range, so the comment covers
            ' exactly what the user highlighted. A collapsed selection gives a zero-length anchor
            ' at the cursor.
            .Comments.Add(.Range)
            .TypeText("There is an unnecessary line here; delete it.")
        End With

        ' Declared on every call but assigned only when CountsValid is True.
        Dim sw As StreamWriter
        ' When CountsValid is False the entry still sits in CountsArray and TotalCounts still
        ' advances, so the in-memory log keeps growing even though nothing reaches the file.
        If CountsValid Then
            ' True opens the file in append mode, creating it if absent. Opening and closing on
            ' each call means every line is flushed to the file before the method returns.
            sw = New StreamWriter(FILE_NAME, True)
            ' Writes the entry just stored, so the file and CountsArray match for as long as
            ' logging stays enabled.
            sw.WriteLine(CountsArray(TotalCounts))
            ' Closing releases the file handle between clicks, so the file is not held open while
            ' Word runs.
            sw.Close()
        End If
        ' Advanced last. If the file write throws, the comment is already in the document but the
        ' count is not, and the next call overwrites this slot.
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Same steps and order as Removeextraline; only the tag and comment text differ. The tag at
    ''' the start of the log line matches the method name.
    ''' </summary>
    Public Sub IncorrectMargins(ByVal control As IRibbonControl) Implements IComments.IncorrectMargins
        ' On the very first click TotalCounts is 0, so this creates a one-element array with index
        ' 0. Each later click copies every earlier reference into a new array, so after 100 clicks
        ' across all buttons the total is 0+1+...+99 = 4,950 element copies.
        ReDim Preserve CountsArray(TotalCounts)
        ' Date.UtcNow makes the timestamp Coordinated Universal Time, not the machine's local
        ' time, so anyone comparing log lines with wall-clock times must apply the local offset.
        ' The pattern gives a two-digit month, a two-digit day, a four-digit year and a 24-hour
        ' clock.
        CountsArray(TotalCounts) = "IncorrectMargins " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            ' Comments.Add and TypeText both run before any logging. If either raises an error,
            ' nothing is written to the file and TotalCounts is unchanged, so the filled slot is
            ' overwritten on the next click.
            .Comments.Add(.Range)
            ' The message is fixed text typed at click time, so editing it here affects only
            ' comments added afterwards. Comments already saved in papers keep the older wording.
            .TypeText("Your margins appear to be incorrect. Please re-read the assignment instructions to correct this error.")
        End With


        ' A new writer is created on each click rather than kept in a field, so no writer state
        ' survives between button presses.
        Dim sw As StreamWriter
        If CountsValid Then
            ' FILE_NAME is shared by every button in this region, so lines from all of them land
            ' in one file in the order the buttons were clicked.
            sw = New StreamWriter(FILE_NAME, True)
            ' WriteLine appends a newline after the entry, so each logged click is exactly one
            ' line in the file.
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        ' TotalCounts is both the number of entries logged this session and the index of the next
        ' free slot in CountsArray. The two meanings stay equal only because the increment happens
        ' once, at the end.
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The control argument is not read here or in any other method of this region, so the behavior
    ''' is the same whichever ribbon control raises the callback.
    ''' </summary>
    Public Sub ReReadSpacing(ByVal control As IRibbonControl) Implements IComments.ReReadSpacing
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument.Name is the file name without its folder, so two papers with the same
        ' name in different folders produce log lines that differ only in their time.
        CountsArray(TotalCounts) = "ReReadSpacing " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Your line spacing appears to be incorrect. Please re-read the assignment instructions to correct this error.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Only the tag and the text differ from the methods above. The log tag names the button, not
    ''' the comment text, so the file records which kind of feedback was given but not its wording.
    ''' </summary>
    Public Sub PronounAmbiguity(ByVal control As IRibbonControl) Implements IComments.PronounAmbiguity
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PronounAmbiguity " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Do not use pronouns referring to the previous sentence, thought, or idea. Ambiguity in the use of voice and the use of vague comparisons should be avoided because it creates confusion within the paper.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Selection and ActiveDocument both come from applicationObject, so the comment lands in the
    ''' document of the active window, the same document whose name is logged.
    ''' </summary>
    Public Sub PronounAgreement(ByVal control As IRibbonControl) Implements IComments.PronounAgreement
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PronounAgreement " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Pronouns are used to replace nouns and should agree with all other words in the sentence both in number and in gender.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Each method here is bound to one IComments member by its Implements clause. The method name,
    ''' the interface member name and the log tag all match, so a new button should keep all three
    ''' names the same.
    ''' </summary>
    Public Sub Anthropomorphism(ByVal control As IRibbonControl) Implements IComments.Anthropomorphism
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Anthropomorphism " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Expression of human qualities should not be used when referring to animals or things.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The whole comment comes from a single TypeText call with no line breaks in the string, so it
    ''' forms one paragraph in the comment.
    ''' </summary>
    Public Sub Contractions(ByVal control As IRibbonControl) Implements IComments.Contractions
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Contractions " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Avoid using contractions in formal writing.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The parenthesized example words are typed literally. The string carries no formatting of its
    ''' own, so no italics or other markup come from it.
    ''' </summary>
    Public Sub WeakLanguage(ByVal control As IRibbonControl) Implements IComments.WeakLanguage
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WeakLanguage " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("The language in this passage is too weak. Do not use qualifying language (e.g., seems or tends) when definitive language is appropriate.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    Public Sub StrongLanguage(ByVal control As IRibbonControl) Implements IComments.StrongLanguage
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "StrongLanguage " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            ' The marks around truth, proven and unquestionable are non-ASCII characters, not
            ' double quotes, so the literal needs no "" escaping and they reach the comment as
            ' typed.
            .TypeText("Be careful in the use of overly strong, definitive language. Rarely are current or historical events, research, or peoples' behaviors easily defined by a single perspective. Be cautious in over-stating points as ꞌꞌtruthꞌꞌ or ꞌꞌprovenꞌꞌ or ꞌꞌunquestionable,ꞌꞌ as they may not only be untrue, unproven, and questionable, but may also undermine the strength of the paper.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The straight apostrophe in "paper's" needs no escaping in a VB string literal. A double
    ''' quote, by contrast, would have to be doubled.
    ''' </summary>
    Public Sub Drama(ByVal control As IRibbonControl) Implements IComments.Drama
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Drama " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Colorful and dramatic language or overly creative writing undermines the strength of the paper and distracts the reader from the paper's key message. Revise this section to better support the arguments or points being made.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' This message differs from Casual's only in its first word. A change to the shared remainder
    ''' should be made in both methods to keep them consistent.
    ''' </summary>
    Public Sub Vagueness(ByVal control As IRibbonControl) Implements IComments.Vagueness
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Vagueness " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Vague language can diminish the overall quality of a paper and allow a reader to misunderstand key themes, points, or arguments. Revise this section to increase its clarity.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Like every tag, "Casual " ends with a space, which separates the tag from the timestamp in
    ''' the log line.
    ''' </summary>
    Public Sub Casual(ByVal control As IRibbonControl) Implements IComments.Casual
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Casual " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Casual language can diminish the overall quality of a paper and allow a reader to misunderstand key themes, points, or arguments. Revise this section to increase its clarity.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The comment is attached to whatever range is selected, so selecting the whole quoted passage
    ''' before clicking marks all of it. Nothing here checks that any text is selected.
    ''' </summary>
    Public Sub QuoteOveruse(ByVal control As IRibbonControl) Implements IComments.QuoteOveruse
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "QuoteOveruse " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Direct quotes should be used sparingly. Paraphrase and integrate this passage.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' Clicking twice without moving the selection adds two comments on the same range and two log
    ''' lines, because nothing checks for an existing comment.
    ''' </summary>
    Public Sub RhetoricalQuestions(ByVal control As IRibbonControl) Implements IComments.RhetoricalQuestions
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RhetoricalQuestions " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Avoid using rhetorical questions in formal writing as they rarely add any value.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' After TypeText the insertion point sits at the end of the new comment text, so the user's
    ''' next keystrokes go into the comment, not the paper.
    ''' </summary>
    Public Sub UnfamiliarTerm(ByVal control As IRibbonControl) Implements IComments.UnfamiliarTerm
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UnfamiliarTerm " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("This term is not familiar enough to use without definition. Define this term the first time you use it in text so that the reader understands the use of the term throughout the paper.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' CountsArray keeps entries in click order across all buttons. Index k holds the (k+1)th
    ''' logged click of the session, so this method's entries are interleaved with the others'.
    ''' </summary>
    Public Sub TermOveruse(ByVal control As IRibbonControl) Implements IComments.TermOveruse
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TermOveruse " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("The overuse of technical terms (i.e., jargon) that are unnecessary or irrelevant weakens the paper. Try to be creative in word expression and not use the same term repeatedly.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    Public Sub Labelling(ByVal control As IRibbonControl) Implements IComments.Labelling
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Labelling " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            ' Single quotes need no escaping inside a VB string literal, so they appear in the
            ' comment as written.
            .TypeText("Make sure when identifying people - especially living persons - that sensitivity is given in how they are labeled. For example, an appropriate way to address a group of people within a paper would be 'individuals who have been diagnosed with a personality disorder' rather than addressing the group as 'the personality disorder group.'")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The tag copies the method name's capitalization, including the lower-case "and", so a
    ''' case-sensitive search of the log must use that exact spelling.
    ''' </summary>
    Public Sub RaceandEthnicitySensitivity(ByVal control As IRibbonControl) Implements IComments.RaceandEthnicitySensitivity
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RaceandEthnicitySensitivity " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Specific appropriate terms should be used in reference to ethnicity and race consistently throughout the paper.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' The spaced ellipses ". . ." are typed as separate periods and spaces, not as a single
    ''' ellipsis character.
    ''' </summary>
    Public Sub GenderBias(ByVal control As IRibbonControl) Implements IComments.GenderBias
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GenderBias " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Rewrite this passage to remove the masculine pronoun that refers to both sexes. This can be done through the use of articles (e.g., a police officer) or plural nouns (e.g., when police officers . . ., they . . .).")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' This is the longest message in the region, but like the others it goes to TypeText in one
    ''' call. Its length does not change the order: reserve a slot, insert the comment, write the
    ''' log line, advance the count.
    ''' </summary>
    Public Sub Plagiarism(ByVal control As IRibbonControl) Implements IComments.Plagiarism
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Plagiarism " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            ' The apostrophes are typographic characters and pass into the comment unchanged.
            .TypeText("This passage appears to be plagiarized. Plagiarism includes: a) failing to cite another’s work when you have used that person’s ideas; b) copying another’s work or just changing a word or two in a passage or phrase (even if you cite it); c) copying another’s work without appropriate quotation citation; or d) copying your own work without appropriate citation. Make sure that your paper does not contain plagiarism.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub
    ''' <summary>
    ''' After this method returns, TotalCounts counts every completed click of every button here,
    ''' whether or not CountsValid allowed the file write.
    ''' </summary>
    Public Sub FirstPerson(ByVal control As IRibbonControl) Implements IComments.FirstPerson
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FirstPerson " & _
            Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & _
            applicationObject.ActiveDocument.Name
        With applicationObject.Selection()
            .Comments.Add(.Range)
            .TypeText("Avoid using first person in formal writing.")
        End With


        Dim sw As StreamWriter
        If CountsValid Then
            sw = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If
        TotalCounts += 1
    End Sub

#End Region

End Class
