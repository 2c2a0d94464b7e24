' Ribbon callbacks that each attach a fixed piece of writing advice about numbers, tables and
' figures to the current Word selection as a comment, and record the click in a log. Every handler
' runs the same steps in the same order. It grows the shared CountsArray by one slot at index
' TotalCounts and fills that slot with its own name, a UTC timestamp and the active document's
' name. It then adds a comment anchored to the selection, types the advice into it, appends the
' log entry to FILE_NAME when CountsValid is set, and finally advances TotalCounts. CountsArray,
' TotalCounts, CountsValid, FILE_NAME and applicationObject are class state shared by all
' handlers, so after each completed click TotalCounts equals the number of filled slots.
Option Strict Off
Imports System
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.IO
Imports Microsoft.Office.Interop.Word
Imports System.Windows.Forms

Partial Public Class ConnectAPA3
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility


    ''' <summary>
    ''' The IRibbonControl argument is there to match the ribbon callback signature; no handler in
    ''' this class reads it.
    ''' </summary>
    Public Sub CommonandAcceptedNumbers(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve resizes the array to TotalCounts + 1 elements and keeps earlier entries,
        ' so index TotalCounts is valid. With TotalCounts = 0 the array gets one slot at index 0;
        ' with 3 it grows to four slots, indexes 0 to 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The format string ends in a space and another " " is appended, so two spaces separate
        ' the timestamp from the document name. The time is UTC on a 24-hour clock with the month
        ' first. If no document is open, reading ActiveDocument raises an error before any comment
        ' is added.
        CountsArray(TotalCounts) = "CommonandAcceptedNumbers " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        ' Inside this With block, .Comments is the selection's comment collection; the other calls
        ' spell out applicationObject.Selection in full and reach the same Word selection.
        With applicationObject.Selection
            ' Adding a comment without text leaves the insertion point inside the new comment,
            ' which is why the following TypeText lands in the comment body rather than in the
            ' document text. With an empty selection, the comment is anchored at the insertion
            ' point.
            .Comments.Add(applicationObject.Selection.Range)

            ' The advice is typed as literal text; the chapter, section and page reference is part
            ' of the string, not a field or link.
            applicationObject.Selection.TypeText("When expressing common fractions and commonly recognized numbers write out the number as a word (e.g., one sixth, or Ten Commandments) (Chapter 4, 4.32, p. 112).")

            ' Only the write to disk depends on CountsValid; the in-memory entry stays in
            ' CountsArray either way.
            If CountsValid Then
                ' Passing True opens FILE_NAME in append mode and creates the file if it is
                ' missing, so each click adds one line after the lines from earlier clicks and
                ' sessions.
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                ' Only the entry just stored is written, so entries made while CountsValid was
                ' false never reach the file later.
                oFS.WriteLine(CountsArray(TotalCounts))
                ' Close flushes the buffered line, and the file is reopened on every click rather
                ' than held open.
                oFS.Close()
            End If
            ' The increment comes last, so an exception in any earlier step leaves TotalCounts
            ' unchanged and the next click overwrites the same slot.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Runs the same sequence as CommonandAcceptedNumbers; only the log label and the advice text
    ''' differ.
    ''' </summary>
    Public Sub OrdinalandCardinal(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' The log label is a literal string that matches the method name, so renaming the sub does
        ' not change what the log records.
        CountsArray(TotalCounts) = "OrdinalandCardinal " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            ' Like the fractions advice above, this text cites a section and page. The table and
            ' figure handlers below carry no citation.
            applicationObject.Selection.TypeText("Ordinal numbers should be treated the same as cardinal numbers (e.g., ordinal - sixth grade, cardinal- six grades) (Chapter 4, 4.34, p. 113).")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            ' All handlers share this counter, so CountsArray holds entries from different buttons
            ' in the order they were clicked.
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Attaches general advice on why data displays are used. The text ends with a trailing space,
    ''' and that space becomes part of the comment.
    ''' </summary>
    Public Sub DataDisplaysPurpose(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "DataDisplaysPurpose " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Data displays are important to organize the material and relay the information to the reader, are mathematically efficient, and can lighten up an overwhelming amount of text heavy information in a manuscript by providing visual stimulation. ")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Attaches advice on preparing a data display; as with DataDisplaysPurpose, the string ends
    ''' with a space.
    ''' </summary>
    Public Sub TablesEfficiency(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesEfficiency " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("To efficiently prepare a data display, make sure the design is organized, fulfills a primary purpose, and is flexible for use with different kinds of data. ")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The advice contains a typographic apostrophe, which TypeText inserts as is.
    ''' </summary>
    Public Sub TablesOverUse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesOverUse " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Don’t overuse graphs and tables within your paper because it will disrupt the flow and layout of the paper.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub


    ''' <summary>
    ''' The advice joins the numbering rule with the whole permission sentence that
    ''' TablesFiguresPermission attaches on its own, so one click here covers both.
    ''' </summary>
    Public Sub TablesFiguresNumbering(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFiguresNumbering " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Arabic numerals should be used to number tables and figures in the order that they appear. Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Attaches only the permission sentence, which is also the second half of the
    ''' TablesFiguresNumbering text.
    ''' </summary>
    Public Sub TablesFiguresPermission(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFiguresPermission " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Attaches advice that a figure should add to the text rather than repeat it; the string ends
    ''' with a space.
    ''' </summary>
    Public Sub FigureUse(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureUse " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("A figure within the text of a paper should provide necessary information and add to, without repeating, what is already stated in the text. ")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Attaches advice that a figure needs both a legend and a caption, with the parenthetical
    ''' definitions included in the comment.
    ''' </summary>
    Public Sub FigureDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureDesign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("A figure should contain both a legend (discussion of icons within the figure) and a caption (discussion of figure outside of and below the figure). ")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The text ends with the same sentence on consistent spacing that Figureconsistency attaches
    ''' alone. Choosing this button and then that one would put the sentence in two comments.
    ''' </summary>
    Public Sub FigureStandALone(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "FigureStandALone " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Although discussed and referenced in the text, a figure should be able to stand alone without having read the text. Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' Attaches only the spacing sentence, which FigureStandALone already includes as its second
    ''' sentence.
    ''' </summary>
    Public Sub Figureconsistency(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "Figureconsistency " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub
    ''' <summary>
    ''' The advice bundles four sentences; the last two match the texts of TablesCombine and
    ''' TablesFormat, apart from the trailing space in TablesCombine's string.
    ''' </summary>
    Public Sub TablesText(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesText " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Important highlights of tables should be mentioned in text and the reader should be directed to specific and important information. However, the table itself should not be a repeat of what the text has already explained. If two tables repeat the same data it is best to combine these tables into one. All tables should have the same format throughout the paper.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Attaches only the combining rule, one of the sentences also carried by TablesText.
    ''' </summary>
    Public Sub TablesCombine(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesCombine " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("If two tables repeat the same data it is best to combine these tables into one. ")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Attaches only the uniform-format rule, the last sentence of the TablesText advice.
    ''' </summary>
    Public Sub TablesFormat(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TablesFormat " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("All tables should have the same format throughout the paper.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The string has two spaces between its sentences, and TypeText reproduces them unchanged in
    ''' the comment.
    ''' </summary>
    Public Sub TableDesign(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableDesign " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("The table should contain a limited amount of information and focus on only what is necessary and relevant to the primary purpose.  A table should have a clear and intelligent design that is organized rationally.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Attaches a one-sentence rule on table titles.
    ''' </summary>
    Public Sub TableTitles(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableTitles " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Table titles should be direct and concise with a balance between wordiness and vagueness.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Attaches a one-sentence note on table headings, logged under the label TableHeadings.
    ''' </summary>
    Public Sub TableHeadings(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableHeadings " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Headings within the table provide clarity and establish how the format is structured.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' The short advice on decimal values ends with a trailing space that is kept in the comment.
    ''' </summary>
    Public Sub TableDecimals(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TableDecimals " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("Be consistent with decimal values within the table. ")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this advice speaks to the reader directly and suggests splitting
    ''' the content into several tables or graphs combined with text.
    ''' </summary>
    Public Sub TooComplicated(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "TooComplicated " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("The way you are presenting this concept or data is too complicated or confusing for your readers. Consider separating your data/points into multiple tables or graphs and presenting in combination with text to increase clarity and readability.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' This handler and the two after it type the same sentence, differing only in the medium it
    ''' names: text, a graph or a table.
    ''' </summary>
    Public Sub PresentasText(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasText " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("By presenting this section as text, you may significantly increase its clarity or readability for your audience.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Logged under the label PresentasGraph; the advice names a graph as the medium.
    ''' </summary>
    Public Sub PresentasGraph(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasGraph " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("By presenting this section as a graph, you may significantly increase its clarity or readability for your audience.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub

    ''' <summary>
    ''' Logged under the label PresentasTable; the advice names a table as the medium.
    ''' </summary>
    Public Sub PresentasTable(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "PresentasTable " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & applicationObject.ActiveDocument.Name

        With applicationObject.Selection
            .Comments.Add(applicationObject.Selection.Range)

            applicationObject.Selection.TypeText("By presenting this section as a table, you may significantly increase its clarity or readability for your audience.")

            If CountsValid Then
                Dim oFS As New IO.StreamWriter(FILE_NAME, True)
                oFS.WriteLine(CountsArray(TotalCounts))
                oFS.Close()
            End If
            TotalCounts = TotalCounts + 1
        End With
    End Sub


End Class
