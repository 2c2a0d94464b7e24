Imports System
Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports stdole
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.Drawing
Imports CustomComments

Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments

#Region "Members"

#End Region

    ''' <summary>
    ''' Ribbon button callback; control is not used. Every handler keeps this order: store the
    ''' entry, add the comment, type the remark into it, append the entry to the file if logging is
    ''' on, then advance TotalCounts. A change to the order in one handler should be made in all of
    ''' them.
    ''' </summary>
    Sub PunctEmDash(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        ' The ReDim above keeps the earlier entries and resizes the array to TotalCounts + 1
        ' elements, so index TotalCounts is the one new slot. For example, with TotalCounts = 3
        ' the array runs from 0 to 3. The label is this handler's name. The format ends with a
        ' space and another " " follows, so the time and the document name are separated by two
        ' spaces. HH gives a 24-hour UTC time.
        CountsArray(TotalCounts) = "PunctEmDash " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        ' The range is taken before Add, while the selection still covers the marked text. Add
        ' moves the selection into the new comment.
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        ' This must come after Add, when the selection is inside the comment, so the remark
        ' becomes the comment's text. If it ran before Add, it would type into the student's text
        ' at the selection.
        applicationObject.Selection.TypeText("Use an em dash ( — ) to add text to a sentence that supplements or diverges from the main clause. No spaces should appear to either side of the em dash.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            ' This writes the slot filled above. It depends on TotalCounts not having been
            ' incremented yet. Append mode (True) adds to an existing file and creates the file if
            ' it is missing. Opening and closing the file on each click puts each line on disk
            ' right away.
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        ' The increment comes last so the write above uses the current slot. If an earlier step
        ' throws, this line is skipped and the next click reuses the same slot, even if the
        ' comment was already added.
        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "Spelling".
    ''' </summary>
    Sub Spelling(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Spelling " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("This word is misspelled.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "Singular".
    ''' </summary>
    Sub Singular(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Singular " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("The word should be singular.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "Plural".
    ''' </summary>
    Sub Plural(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Plural " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("The word should be plural.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub


    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "SubjectVerbAgreement".
    ''' </summary>
    Sub SubjectVerbAgreement(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SubjectVerbAgreement " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("The singular and plural forms of subject and verb must agree.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "EditOneWord".
    ''' </summary>
    Sub EditOneWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditOneWord " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("This should be one word.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "EditTwoWords".
    ''' </summary>
    Sub EditTwoWords(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditTwoWords " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("This should be two words.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "WrongWord".
    ''' </summary>
    Sub WrongWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WrongWord " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Based on the context of the sentence, this isn’t the right word. ")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "BetterWord".
    ''' </summary>
    Sub BetterWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BetterWord " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Choose a better word to more clearly or effectively convey this point.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "FamiliarWord".
    ''' </summary>
    Sub FamiliarWord(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FamiliarWord " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Using words with which you are familiar will strengthen your writing and make it easier for your reader to understand.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "Posessive", spelled as the Sub
    ''' name, so renaming the Sub changes the label in new log lines.
    ''' </summary>
    Sub Posessive(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Posessive " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Use the possessive noun form.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "NoApostrphe", spelled as the Sub
    ''' name.
    ''' </summary>
    Sub NoApostrphe(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoApostrphe " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("An apostrophe is used to make a word possessive; this word should not have an apostrophe.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "ThereTheirTheyre".
    ''' </summary>
    Sub ThereTheirTheyre(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ThereTheirTheyre " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("There refers to a place or direction (there was a dog crossing the road). Their is a plural possessive pronoun. They're is the contraction for they are.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "WhosWhose".
    ''' </summary>
    Sub WhosWhose(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WhosWhose " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Who's is the contraction for who is. Whose is possessive that permits the reference to things as well as people.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "YoureYour".
    ''' </summary>
    Sub YoureYour(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "YoureYour " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("You're is the contraction for you are. Your is the possessive form of you.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "ItsItsIts".
    ''' </summary>
    Sub ItsItsIts(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ItsItsIts " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("It's means 'it is.' Its is a possessive pronoun, like my or hers. Its' is not a word.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "AffectEffect".
    ''' </summary>
    Sub AffectEffect(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AffectEffect " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Most of the time, affect is a verb and effect is a noun. Exceptions are rare.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "CanCould".
    ''' </summary>
    Sub CanCould(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CanCould " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Could is used to express uncertainty of ability or commitment. Can is used to express confidence of ability. ")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "CanMay".
    ''' </summary>
    Sub CanMay(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "CanMay " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Can is used to express confidence of ability or in casual language a request for permission. May is used to express the probability of ability or event or a request for permission in formal writing. ")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "WhoThatWhich".
    ''' </summary>
    Sub WhoThatWhich(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WhoThatWhich " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Who refers to a person, 'that' and 'which' refer to an animal or a thing.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "WhoWhom".
    ''' </summary>
    Sub WhoWhom(ByVal control As Microsoft.Office.Core.IRibbonControl)

        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "WhoWhom " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("Whom' is used when the sentence refers to a person as a him or her, 'who' is used when the sentence refers to a person as a he or she.")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub

    ''' <summary>
    ''' Same steps and order as PunctEmDash. The entry is labeled "Alot".
    ''' </summary>
    Sub Alot(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'Store the type of the count in the array
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Alot " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        Dim currentComment As Microsoft.Office.Interop.Word.Comments
        Dim selectR As Microsoft.Office.Interop.Word.Range
        Dim countsFile As StreamWriter

        'Make a new comment
        currentComment = applicationObject.Selection.Comments
        selectR = applicationObject.Selection.Range

        currentComment.Add(selectR)
        applicationObject.Selection.TypeText("This is two words, not one (a lot).")

        'Update the counts file (record)
        If CountsValid Then
            'Write to the counts file immediately...
            countsFile = New StreamWriter(FILE_NAME, True)
            countsFile.WriteLine(CountsArray(TotalCounts))
            countsFile.Close()
        End If

        TotalCounts = TotalCounts + 1
    End Sub
End Class
