Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility

#Region "Open Word Document"

    ''' <summary>
    ''' Ribbon callback. The ribbon finds it by name and by its IRibbonControl signature, so
    ''' renaming it or changing its parameters leaves its button unbound. Every handler below runs
    ''' the same steps; only the log label and the comment text differ.
    ''' </summary>
    Public Sub UsePresentTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, so the array holds TotalCounts + 1
        ' slots and the existing entries are copied across. For example, after three uses
        ' TotalCounts is 3, and this grows the array from indices 0–2 to 0–3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is built before anything in the document changes, and its label is the method
        ' name. The time is UTC in 24-hour form. The format ends in a space and another " " is
        ' added, so two spaces come before the document name. In the format, ':' becomes the
        ' current culture's time separator, while '.' stays literal. ActiveDocument throws when no
        ' document is open, which stops the click before any comment is added.
        CountsArray(TotalCounts) = "UsePresentTense " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        ' The With block supplies only the .Range handed to Comments.Add. The later calls name
        ' applicationObject.Selection again, so they act on the selection as it stands once the
        ' comment exists, not on the student text that was highlighted before the click.
        With applicationObject.Selection
            ' Adding a comment with no text moves the selection into the new comment, and TypeText
            ' writes there. Keep Add before TypeText; in the other order the feedback would
            ' replace the selected student text.
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The feedback is a fixed literal, so every click of this button types the same
            ' wording. Editing it changes only comments added later; comments already placed in a
            ' document keep their own text.
            applicationObject.Selection.TypeText("Use present tense.")
            ' CountsValid gates only the file write. CountsArray and TotalCounts still grow on
            ' every click when it is False, so the in-memory list holds each click even while
            ' nothing reaches FILE_NAME.
            If CountsValid = True Then
                ' The log is opened and closed on every click, so each line reaches the file at
                ' once. If the path is missing or cannot be opened, this throws after the comment
                ' is already in the document, and TotalCounts is left unchanged.
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                ' Writes the same entry that was stored in CountsArray, so the file and the array
                ' match line for line while logging is on.
                stream.WriteLine(CountsArray(TotalCounts))
                ' Close flushes the buffered line to disk and releases the file. The next click,
                ' from this handler or any other, can then open FILE_NAME for append again.
                stream.Close()
            End If
            ' TotalCounts is advanced last. If anything above throws, the count stays put and the
            ' next click overwrites the same slot.
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' From here on, the handlers repeat UsePresentTense step for step. A change to the logging or
    ''' comment steps has to be made in each of them.
    ''' </summary>
    Public Sub UseFutureTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' All handlers grow this one shared array, so slots fill in click order whichever button
        ' was pressed. If TotalCounts is 0, this yields a single slot at index 0.
        ReDim Preserve CountsArray(TotalCounts)
        ' Every entry has the same shape: the label, one space, the UTC stamp, two spaces, then
        ' Word's document name without its folder. No label contains a space, so the text before
        ' the first space tells which button was pressed.
        CountsArray(TotalCounts) = "UseFutureTense " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            ' Range is passed as a named argument and is taken from the With object. The comment
            ' is therefore anchored to exactly the text the user highlighted before clicking.
            applicationObject.Selection.Comments.Add(Range:=.Range)
            applicationObject.Selection.TypeText("Use future tense.")
            If CountsValid = True Then
                ' With append set to True, the StreamWriter adds to the end of FILE_NAME and
                ' creates the file if it does not exist yet. Earlier lines are never truncated.
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                ' The line is read back from CountsArray at the current index rather than rebuilt.
                ' Its timestamp is therefore the one taken before the comment was added, not a
                ' second, later reading of the clock.
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            ' Every handler reads and advances this one counter, so mixing buttons still gives a
            ' gap-free sequence. Starting from 0, a PunctCommas click and then a Spelling click
            ' fill indices 0 and 1, leaving TotalCounts at 2.
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The feedback speaks of a whole passage, and the anchor is the selected range. Selecting
    ''' several sentences before clicking makes the comment span all of them.
    ''' </summary>
    Public Sub UseConsistentTense(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "UseConsistentTense " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' This label is all that separates this button's log entries from those of the other
            ' two tense handlers, which run the same steps.
            applicationObject.Selection.TypeText("Use consistent verb tense throughout this passage.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctPeriods(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label literal and the method name are matched by hand. Renaming the method does not
        ' change what the log records unless this string is edited too.
        CountsArray(TotalCounts) = "PunctPeriods " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The comment text is one string joined with line continuations. The pieces carry
            ' their own spaces, so dropping a trailing or leading space runs two words together.
            applicationObject.Selection.TypeText("Periods ( . ) are most frequently used to end declarative sentences. " & _
            "They are also used in many abbreviations (e.g., Ph.D., Dr., Mrs.) and when noting initials in a name, " & _
            "such as D. B. Cooper.")
            ' A long comment body has no effect on the log. The entry written here is still the
            ' one-line record built before TypeText ran.
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The feedback is built from three literals joined by &amp; with line continuations. Word
    ''' receives one string, so the whole comment arrives in a single TypeText call.
    ''' </summary>
    Public Sub PunctCommas(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctCommas " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' Each piece ends with the space that separates it from the next, for example "comma "
            ' before "(e.g., …". The typed comment therefore reads as continuous prose.
            applicationObject.Selection.TypeText("When presenting lists of three or more items, be sure to separate each item with a comma " & _
            "(e.g., milk, bread, and butter). Commas may also be used to assist the reader in making sense of long passages or compound sentences " & _
            "by indicating opportunities for brief pauses.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The ribbon binds to this method name, and the log label below repeats its spelling. Changing
    ''' the spelling of one without the other makes the log name a method that no longer exists.
    ''' </summary>
    Public Sub PunctExclmationMark(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The log label keeps the method's spelling, so entries for this button read
        ' PunctExclmationMark.
        CountsArray(TotalCounts) = "PunctExclmationMark " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The final piece ends at its closing period with no trailing space, so the comment
            ' ends exactly there. The parentheses, slash and exclamation mark are plain characters
            ' inside the literal.
            applicationObject.Selection.TypeText("Use an exclamation point ( ! ) to convey emphasis of a particular point or an outburst/outcry " & _
            "in dialogue, but use it sparingly to avoid undermining the strength of your text. This mark should appear within quotes, brackets, and " & _
            "parentheses only when it is part of the original text.")
            ' With CountsValid False, this click is recorded only in CountsArray, exactly as in
            ' the other handlers.
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctColons(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctColons " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' Here the separating space sits at the start of the second piece instead of the end
            ' of the first. Either placement yields "emphasizes or", but exactly one of the two
            ' pieces must carry it.
            applicationObject.Selection.TypeText("Add a colon ( : ) after a key phrase/clause in order to add subsequent text that emphasizes" & _
            " or elaborates upon the meaning of the key phrase/clause.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctSemicolons(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Only the quoted feedback and the Range anchor reach the document. The UTC stamp and the
        ' document name go nowhere but CountsArray and the log file.
        CountsArray(TotalCounts) = "PunctSemicolons " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            applicationObject.Selection.TypeText("A semicolon ( ; ) should be used to separate independent clauses within a sentence.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctSingleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The stamp comes from UtcNow with HH, a 24-hour clock. A click late in a local evening
        ' can therefore carry a later day in its entry than the user's own clock shows.
        CountsArray(TotalCounts) = "PunctSingleQuote " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The mark in parentheses and other typographic characters in these strings are
            ' outside ASCII. The source file must be saved in an encoding that keeps them, so Word
            ' receives them exactly as written.
            applicationObject.Selection.TypeText("Single quotation marks ( ‘ ) can be used within double quotation marks to denote text that was originally " & _
            "contained within double quotes in the original passage or source material.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctDoubleQuote(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Each ReDim Preserve copies every existing entry into a new array. When TotalCounts is
        ' 500, this click copies entries 0 through 499 into a 501-slot array before writing slot
        ' 500.
        CountsArray(TotalCounts) = "PunctDoubleQuote " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The line continuations exist only in the source. No line break is typed, so the
            ' three pieces appear in the comment as one paragraph.
            applicationObject.Selection.TypeText("Double quotation marks ( ″ ) are used at the beginning and ending of a (non-block) " & _
            "direct quotation. They can also be used to convey the ironic or slang nature of a word or phrase or to identify article " & _
            "or chapter titles within text.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctApostrophe(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Word gives an unsaved document a default title as its Name. Entries for the same draft
        ' can therefore show a different name before and after it is first saved.
        CountsArray(TotalCounts) = "PunctApostrophe " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The last piece ends with a space after its final sentence, and TypeText types that
            ' space too, so this comment ends with a trailing blank.
            applicationObject.Selection.TypeText("An apostrophe ( ‘ ) can be used to indicate the possessive " & _
            "form of nouns and to indicate the omission of letters in a contraction. To make a singular noun " & _
            "possessive, add an apostrophe followed by an S (e.g., the cat’s toy). To make a plural noun possessive, " & _
            "add an S followed by an apostrophe (e.g., the teachers’ salaries). An apostrophe is never used to make a " & _
            "singular word plural. An apostrophe can also be used to create contractions (e.g., can’t, won’t, shouldn’t). ")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctParentheses(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' As in every handler, the entry is complete before Comments.Add runs. A click with no
        ' open document fails here and leaves the document untouched.
        CountsArray(TotalCounts) = "PunctParentheses " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' Only the outer double quotes delimit the literal, so the nested parentheses are
            ' typed as ordinary text. A double quote inside the feedback would have to be written
            ' as a doubled pair.
            applicationObject.Selection.TypeText("Parentheses ( ) are most often used to identify independent elements within a sentence " & _
            "or paragraph, such as reference citations (See Table 12). They are also used to denote items appearing in a series (e.g., (a) " & _
            "Apples, (b) Pears, (c) Oranges), and to enclose certain numerical or statistical data, such as formulas, equations, and statistical information.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctBrackets(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctBrackets " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            applicationObject.Selection.TypeText("Brackets ( [ ] ) are used highlight changes to quotations added by someone other than the author of the source " & _
            "material. Brackets can also be used to insert parenthetical material within text already enclosed within parentheses, or to denote certain types " & _
            "of statistical data, such as confidence intervals.")
            ' With logging on, each handler writes exactly one line per click. The log's line
            ' count therefore equals the number of clicks made while CountsValid was True.
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctHyphen(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctHyphen " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The hyphen in this literal is the plain keyboard character. The en dash and em dash
            ' handlers that follow type their own distinct dash characters.
            applicationObject.Selection.TypeText("Use a hyphen ( - ) when creating compound terms from more than one word.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctEnDash(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctEnDash " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The examples use the en dash character itself, not a hyphen, so the comment shows
            ' the mark it describes.
            applicationObject.Selection.TypeText("Use an en dash ( – ) to join words of similar weight in a compound adjective, such as heart–lung " & _
            "transplant or blackberry–rhubarb pie.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    Public Sub PunctEmDash(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PunctEmDash " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The first piece ends with a space after its period, so in the comment the second
            ' sentence follows after a single space.
            applicationObject.Selection.TypeText("Use an em dash ( — ) to add text to a sentence that supplements or diverges from the main clause. " & _
            "No spaces should appear to either side of the em dash.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The feedback refers to one word, but the anchor is still the full selected range. Selecting
    ''' more than one word puts this comment over all of them.
    ''' </summary>
    Public Sub Spelling(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Spelling " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The feedback does not name the misspelled word. The anchored range is the only thing
            ' that shows the reader which word is meant.
            applicationObject.Selection.TypeText("This word is misspelled.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Singular and Plural run identical steps. They differ only in the log label and in one word
    ''' of the typed feedback.
    ''' </summary>
    Public Sub Singular(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Singular " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The comment body is identical on every click, so the anchored text is what the
            ' reader must look at to see which word needs the singular form.
            applicationObject.Selection.TypeText("The word should be singular.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' A Plural entry in the log sorts beside Singular only by click order. Neither handler records
    ''' which word was selected, only the document name.
    ''' </summary>
    Public Sub Plural(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Plural " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            applicationObject.Selection.TypeText("The word should be plural.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' This label is the longest in the file, but every entry still begins with the label and one
    ''' space, so it splits on the first space like the others.
    ''' </summary>
    Public Sub SubjectVerbAgreement(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SubjectVerbAgreement " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            ' The feedback concerns both subject and verb. Selecting the span that covers both
            ' words before clicking anchors one comment over the pair.
            applicationObject.Selection.TypeText("The singular and plural forms of subject and verb must agree.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' EditOneWord and EditTwoWords form a mirror pair like Singular and Plural. Each click adds
    ''' one comment and, with logging on, one log line under its own label.
    ''' </summary>
    Public Sub EditOneWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditOneWord " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            applicationObject.Selection.TypeText("This should be one word.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' A further feedback button follows this same shape: the method name, the label literal and
    ''' the feedback literal change, and every other step stays as it is.
    ''' </summary>
    Public Sub EditTwoWords(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditTwoWords " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        With applicationObject.Selection
            applicationObject.Selection.Comments.Add(Range:=.Range)
            applicationObject.Selection.TypeText("This should be two words.")
            If CountsValid = True Then
                Dim stream As New IO.StreamWriter(FILE_NAME, True) '<-- Append, True
                stream.WriteLine(CountsArray(TotalCounts))
                stream.Close()
            End If
            ' After this line, the shared counter equals the number of entries in CountsArray. The
            ' next handler relies on that value when its ReDim Preserve sets the new upper bound.
            TotalCounts = TotalCounts + 1
        End With
    End Sub
#End Region


End Class
