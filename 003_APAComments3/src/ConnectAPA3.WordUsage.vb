' Ribbon callbacks that each attach a fixed grammar note as a Word comment to the current
' selection and record that the note was used. Every handler runs the same sequence. It grows the
' shared CountsArray by one slot at index TotalCounts and fills that slot with a log line naming
' the handler. It then adds the comment and types its text, and when CountsValid is True it
' appends the same line to the file at FILE_NAME. TotalCounts is incremented last, so after a
' handler finishes it points one past the entry just written. The handlers share no other state
' and can be called in any order.
Option Strict Off
Option Explicit On

Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports System.Drawing

Imports Word = Microsoft.Office.Interop.Word
Imports System.IO
Imports System.Windows
Imports System.Math
Imports System.Resources
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word


Partial Public Class ConnectAPA3

#Region "Grammar"
  ''' <summary>
  ''' Attaches a note that the selected word doesn't fit its sentence. It is the template the other
  ''' handlers repeat; they differ only in the log label and the typed text.
  ''' </summary>
  Public Sub WrongWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ' TotalCounts is used as the new upper bound, so the array holds TotalCounts + 1 elements.
    ' With TotalCounts = 0 this makes one slot at index 0; the next call, with TotalCounts = 1,
    ' makes two slots and Preserve keeps entry 0.
    ReDim Preserve CountsArray(TotalCounts)
    ' The log line is the handler name, a space, the UTC time as month.day.year
    ' hours:minutes:seconds, another space, then the document name. The format string ends with a
    ' space, so two spaces separate the time from the name. Reading ActiveDocument with no
    ' document open raises an error here, after the array has grown but before TotalCounts moves,
    ' so the next call reuses that slot.
    CountsArray(TotalCounts) = "WrongWord" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    ' The comment is anchored to the selected range and created without text. TypeText on the next
    ' line then supplies the body, which relies on Word placing the insertion point inside the new
    ' comment, so these two calls must stay in this order.
    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    ' The message ends with a space, and that space is typed into the comment body too.
    applicationObject.Selection.TypeText("Based on the context of the sentence, this isn’t the right word. ")

    ' File logging is optional. When CountsValid is False, the entry is kept only in CountsArray.
    If (CountsValid = True) Then
      ' Passing True opens FILE_NAME for appending and creates it if absent, so earlier lines are
      ' kept and each handler adds one line.
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      ' Close flushes the buffered line and releases the file, so the next handler can open it
      ' again.
      sw.Close()

    End If

    ' This runs only after the comment and the optional file write succeed. If anything earlier
    ' throws, TotalCounts is unchanged, so the next handler's ReDim Preserve keeps the same size
    ' and overwrites the unfinished entry.
    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note asking for a clearer word choice, logged under BetterWord.
  ''' </summary>
  Public Sub BetterWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "BetterWord" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Choose a better word to more clearly or effectively convey this point.")

    ' If opening or writing FILE_NAME throws, for example because another process holds the file,
    ' the Word comment has already been added but TotalCounts is not advanced.
    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note recommending familiar vocabulary, logged under FamiliarWord.
  ''' </summary>
  Public Sub FamiliarWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "FamiliarWord" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Using words with which you are familiar will strengthen your writing and make it easier for your reader to understand.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1
  End Sub

  ''' <summary>
  ''' Attaches a note asking for the possessive noun form. The log label keeps the spelling
  ''' Posessive exactly as the method name, so anything matching log lines must use that spelling.
  ''' </summary>
  Public Sub Posessive(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "Posessive" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Use the possessive noun form.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1
  End Sub

  ''' <summary>
  ''' Attaches a note that the selected word needs no apostrophe, logged under NoApostrphe as
  ''' spelled.
  ''' </summary>
  Public Sub NoApostrphe(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "NoApostrphe" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("An apostrophe is used to make a word possessive; this word should not have an apostrophe.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a three-part note distinguishing there, their and they're, all in a single comment
  ''' body.
  ''' </summary>
  Public Sub ThereTheirTheyre(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "ThereTheirTheyre" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("There refers to a place or direction (there was a dog crossing the road). Their is a plural possessive pronoun. They're is the contraction for they are.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note separating who's from whose, logged under WhosWhose.
  ''' </summary>
  Public Sub WhosWhose(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "WhosWhose" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Who's is the contraction for who is. Whose is possessive that permits the reference to things as well as people.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1


  End Sub

  ''' <summary>
  ''' Attaches a note separating you're from your, logged under YoureYour.
  ''' </summary>
  Public Sub YoureYour(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "YoureYour" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("You're is the contraction for you are. Your is the possessive form of you.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1


  End Sub

  ''' <summary>
  ''' Attaches a note covering it's, its and its', logged under ItsItsIts.
  ''' </summary>
  Public Sub ItsItsIts(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "ItsItsIts" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    ' VB string literals are delimited only by double quotes, so the single quotes and apostrophes
    ' here are typed into the comment as they stand.
    applicationObject.Selection.TypeText("It's means 'it is.' Its is a possessive pronoun, like my or hers. Its' is not a word.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1


  End Sub

  ''' <summary>
  ''' Attaches a note on affect as a verb versus effect as a noun.
  ''' </summary>
  Public Sub AffectEffect(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "AffectEffect" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Most of the time, affect is a verb and effect is a noun. Exceptions are rare.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note contrasting could with can.
  ''' </summary>
  Public Sub CanCould(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "CanCould" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    ' Like the WrongWord message, this text ends with a space that becomes part of the comment.
    applicationObject.Selection.TypeText("Could is used to express uncertainty of ability or commitment. Can is used to express confidence of ability. ")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note contrasting can with may, including the formal request for permission.
  ''' </summary>
  Public Sub CanMay(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "CanMay" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Can is used to express confidence of ability or in casual language a request for permission. May is used to express the probability of ability or event or a request for permission in formal writing. ")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note that who refers to people while that and which refer to animals or things.
  ''' </summary>
  Public Sub WhoThatWhich(ByVal control As Microsoft.Office.Core.IRibbonControl)

    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "WhoThatWhich" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Who refers to a person, 'that' and 'which' refer to an animal or a thing.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note on choosing who versus whom, logged under WhoWhom.
  ''' </summary>
  Public Sub WhoWhom(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "WhoWhom" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Whom' is used when the sentence refers to a person as a him or her, 'who' is used when the sentence refers to a person as a he or she.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1
  End Sub

  ''' <summary>
  ''' Attaches a note that the selected text should be written as two words.
  ''' </summary>
  Public Sub Alot(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "Alot" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("This is two words, not one (a lot).")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note distinguishing already from all ready, with an example sentence for each.
  ''' </summary>
  Public Sub AlreadyAllReady(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "AlreadyAllReady" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    ' This message also ends with a trailing space, which is typed into the comment body.
    applicationObject.Selection.TypeText("Already refers to time (e.g., I already cleaned my room); all ready is an indication of preparation (The students are all ready for the exam). ")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note favouring all right, logged under AlrightAllRight.
  ''' </summary>
  Public Sub AlrightAllRight(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "AlrightAllRight" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("All right means adequate or satisfactory. Alright is not a word.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note distinguishing anyone from any one.
  ''' </summary>
  Public Sub AnyoneAnyOne(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "AnyoneAnyOne" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Anyone is a singular pronoun that is typically used to ascribe an action or characteristic to all people (e.g., anyone would have opened that door). Any one is more dramatic version of any that refers to a person or group.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note distinguishing capital from capitol.
  ''' </summary>
  Public Sub CapitalCapitol(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "CapitalCapitol" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Capital refers to the seat of government (Raleigh is the capital of North Carolina). Capitol is used to refer to the building where legislators meet.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note distinguishing compliment from complement in both their verb and noun uses.
  ''' </summary>
  Public Sub ComplimentComplement(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "ComplimentComplement" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    ' VB strings have no backslash escapes, so something\someone is typed literally, backslash
    ' included.
    applicationObject.Selection.TypeText("Compliment means to praise (verb) or is a positive remark (noun). Complement means to complete or to add to in a different way (verb) or something\someone that completes or adds to in a different way (noun).")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note distinguishing discreet from discrete.
  ''' </summary>
  Public Sub DiscreetDiscrete(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "DiscreetDiscrete" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Discreet means prudent or circumspect. Discrete means separate or distinct.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    TotalCounts = TotalCounts + 1

  End Sub

  ''' <summary>
  ''' Attaches a note on when to use e.g. versus i.e. Its log label is egie, matching the method
  ''' name.
  ''' </summary>
  Public Sub egie(ByVal control As Microsoft.Office.Core.IRibbonControl)
    ReDim Preserve CountsArray(TotalCounts)
    CountsArray(TotalCounts) = "egie" & " " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name
    applicationObject.Selection.Comments.Add((applicationObject.Selection.Range))
    applicationObject.Selection.TypeText("Use 'e.g.' to clarify a preceding statement by citing an example. Use 'i.e.' to clarify a preceding statement by expanding or restating the statement more specifically.")

    If (CountsValid = True) Then
      Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
      sw.WriteLine(CountsArray(TotalCounts))
      sw.Close()

    End If

    ' After this line, TotalCounts is the index that the next handler of any kind will fill.
    TotalCounts = TotalCounts + 1

  End Sub
#End Region

End Class
