Option Strict Off
Option Explicit On

Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports CustomComments
Imports Microsoft.Win32
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO
Imports System.Runtime.InteropServices.Marshal

Partial Public Class ConnectTur36


    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility
    Implements CustomComments.IComments
    
    'This is the array and variables for keeping track of the users comment selection. 
    'Do Not DELTE


    ''' <summary>
    ''' Ribbon callback for one feedback button; the control argument is not used. Every handler in
    ''' this class runs the same four steps in the same order: record the entry, insert the comment,
    ''' optionally append to the log, then advance the counter.
    ''' </summary>
    Public Sub FontSizeSmaller(ByVal control As IRibbonControl) 

        ' ReDim Preserve with upper bound TotalCounts grows the array by exactly one slot and
        ' keeps the earlier entries. It also allocates the array on the first click, when
        ' TotalCounts is 0 and CountsArray is still Nothing, so it must run before the assignment
        ' below.
        ReDim Preserve CountsArray(TotalCounts)
        ' Each entry is the label, the UTC time and the document name. The format string already
        ' ends in a space and another " " is appended, so two spaces come before the name, for
        ' example "FontSizeSmaller MM.dd.yyyy HH:mm:ss  Paper.docx" with the fields filled in. The
        ' ":" separators follow the current culture's time separator. Name carries no folder path.
        CountsArray(TotalCounts) = "FontSizeSmaller" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' Comments.Add leaves the selection inside the new comment, so the TypeText call after it
        ' fills the comment body. Swapping these two steps would type the feedback into the paper
        ' itself.
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Decrease the size of this selection to differentiate it from the surrounding text.")

        ' Only the disk write is gated by this flag; CountsArray gains an entry on every click
        ' whether logging is on or off.
        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            ' The writer was opened in append mode, which creates the file if it is missing and
            ' otherwise adds to the end. It is opened and closed on every click, so each line is
            ' on disk before the next click. The index still points at the entry just built,
            ' because the increment comes after.
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        ' This must stay last. If any earlier step throws, the counter is left unchanged and the
        ' next click overwrites the same slot. After each completed click, CountsArray holds
        ' exactly TotalCounts entries.
        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same four steps as FontSizeSmaller. The log label is a literal copy of the method name, so
    ''' renaming the method does not change the log.
    ''' </summary>
    Public Sub FontFaceComplicated(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontFaceComplicated" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("This font is too complicated or fancy for use in an academic paper. Please select a more appropriate font, such as Times New Roman.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "FontFaceReRead".
    ''' </summary>
    Public Sub FontFaceReRead(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FontFaceReRead" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Your font appears to be incorrect. Please re-read the assignment instructions to correct this error.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "Nice".
    ''' </summary>
    Public Sub Nice(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Nice" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Nice.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "Good".
    ''' </summary>
    Public Sub Good(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Good" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Good.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "Excellent".
    ''' </summary>
    Public Sub Excellent(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Excellent" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Excellent!")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "GreatPoint".
    ''' </summary>
    Public Sub GreatPoint(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GreatPoint" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Great point!")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "Ilike", spelled exactly as the method.
    ''' </summary>
    Public Sub Ilike(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Ilike" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("I really like this!")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "GoodRationale".
    ''' </summary>
    Public Sub GoodRationale(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodRationale" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Good line of thinking.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "NiceSentence".
    ''' </summary>
    Public Sub NiceSentence(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NiceSentence" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Nice sentence.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "ReallyGoodWord".
    ''' </summary>
    Public Sub ReallyGoodWord(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "ReallyGoodWord" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Really good word choice!")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "Elaborate".
    ''' </summary>
    Public Sub Elaborate(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Elaborate" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Elaborate on this a bit more.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    
    ''' <summary>
    ''' Same steps as FontSizeSmaller. Only a comment is added; the selected text itself is not
    ''' deleted.
    ''' </summary>
    Public Sub EditDelete(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditDelete" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Delete.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller. The document text is left unchanged, and only the comment
    ''' suggests the space.
    ''' </summary>
    Public Sub EditAddSpace(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditAddSpace" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Add a space here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditRemoveextraspace".
    ''' </summary>
    Public Sub EditRemoveextraspace(ByVal control As IRibbonControl)

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditRemoveextraspace" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("There is an unnecessary space here; delete it.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditPeriod".
    ''' </summary>
    Public Sub EditPeriod(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditPeriod" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a period here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditComma".
    ''' </summary>
    Public Sub EditComma(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditComma" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a comma here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditQuestionMark".
    ''' </summary>
    Public Sub EditQuestionMark(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditQuestionMark" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a question mark here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller. The log label keeps the method's spelling,
    ''' "EditExclmationMark", so any search of the log must use that spelling.
    ''' </summary>
    Public Sub EditExclmationMark(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditExclmationMark" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use an exclamation mark here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditColon".
    ''' </summary>
    Public Sub EditColon(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditColon" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a colon here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditSemicolon".
    ''' </summary>
    Public Sub EditSemicolon(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditSemicolon" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a semicolon here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditSingleQuote".
    ''' </summary>
    Public Sub EditSingleQuote(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditSingleQuote" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a single quotation mark here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub


    ''' <summary>
    ''' Same steps as FontSizeSmaller; the log label is "EditDoubleQuotation".
    ''' </summary>
    Public Sub EditDoubleQuotation(ByVal control As IRibbonControl) 

        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "EditDoubleQuotation" & " " & System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)

        'This is a comment that I want to leave
        applicationObject.Selection.TypeText("Use a double quotation mark here.")

        If CountsValid = True Then
            ' This is for writing to the file, so that I can track how often I click on them
            Dim sw As StreamWriter = New StreamWriter(FILE_NAME, True)
            sw.WriteLine(CountsArray(TotalCounts))
            sw.Close()
        End If

        TotalCounts = TotalCounts + 1

    End Sub

End Class
