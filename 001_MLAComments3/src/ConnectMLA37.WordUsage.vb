' Ribbon callbacks for a Word add-in: each one attaches a fixed piece of writing feedback as a
' comment on whatever the user has selected, then records the click. Every handler follows the
' same order. It grows the class-level CountsArray by one entry and builds a log line from a
' label, the current UTC time and the active document's name. It then adds a Word comment on the
' selection and types the feedback into it. It appends the log line to FILE_NAME only when
' CountsValid is True, and bumps TotalCounts last. TotalCounts is the shared cursor: during a
' handler it is the index of the entry being filled, and after the increment it is the number of
' entries recorded.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.IO
Imports System.IO.IsolatedStorage

Partial Public Class ConnectMLA37
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility

#Region "IRibbonExtensibility Members"


    'BEGINING OF ITEMS

    Public Sub WrongWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'INCREMENT THE COUNTS ARRAY
        ReDim Preserve CountsArray(TotalCounts)
        ' The entry is the label, a space, the UTC time formatted as month.day.year plus 24-hour
        ' time with a trailing space inside the format, another space, and the document name. So a
        ' click at 14:05:09 UTC puts "14:05:09" followed by two spaces before the name. UtcNow
        ' keeps the stamp independent of the machine's time zone.
        CountsArray(TotalCounts) = "WrongWord " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim objCom As Word.Comments
        ' Selection.Comments is the comments collection scoped to the current selection; calling
        ' Add on it creates a new comment in the document.
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        ' The range is captured from the selection before Add, so the comment is anchored to
        ' exactly what the user highlighted when the button was pressed.
        objRng = applicationObject.Selection.Range

        ' Add is called without comment text, so Word opens the new comment and moves the
        ' selection into it. That is why the TypeText call must come after this line: it writes
        ' the feedback into the comment body rather than into the document text.
        objCom.Add(objRng)
        ' The trailing space inside this string is typed as-is at the end of the comment.
        applicationObject.Selection.TypeText("Based on the context of the sentence, this isn’t the right word. ")

        'WRITE COUNT TO FILE
        If CountsValid Then
            ' Passing True opens FILE_NAME for appending and creates the file if it does not
            ' exist, so each click adds one line after earlier ones instead of replacing the log.
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            ' Only the entry just built is written, not the whole array; earlier entries were
            ' written when their own clicks ran.
            CountsFile.WriteLine(CountsArray(TotalCounts))
            ' Closing at once flushes the line to disk and releases the file, so the next click
            ' can open it again.
            CountsFile.Close()
        End If
        ' Incrementing last keeps TotalCounts equal to the index used above for the whole handler.
        ' When CountsValid is False the array still grows and the counter still advances, so the
        ' in-memory record keeps every click even though nothing reaches the file.
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' In each handler here the log label is the method name followed by a space, so a log line can
    ''' be matched to the button that produced it.
    ''' </summary>
    Public Sub BetterWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, giving TotalCounts + 1 elements and
        ' keeping the existing ones. With TotalCounts at 2, entries 0 and 1 survive, and slot 2 is
        ' new and empty until the next line fills it.
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument is read before any comment is added. If no document is open, Word raises
        ' an error here, after the array has grown but before TotalCounts moves, so the next click
        ' reuses the same slot.
        CountsArray(TotalCounts) = "BetterWord " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The message is typed into the comment that Add just opened, exactly as written between
        ' the quotes.
        applicationObject.Selection.TypeText("Choose a better word to more clearly or effectively convey this point.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            ' If the file cannot be opened, the error surfaces here: the comment is already in the
            ' document, but TotalCounts is not incremented, so the next click overwrites this
            ' slot.
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The control argument is the ribbon control whose onAction callback invoked this handler;
    ''' Office passes one to every such callback.
    ''' </summary>
    Public Sub FamiliarWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The label, the timestamp and the document name are joined in the same order as in every
        ' other handler, so all log lines share one layout.
        CountsArray(TotalCounts) = "FamiliarWord " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The whole sentence goes into a single comment; TypeText does not split long text.
        applicationObject.Selection.TypeText("Using words with which you are familiar will strengthen your writing and make it easier for your reader to understand.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Log lines from this handler begin with "Posessive " because the label is copied from the
    ''' method name as it stands.
    ''' </summary>
    Public Sub Posessive(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Posessive " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' Apart from its label and message, this handler repeats WrongWord step for step.
        applicationObject.Selection.TypeText("Use the possessive noun form.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Log lines from this handler begin with "NoApostrphe ", matching the method name as it
    ''' stands.
    ''' </summary>
    Public Sub NoApostrphe(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoApostrphe " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        ' The comment is anchored to the selection captured just above, so the feedback attaches
        ' to the word the user highlighted.
        objCom.Add(objRng)
        applicationObject.Selection.TypeText("An apostrophe is used to make a word possessive; this word should not have an apostrophe.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The message for this handler is the longest in this group, and it is still inserted with one
    ''' TypeText call.
    ''' </summary>
    Public Sub ThereTheirTheyre(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThereTheirTheyre " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The single quotes around they are are ordinary characters inside a VB double-quoted
        ' string and are typed literally into the comment.
        applicationObject.Selection.TypeText("There refers to a place or direction (there was a dog crossing the road). Their is a plural possessive pronoun. They're is the contraction for 'they are'.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The same grow-fill-comment-log-increment order applies; only the label and message differ.
    ''' </summary>
    Public Sub WhosWhose(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WhosWhose " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The apostrophe in Who's is a plain character in the string and needs no escaping in VB.
        applicationObject.Selection.TypeText("Who's is the contraction for who is. Whose is possessive that permits the reference to things as well as people.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Like the other handlers, this relies on the selection still being in the document when the
    ''' range is read, because Add moves it into the comment.
    ''' </summary>
    Public Sub YoureYour(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "YoureYour " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The text is typed at the selection, which now sits inside the new comment, so the
        ' document's own words are left untouched.
        applicationObject.Selection.TypeText("You're is the contraction for you are. Your is the possessive form of you.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Log lines from this handler begin with "ItsItsIts ".
    ''' </summary>
    Public Sub ItsItsIts(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ItsItsIts " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The single quotes and apostrophes are literal characters; only a doubled double quote
        ' would need special handling in a VB string.
        applicationObject.Selection.TypeText("It's means 'it is.' Its is a possessive pronoun, like my or hers. Its' is not a word.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Each click on this button adds a new comment, even if the same range already has one.
    ''' </summary>
    Public Sub AffectEffect(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AffectEffect " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The message is typed without a trailing space.
        applicationObject.Selection.TypeText("Most of the time, affect is a verb and effect is a noun. Exceptions are rare.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; the label "CanCould " identifies these clicks
    ''' in the log.
    ''' </summary>
    Public Sub CanCould(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CanCould " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The trailing space inside the string is typed into the comment as well.
        applicationObject.Selection.TypeText("Could is used to express uncertainty of ability or commitment. Can is used to express confidence of ability. ")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "CanMay ".
    ''' </summary>
    Public Sub CanMay(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CanMay " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)


        ' The message ends with a space, which is typed into the comment along with the text.
        applicationObject.Selection.TypeText("Can is used to express confidence of ability or in casual language a request for permission. May is used to express the probability of ability or event or a request for permission in formal writing. ")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "WhoThatWhich ".
    ''' </summary>
    Public Sub WhoThatWhich(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WhoThatWhich " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' Quotes around that and which are single quotes, so they sit inside the VB string without
        ' ending it.
        applicationObject.Selection.TypeText("Who refers to a person, 'that' and 'which' refer to an animal or a thing.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "WhoWhom ".
    ''' </summary>
    Public Sub WhoWhom(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WhoWhom " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' Whatever characters appear between the double quotes are typed verbatim into the
        ' comment.
        applicationObject.Selection.TypeText("Whom' is used when the sentence refers to a person as a him or her, 'who' is used when the sentence refers to a person as a he or she.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' Log lines from this handler begin with "Alot ".
    ''' </summary>
    Public Sub Alot(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Alot " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The parentheses are typed as part of the comment text.
        applicationObject.Selection.TypeText("This is two words, not one (a lot).")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "AlreadyAllReady ".
    ''' </summary>
    Public Sub AlreadyAllReady(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AlreadyAllReady " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The examples in parentheses and the trailing space are typed into the comment exactly as
        ' written.
        applicationObject.Selection.TypeText("Already refers to time (e.g., I already cleaned my room); all ready is an indication of preparation (The students are all ready for the exam). ")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "AlrightAllRight ".
    ''' </summary>
    Public Sub AlrightAllRight(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AlrightAllRight " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        applicationObject.Selection.TypeText("All right means adequate or satisfactory. Alright is not a word.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1

    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "AnyoneAnyOne ".
    ''' </summary>
    Public Sub AnyoneAnyOne(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AnyoneAnyOne " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' Even this multi-sentence message goes in through one TypeText call into the same
        ' comment.
        applicationObject.Selection.TypeText("Anyone is a singular pronoun that is typically used to ascribe an action or characteristic to all people (e.g., anyone would have opened that door). Any one is a more dramatic version of any that refers to a person or group.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "CapitalCapitol ".
    ''' </summary>
    Public Sub CapitalCapitol(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CapitalCapitol " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        applicationObject.Selection.TypeText("Capital refers to the seat of government (Raleigh is the capital of North Carolina). Capitol is used to refer to the building where legislators meet.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label
    ''' "ComplimentComplement ".
    ''' </summary>
    Public Sub ComplimentComplement(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ComplimentComplement " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' VB strings have no backslash escapes, so the backslash between something and someone is
        ' typed into the comment as a plain character.
        applicationObject.Selection.TypeText("Compliment means to praise (verb) or is a positive remark (noun). Complement means to complete or to add to in a different way (verb) or something\someone that completes or adds to in a different way (noun).")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' The steps are identical to the other handlers; log lines carry the label "DiscreetDiscrete
    ''' ".
    ''' </summary>
    Public Sub DiscreetDiscrete(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DiscreetDiscrete " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        applicationObject.Selection.TypeText("Discreet means prudent or circumspect. Discrete means separate or distinct.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub
    ''' <summary>
    ''' Log lines from this handler begin with "egie ", the method name as it stands.
    ''' </summary>
    Public Sub egie(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "egie " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim objCom As Word.Comments
        objCom = applicationObject.Selection.Comments

        Dim objRng As Word.Range
        objRng = applicationObject.Selection.Range

        objCom.Add(objRng)
        ' The periods and single quotes around e.g. and i.e. are literal characters in the
        ' message.
        applicationObject.Selection.TypeText("Use 'e.g.' to clarify a preceding statement by citing an example. Use 'i.e.' to clarify a preceding statement by expanding or restating the statement more specifically.")

        'WRITE COUNT TO FILE
        If CountsValid Then
            Dim CountsFile As New StreamWriter(FILE_NAME, True)
            CountsFile.WriteLine(CountsArray(TotalCounts))
            CountsFile.Close()
        End If
        ' As in every handler, this increment is the last step, so the next click from any button
        ' grows the array into a fresh slot.
        TotalCounts = TotalCounts + 1

    End Sub

    'END OF ITEMS

#End Region


End Class
