' Handles five ribbon button callbacks that each open a web page in the default browser and record
' the click. Each callback runs the same sequence on fields shared across the class. It grows
' CountsArray so index TotalCounts exists and stores a line there naming the button, the time and
' the active document. It then launches the page, appends that line to FILE_NAME when CountsValid
' is true, and only then advances TotalCounts.
Imports Extensibility
Imports Microsoft.Office.Core


Partial Public Class ConnectMLA37
    Implements IDTExtensibility2
    Implements IRibbonExtensibility

    Public Sub suggestcomment(ByVal control As IRibbonControl)
        ' ReDim Preserve with upper bound TotalCounts keeps earlier entries and adds one slot;
        ' with TotalCounts = 3 the array holds indices 0 to 3 and this click goes to index 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' The timestamp is UTC. The trailing space in the format plus the separator puts two
        ' spaces before the document name, which is empty when no document is open.
        CountsArray(TotalCounts) = "suggestcomment" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        Dim sPath As String
        sPath = "http://www.gradetool.example/gradeassist/suggest/"
        ' Process.Start hands the address to the shell, which opens it in the default browser; if
        ' it throws, TotalCounts is not advanced and the next click overwrites this slot.
        System.Diagnostics.Process.Start(sPath)

        If (CountsValid = True) Then

            ' The True argument opens FILE_NAME for appending and creates it if absent, so each
            ' click adds one line after earlier ones.
            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)

            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' Incrementing last keeps TotalCounts equal to the next free index, which the next ReDim
        ' and store rely on.
        TotalCounts = TotalCounts + 1

    End Sub

    Public Sub helpbutton(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        ' Same record format as suggestcomment, with this callback's name as the first field.
        CountsArray(TotalCounts) = "helpbutton" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        Dim sPath As String
        sPath = "http://www.gradetool.example/gradeassist/contact/"
        System.Diagnostics.Process.Start(sPath)


        If (CountsValid = True) Then

            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)

            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        ' As in every callback here, the counter advances whether or not the line was written to
        ' the file.
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub helpbutton2(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton2" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        Dim sPath As String
        sPath = "http://www.gradetool.example/gradeassist/faq/"
        System.Diagnostics.Process.Start(sPath)

        If (CountsValid = True) Then

            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)

            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub helpbutton3(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton3" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        Dim sPath As String
        sPath = "http://www.gradetool.example/gradeassist/products/"
        System.Diagnostics.Process.Start(sPath)

        If (CountsValid = True) Then

            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)

            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

    Public Sub helpbutton4(ByVal control As IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton4" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")

        Dim sPath As String
        sPath = "http://www.gradetool.example/gradeassist/renew/"
        System.Diagnostics.Process.Start(sPath)

        If (CountsValid = True) Then

            Dim objWriter As New System.IO.StreamWriter(FILE_NAME, True)

            objWriter.WriteLine(CountsArray(TotalCounts))
            objWriter.Close()
        End If
        TotalCounts = TotalCounts + 1
    End Sub

End Class
