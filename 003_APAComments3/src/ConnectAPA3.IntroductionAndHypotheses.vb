' Ribbon button handlers that each place one fixed feedback remark into the open Word document as
' a comment anchored on the current selection, and record that the remark was used. Every handler
' runs the same steps: grow the class-level CountsArray so index TotalCounts exists, store a log
' line made of the handler's name, a UTC timestamp and the active document's name, attach a
' comment to the selection and type the remark into it, append the log line to FILE_NAME when
' CountsValid is set, then advance TotalCounts. CountsArray, TotalCounts, CountsValid, FILE_NAME
' and applicationObject are shared by all handlers in the class, so TotalCounts acts as the next
' free slot and the array grows by one entry per click, in click order.
Imports Extensibility
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Office.Core
Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2, IRibbonExtensibility
    ''' <summary>
    ''' Ribbon callback with the IRibbonControl signature; the control argument is never read, so
    ''' the same remark results whichever button invokes it. This one flags an introduction that is
    ''' too short.
    ''' </summary>
    Public Sub IntrroductionTooShort(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve sets the upper bound to TotalCounts, so earlier entries are kept and
        ' exactly one slot is added; with TotalCounts at 3 the array becomes indices 0 through 3
        ' and slot 3 is the new one.
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp format already ends in a space and another space is appended before the
        ' document name, so two spaces separate the time from the name. UtcNow keeps entries
        ' comparable across time zones. Reading ActiveDocument raises an error when Word has no
        ' open document, which ends the handler before any comment is added or TotalCounts
        ' changes.
        CountsArray(TotalCounts) = "IntrroductionTooShort " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name


        ' The inner With only shortens the Comments reference; the Add and TypeText calls still
        ' name applicationObject.Selection in full.
        With applicationObject.Selection
            With .Comments
                ' Adding a comment without text leaves Word's insertion point inside the new
                ' comment, which is why the TypeText that follows fills the comment body instead
                ' of replacing the selected document text. With a collapsed selection the comment
                ' is anchored at the cursor.
                .Add(applicationObject.Selection.Range)
            End With
            ' This string is the entire comment body; editing it changes what the reader sees but
            ' not the log line, which is keyed by the handler name.
            applicationObject.Selection.TypeText("The introduction is too short. Be sure to include the main points or your paper in the introduction. This will help guide readers through your paper.")
            ' When CountsValid is False the entry still stays in CountsArray; only the file write
            ' is skipped.
            If CountsValid Then
                ' The True argument opens FILE_NAME for appending and creates it if absent, so
                ' each click adds one line after those from earlier clicks.
                Dim sw As New StreamWriter(FILE_NAME, True)
                ' Writes the stored entry instead of rebuilding the string, so the file line and
                ' the in-memory entry carry the same UtcNow value captured once above.
                sw.WriteLine(CountsArray(TotalCounts))
                ' Closing straight after the single write flushes the line before the next handler
                ' reopens the same file.
                sw.Close()
            End If
            ' Incremented last and whether or not the file was written, so the entry written above
            ' is the one built at the old index, and the next handler's ReDim adds a fresh slot
            ' instead of overwriting this one.
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark for papers reporting more than one experiment; the steps match IntrroductionTooShort,
    ''' only the log name and the remark differ.
    ''' </summary>
    Public Sub IntroMultipleExperiments(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' Indexing before this ReDim would throw IndexOutOfRangeException, because when earlier
        ' clicks have filled indices up to TotalCounts - 1 the slot at TotalCounts does not exist
        ' yet.
        ReDim Preserve CountsArray(TotalCounts)
        ' The leading name is the only part of the log line that tells which remark was used, so
        ' each handler needs a distinct one; here it equals the Sub name.
        CountsArray(TotalCounts) = "IntroMultipleExperiments " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("A paper that discusses multiple experiments should reflect the same organized structure as a single-study research paper and should be split into two sections labeled Test or Experiment 1 and Test or Experiment 2 (Chapter 2, 2.09, p. 36).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            ' None of these handlers reset TotalCounts or clear CountsArray, so each click
            ' lengthens the array by one.
            TotalCounts += 1
        End With
    End Sub


    ''' <summary>
    ''' Inserts the expected section order for an experimental paper as a single comment; the
    ''' numbered list is plain text inside the string, not a Word list.
    ''' </summary>
    Public Sub IntroExperimental(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp is taken when the log line is built, before the comment is inserted, so it
        ' records when the click began.
        CountsArray(TotalCounts) = "IntroExperimental " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("The paper order for an experimental paper is as follows: 1) title page; 2) abstract (on a separate page); 3) introduction; 4) method; 5) results; 6) discussion; 7) reference(s) (on a separate page from the body of the paper); 8) footnotes (separate page); and 9) appendices (separate page) (Chapter 2, Figure 2.1, p. 41-59).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark describing what a literature review should contain, for use on the introduction of a
    ''' review paper.
    ''' </summary>
    Public Sub IntroLiteratureReview(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroLiteratureReview " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("A literature review is a critique of published research. This review should inform the reader of previous research conducted in the field relevant to a particular topic. It should analyze and explain any room for improvement in the methods, results, or conclusions that have been drawn (Chapter 1, 1.02, p. 10).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub


    ''' <summary>
    ''' Remark describing what the introduction of an empirical study should present.
    ''' </summary>
    Public Sub IntroEmpiricalStudy(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroEmpiricalStudy " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Empirical studies consist only of primary research (research that is actually conducted by the researcher). The Introduction should consist of the research dilemma, preliminary background, and the intent and necessity behind the research (Chapter 1, 1.01, p. 10).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub


    ''' <summary>
    ''' Remark describing the content expected from a case study.
    ''' </summary>
    Public Sub IntroCaseStudy(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroCaseStudy " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Case studies contain information regarding studies conducted on individuals or a specific group. A case study may identify a lack of information in an important area or introduce an effective theory or application that solves a problem (Chapter 1, 1.05, p. 11).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub


    ''' <summary>
    ''' Remark describing what a theoretical article does with published research.
    ''' </summary>
    Public Sub IntroTheoreticalStudy(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "IntroTheoreticalStudy " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Theoretical articles take published research and combine the information and conclusions to further an already existing theory or to develop a new theory (Chapter 1, 1.03, p. 10).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Praise for the opening of the introduction; positive and critical remarks are logged the
    ''' same way, told apart only by the handler name at the start of the entry.
    ''' </summary>
    Public Sub Opening(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Opening " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Really nice opening to your introduction!")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Short praise for how the literature is organized; the comment is just the one sentence.
    ''' </summary>
    Public Sub GoodOrganization(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GoodOrganization " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Good organization of the literature.")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Short praise for the literature review, logged under its own name so its use can be counted
    ''' separately from GoodOrganization.
    ''' </summary>
    Public Sub GreatLiteratureReview(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "GreatLiteratureReview " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Great literature review!")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark that the hypothesis is not adequately supported by the literature review, though the
    ''' log name speaks of inadequate literature.
    ''' </summary>
    Public Sub InadequateLiterature(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "InadequateLiterature " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("The hypothesis should be logically derived based on the literature review. Your review and/or organization of the literature doesn't support this hypothesis adequately (Chapter 2, 2.05, p. 28).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark asking for a developed rationale behind each hypothesis or research question.
    ''' </summary>
    Public Sub Rationale(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Rationale " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Each hypothesis/research question should have clearly developed rationale in the literature review (Chapter 2, 2.05, p. 28).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark about where in the introduction the hypothesis or thesis statement belongs.
    ''' </summary>
    Public Sub Location(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Location " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("The hypothesis or thesis statement should be located towards the end of the introduction after the background information has been given in the beginning of the paper (Chapter 2, 2.05, p. 28).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' The log identifier copies the Sub name character for character, including its spelling, so
    ''' entries match the handler that produced them.
    ''' </summary>
    Public Sub MultipleHyotheses(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MultipleHyotheses " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("In the case of multiple hypotheses within one paper make sure background information and rationale are efficiently explained for each hypothesis (Chapter 2, 2.05, p. 28).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark that the hypothesis or thesis statement is missing; it carries no page reference,
    ''' unlike most remarks in this group.
    ''' </summary>
    Public Sub HypothesisThesisMissing(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "HypothesisThesisMissing " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("The hypothesis or thesis statement is missing.")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark asking for a clearer and more concise hypothesis.
    ''' </summary>
    Public Sub Unclear(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Unclear " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("The hypothesis needs to be clearer and more concise (Chapter 2, 2.05, p. 28).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark asking that terms in the hypothesis that act as operational definitions be explained.
    ''' </summary>
    Public Sub OperationallyDefineTerms(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "OperationallyDefineTerms " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("If a hypothesis or thesis statement contains words or concepts that would be considered operational definitions, these definitions need to be explained as well.")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark on how the method section should be divided; despite the name, it concerns the method
    ''' section rather than the introduction.
    ''' </summary>
    Public Sub Organization(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Organization " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("The method section should be split into several different subcategories with two different emphases: one emphasis describing participants and the other describing the procedure (Chapter 2, 2.06, p. 28) (Figure 2.1 pp. 44-45). It is common for it to be in in three main subsections including a) Participants, b) Instruments, and c) Procedure.")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark listing the subsections a method section should cover, so the study can be understood
    ''' and repeated.
    ''' </summary>
    Public Sub MethodIncludes(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "MethodIncludes " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Subsections should cover a) experimental manipulations or interventions, b) sampling procedures/size, c) measurement approaches, and d) research design/procedure. The methodology should be stated with clarity so the study is understandable and repeatable (Chapter 2, 2.06, p. 28) (Figure 2.1 pp. 44-45).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark asking for participant characteristics and demographics to be described in the method
    ''' section.
    ''' </summary>
    Public Sub Participants(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Participants " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            applicationObject.Selection.TypeText("Important characteristics of the participants or subjects are discussed thoroughly in the method section of the paper. Any important demographic characteristics of the participant population are thoroughly described because it is important to illustrate the representativeness of the sample (Chapter 2, Section 2.06, p. 29) (Figure 2.1 pp. 44-45 and Figure 2.2 pp. 54-56).")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
    ''' <summary>
    ''' Remark asking how participants were recruited to be explained.
    ''' </summary>
    Public Sub Recruiting(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Recruiting " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            With .Comments
                .Add(applicationObject.Selection.Range)
            End With
            ' The string ends in two spaces, and they become part of the typed comment text.
            applicationObject.Selection.TypeText("The process, requirements, and regulations used in recruiting participants should be clarified in this section.  ")
            If CountsValid Then
                Dim sw As New StreamWriter(FILE_NAME, True)
                sw.WriteLine(CountsArray(TotalCounts))
                sw.Close()
            End If
            TotalCounts += 1
        End With
    End Sub
End Class
