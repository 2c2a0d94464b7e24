' Word COM add-in whose ribbon buttons each attach a Word comment holding fixed APA-style feedback
' to the current selection and log the click to a local text file. OnConnection runs first: it
' sets the shared isEnabled flag through a calendar cutoff or a registry-stored start time, then
' stores the Word Application object that the button handlers later use. EnableButton reports
' isEnabled to the ribbon, whose markup GetCustomUI supplies. Each handler grows CountsArray by
' one slot and fills it. It appends that record to the stats file if the folder existed when the
' class loaded, then advances TotalCounts.
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO

Imports System.Reflection
Imports System.Drawing
Imports Microsoft.Win32

<GuidAttribute("32C4DDE8-46D9-4358-BD83-4E0529B15AB5"), ProgIdAttribute("APAComments3.ConnectAPA3")> _
Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility


    ''' <summary>
    ''' Set only in OnConnection, and every button handler dereferences it, so no handler can work
    ''' before Word has connected the add-in.
    ''' </summary>
    Dim applicationObject As Word.Application
    Dim addInInstance As Object
    ''' <summary>
    ''' Only the exact string "Date" selects the calendar check in OnConnection; any other value
    ''' selects the registry day-count check.
    ''' </summary>
    Private ValidationType As String = "Date" 'Day or Date'
    ''' <summary>
    ''' Starts True and is overwritten by whichever validation routine runs; EnableButton returns it
    ''' unchanged.
    ''' </summary>
    Dim isEnabled As Boolean = True
    ''' <summary>
    ''' Compared with whole elapsed days using a strict greater-than, so exactly MAX_DAYS days still
    ''' passes.
    ''' </summary>
    Dim MAX_DAYS As Integer = 375 'The number of days you want the trial to last'
    ''' <summary>
    ''' The three exp fields together form the cutoff for ValidateTrialDateVersion; the cutoff day
    ''' itself still passes.
    ''' </summary>
    Dim expyear As Integer = 2013
    Dim expmonth As Integer = 1
    Dim expday As Integer = 31
    ''' <summary>
    ''' Holds one record per button click in this session, in memory only; the handlers resize it
    ''' before each write, so its initial size does not matter.
    ''' </summary>
    Dim CountsArray(1) As String
    ''' <summary>
    ''' Index of the next record to fill, which also equals the number of clicks handled so far.
    ''' </summary>
    Dim TotalCounts As Integer = 0
    ''' <summary>
    ''' Opened in append mode by the handlers, which creates the file if it is missing but needs its
    ''' folder to exist.
    ''' </summary>
    Dim FILE_NAME As String = "C:\ProgramData\Microsoft\OFFICE\DATA\gradeassiststats.txt"
    ''' <summary>
    ''' Evaluated once when the class is constructed; a folder created later does not turn logging
    ''' on for the current session.
    ''' </summary>
    Dim CountsValid As Boolean = Directory.Exists("C:\ProgramData\Microsoft\OFFICE\DATA")
    ''' <summary>
    ''' Subkey of HKEY_CURRENT_USER read by the day-count check; if it cannot be opened the add-in
    ''' is disabled.
    ''' </summary>
    Private ReadOnly REGKEY As String = "SOFTWARE\\SelneTra\\GradeAssistAPA3"
    ''' <summary>
    ''' These IDTExtensibility2 members are required by the interface and do nothing here.
    ''' </summary>
    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
    End Sub

    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
    End Sub


    ''' <summary>
    ''' Word calls this when it loads the add-in. The validation does not touch applicationObject,
    ''' so running it before the assignment is harmless.
    ''' </summary>
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        If ValidationType = "Date" Then
            ValidateTrialDateVersion()
        Else
            ValidateTrialDayVersion()
        End If
        applicationObject = CType(application, Word.Application)
        addInInstance = addInInst
    End Sub

    ''' <summary>
    ''' Compares year, then month, then day, so a later field matters only when the earlier ones
    ''' match. With the same year and month, a day one past expday disables; any earlier year
    ''' enables. The final Else can set the flag back to True.
    ''' </summary>
    Public Sub ValidateTrialDateVersion()

        Dim day As Integer
        Dim thedate As Date = Date.Now 'Set to current date'

        day = thedate.Day
        Dim month As Integer = thedate.Month
        Dim year As Integer = thedate.Year
        If year > expyear Then
            isEnabled = False
        ElseIf year = expyear And month > expmonth Then
            isEnabled = False
        ElseIf year = expyear And month = expmonth And day > expday Then
            isEnabled = False
        Else
            isEnabled = True
        End If

    End Sub
    Public Sub ValidateTrialDayVersion()
        ' The key is opened with write access although this routine only reads from it.
        Dim key As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(REGKEY, True)
        If key Is Nothing Then
            isEnabled = False
        Else

            Dim tempdays As Long = 0
            ' If the "date" value is absent, GetValue returns Nothing and CLng turns that into 0.
            ' That makes the start time the earliest DateTime, so the elapsed days far exceed
            ' MAX_DAYS and the add-in is disabled. A non-numeric value throws out of OnConnection.
            tempdays = CLng(key.GetValue("date"))
            ' The stored number is read as DateTime ticks, in 100-nanosecond units.
            Dim daysinstalled As New DateTime(tempdays)
            ' TimeSpan.Days truncates toward zero, so 375.9 elapsed days count as 375 and still
            ' pass.
            Dim totaldays As TimeSpan = DateTime.Now - daysinstalled

            If totaldays.Days > MAX_DAYS Then
                isEnabled = False
            ElseIf totaldays.Days < 0 Then
                isEnabled = False
            Else
                ' Inside the day window the calendar cutoff also applies, so both checks must pass
                ' for the flag to stay True.
                ValidateTrialDateVersion()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Reports the flag fixed at connection time; it is not recomputed, so a session that passed
    ''' validation stays enabled until Word reloads the add-in.
    ''' </summary>
    Public Function EnableButton(ByRef control As IRibbonControl) As Boolean

        Return isEnabled
    End Function
    Private Function GetVisible(ByVal control As IRibbonControl) As Boolean
        Return Nothing
    End Function
    ''' <summary>
    ''' The ribbon XML comes from a project resource. The callback names it references are matched
    ''' by name against this class's public methods.
    ''' </summary>
    Public Function GetCustomUI(ByVal RibbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
        Return My.Resources.Ribbon
    End Function

    ''' <summary>
    ''' Resource names are prefixed with the root namespace, so imageName must include any
    ''' extension. A missing resource yields a null stream, and constructing the Bitmap then fails.
    ''' </summary>
    Public Function LoadImage(ByVal imageName As String) As System.Drawing.Bitmap
        Dim assembly As [Assembly] = [Assembly].GetExecutingAssembly()
        Dim stream As Stream = assembly.GetManifestResourceStream(("APAComments3." + imageName))
        Dim imageRef As Bitmap = New Bitmap(stream)
        Return imageRef
    End Function
    ''' <summary>
    ''' Header shows the pattern every feedback handler below repeats; only the record label and the
    ''' comment text differ.
    ''' </summary>
    Public Sub Header(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, making room for exactly this record.
        ' On the first click TotalCounts is 0, so the array holds a single slot at index 0; on the
        ' second it grows to two.
        ReDim Preserve CountsArray(TotalCounts)
        ' Record layout: label, UTC time in month.day.year form followed by a space, another
        ' space, then the document name, so two spaces precede the name. With no document open,
        ' ActiveDocument throws before anything is inserted.
        CountsArray(TotalCounts) = "Header " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            ' Adding the comment on the selection's range moves the selection into the new
            ' comment, which is why the following TypeText writes the feedback into the comment
            ' body and not into the document text.
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The title page should include a running head, which is a shortened " & _
            "title at the top of the page and is flush left in the header on the title page (Chapter 8, 8.03, p. 229) (Figure 2.1, p. 41).")
            If CountsValid Then
                ' Opened in append mode and closed right after one line, so the file is not held
                ' open between clicks. An exception in WriteLine would skip Close.
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            ' Incremented only after the record has been stored and written, so the index used
            ' above always names this click's slot.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Same sequence as Header, logged under the label PageNumbers.
    ''' </summary>
    Public Sub PageNumbers(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PageNumbers " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The title page and all subsequent pages should always contain a page number located flush right in the header (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under RHLength; the 50-character figure is only feedback text, and nothing here
    ''' measures the running head.
    ''' </summary>
    Public Sub RHLength(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RHLength " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("A running head should be no more than 50 characters (Chapter 8, 8.03, p. 229) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The single quotes inside this feedback are ordinary characters within the VB string literal
    ''' and need no escaping.
    ''' </summary>
    Public Sub RHCapitalization(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "RHCapitalization " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Running head should be written with a lowercase 'h' and the title that follows should " & _
            "be in all capital letters (e.g., 'Running head: RUNNING HEAD IS ALL CAPITAL LETTERS') (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Same add-comment-then-log sequence; the record label always matches the method name, which
    ''' keeps stats lines traceable to their button.
    ''' </summary>
    Public Sub SubsequentPages(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "SubsequentPages " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The running head appears on all subsequent pages absent the words 'Running head:' (e.g., " & _
                    "'RUNNING HEAD IS ALL CAPITAL LETTERS') (Chapter 2, 2.01, p. 23) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under Title. The feedback text contains two spaces before its first citation, and
    ''' they are typed into the comment exactly as written.
    ''' </summary>
    Public Sub Title(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Title " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The title summarizes the paper and its focus.  (Chapter 2, 2.01, p. 23) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The 12-word limit appears only in the typed text; the selection is not inspected.
    ''' </summary>
    Public Sub TitleLength(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitleLength " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The title should be 12 words or less (Chapter 2, 2.01, p. 23) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The feedback literal ends with a trailing space, which becomes part of the comment.
    ''' </summary>
    Public Sub TitleAbbreviation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitleAbbreviation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("A good title will not contain abbreviations (Chapter 2, 2.01, p. 23) (Figure 2.1, p. 41). ")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under TitlePosition, using the same per-click append to FILE_NAME.
    ''' </summary>
    Public Sub TitlePosition(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitlePosition " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The title should be centered on the top half of the page (Chapter 2, 2.01, p. 23) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under TitleCapitalization; the selection's text is left untouched apart from the
    ''' attached comment.
    ''' </summary>
    Public Sub TitleCapitalization(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TitleCapitalization " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The first letter of major words should be capitalized (Chapter 2, 2.01, p. 23) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The literal uses a typographic apostrophe in the second "author’s", which Word receives
    ''' unchanged.
    ''' </summary>
    Public Sub AuthorNames(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AuthorNames " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The authors' name should appear in a byline as such: author’s " & _
            "first name, middle initial(s), and last name (Chapter 2, 2.02, pp. 23-24) (see Table 2.1).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Same pattern; the typed text again contains a typographic apostrophe.
    ''' </summary>
    Public Sub AuthorNoTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AuthorNoTitles " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Do not include author’s titles or degrees in the byline (Chapter 2, 2.02, pp. 23-24) (see Table 2.1).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under Affiliation; the two concatenated literals form one comment paragraph.
    ''' </summary>
    Public Sub Affiliation(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Affiliation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The location of each researcher during the time of the study is the researchers' institutional " & _
            "affiliation and should be included in the byline (Chapter 2, 2.02, pp. 23-24) (see Table 2.1).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Unlike the style-rule handlers, this feedback carries no manual citation.
    ''' </summary>
    Public Sub BoringTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "BoringTitle " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The title needs to be more compelling to encourage potential readers to move beyond the first page.")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Positive feedback handler; its click is logged the same way as the corrective ones.
    ''' </summary>
    Public Sub GoodTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodTitle " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Really great title. It describes the content of your paper in a compelling way.")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under GreatTitlePage, with the shortest feedback text of the set.
    ''' </summary>
    Public Sub GreatTitlePage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GreatTitlePage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Great APA style on the title page!")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Logged under Heading, although the text concerns the abstract heading specifically.
    ''' </summary>
    Public Sub Heading(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Heading " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The abstract heading should be in non-bold regular font. It is not considered in the levels of headings for the paper (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The line-continued literal is joined with &amp;, producing a single comment sentence.
    ''' </summary>
    Public Sub NoIndent(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "NoIndent " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("The abstract is left justified and should not have an indentation " & _
            "(Chapter 2, 2.04, p. 27) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The word range appears only in the feedback; no word count of the selection is taken.
    ''' </summary>
    Public Sub AbstractLength(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "AbstractLength " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name
        With applicationObject.Selection.Comments
            .Add(applicationObject.Selection.Range)
            applicationObject.Selection.TypeText("Abstracts are typically between 150 and 250 words (Chapter 2, 2.04, p. 27) (Figure 2.1, p. 41).")
            If CountsValid Then
                Dim Writer = New StreamWriter(FILE_NAME, True)
                Writer.WriteLine(CountsArray(TotalCounts))
                Writer.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
End Class
