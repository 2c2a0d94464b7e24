' Three ribbon callbacks each record a usage entry and open a web page in the default browser. An
' entry holds the button name, a UTC timestamp and the active document's name. It goes into the
' shared CountsArray at index TotalCounts and is appended to FILE_NAME when CountsValid is True.
' TotalCounts then advances, so the steps must stay in this order.
Imports Word = Microsoft.Office.Interop.Word
Imports Extensibility

Partial Public Class ConnectAPA3

	Implements Extensibility.IDTExtensibility2
	Implements Microsoft.Office.Core.IRibbonExtensibility

#Region "ConnectAPA3 Members"

#End Region

#Region "Ribbon links via buttons on About Grade Assist Tab"

    'This section logs usage and opens webpages to the linked locations

    'Link to Help (FAQs)
    Public Sub helpbutton2(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ' ReDim Preserve keeps earlier entries and makes TotalCounts the last index; with
        ' TotalCounts = 3 the array gets indexes 0 to 3 and the new entry goes at 3.
        ReDim Preserve CountsArray(TotalCounts)
        ' ActiveDocument raises an error when no document is open, so the name is read only when one is open.
        CountsArray(TotalCounts) = "helpbutton2 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.vendor.example/gradeassist/faq/")
        ' The writer opens FILE_NAME for appending and closes after one line, so each click adds
        ' exactly one line.
        If CountsValid = True Then Dim CountsFile As New System.IO.StreamWriter(FILE_NAME, True) : CountsFile.WriteLine(CountsArray(TotalCounts)) : CountsFile.Close()
        TotalCounts = TotalCounts + 1
    End Sub

    'Link to Product & Updates
    Public Sub helpbutton3(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton3 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.vendor.example/gradeassist/products/")
        If CountsValid = True Then Dim CountsFile As New System.IO.StreamWriter(FILE_NAME, True) : CountsFile.WriteLine(CountsArray(TotalCounts)) : CountsFile.Close()
        TotalCounts = TotalCounts + 1
    End Sub

    'Link to Renew
    Public Sub helpbutton4(ByVal control As Microsoft.Office.Core.IRibbonControl)
        ReDim Preserve CountsArray(TotalCounts)
        CountsArray(TotalCounts) = "helpbutton4 " & DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & If(applicationObject.Documents.Count > 0, applicationObject.ActiveDocument.Name, "")
        Process.Start("http://www.vendor.example/gradeassist/renew/")
        If CountsValid = True Then Dim CountsFile As New System.IO.StreamWriter(FILE_NAME, True) : CountsFile.WriteLine(CountsArray(TotalCounts)) : CountsFile.Close()
        ' The counter moves last so the next click grows the array by one slot.
        TotalCounts = TotalCounts + 1
    End Sub

#End Region


End Class
