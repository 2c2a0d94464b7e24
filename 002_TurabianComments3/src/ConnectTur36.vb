<Runtime.InteropServices.Guid("3830B7E5-2AF5-4506-BD77-4C65A3421B3E"), Runtime.InteropServices.ProgId("TurabianComments3.ConnectTur36")> _
Partial Public Class ConnectTur36
    Implements Extensibility.IDTExtensibility2
    Implements Microsoft.Office.Core.IRibbonExtensibility
    Implements CustomComments.IComments

#Region " member variables"
    Dim applicationObject As Microsoft.Office.Interop.Word.Application
    Dim addInInstance As Object
    Dim ValidationType As String = "Date"
    Dim isEnabled As Boolean = True


    'for trial version only
    Dim MAX_DAYS As Integer = 375
    'for paid year date-based version only
    Dim expyear As Integer = 2012
    Dim expmonth As Integer = 3
    Dim expday As Integer = 31


    'Counter dim's
    Dim CountsArray(1) As String
    Dim TotalCounts As Integer = 0
    Dim FILE_NAME As String = "C:\ProgramData\Microsoft\OFFICE\DATA\gradeassiststats.txt"
    Dim CountsValid As Boolean = IO.Directory.Exists("C:\ProgramData\Microsoft\OFFICE\DATA")
    'REGISTRY KEY FOR THE DAY TRIAL VERSION
    Private ReadOnly REGKEY As String = "SOFTWARE\\SelneTra\\GradeAssistTurabian36LU"
    Private Comments As New CustomComments.Comments


#End Region

#Region " IDTExtensibility2 Methods "
    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
        Dim year, month, day, hour, minute, second, millisec As String
        millisec = Now.Millisecond
        second = Now.Second
        minute = Now.Minute
        hour = Now.Hour
        day = Now.Day
        month = Now.Month
        year = Now.Year

        'STRING NAME FOR THE TIME IN WHICH THE SCORES WERE UPLOADED
        Dim tFileName As String = "ftp://ftp.gradestats.example/ftp/reviewer/" & year & month.PadLeft(2, "0"c) & day.PadLeft(2, "0"c) & hour.PadLeft(2, "0"c) & minute.PadLeft(2, "0"c) & second.PadLeft(2, "0"c) & millisec.PadLeft(3, "0"c) & ".txt"
        If IO.File.Exists(FILE_NAME) Then
            Dim ftpWReq As Net.FtpWebRequest
            ftpWReq = System.Net.WebRequest.Create(tFileName)
            ftpWReq.Credentials = New Net.NetworkCredential("FTP_USER", "FTP_PASSWORD")
            ftpWReq.Method = Net.WebRequestMethods.Ftp.UploadFile
            ftpWReq.EnableSsl = True 'the login and the usage file go over TLS

            Dim FileBytes() As Byte = IO.File.ReadAllBytes(FILE_NAME) 'using this method, all bytes of the file are read into FileBytes
            Try
                Using RequestStream As IO.Stream = ftpWReq.GetRequestStream() 'Using the method, set RequestStream 
                    RequestStream.Write(FileBytes, 0, FileBytes.Length) 'Write FileBytes into request stream
                    RequestStream.Close() 'Close the RequestStream

                    IO.File.Delete(FILE_NAME)
                End Using
            Catch ex As Net.WebException
                'the stats file is kept and sent at the next shutdown
            Catch ex As IO.IOException
                'the stats file is kept and sent at the next shutdown
            Catch ex As Security.Authentication.AuthenticationException
                'the server's certificate is not trusted: the stats file is kept and sent at the next shutdown
            End Try
        End If
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

    End Sub
    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete

    End Sub
    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection


    End Sub
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        If ValidationType = "Date" Then
            ValidateTrialDateVersion()
        Else
            ValidateTrialDayVersion()
        End If
        applicationObject = DirectCast(application, Microsoft.Office.Interop.Word.Application)
        addInInstance = addInInst
    End Sub
#End Region

#Region " IRibbonExtensibility Methods "
    Public Sub OnRibbonLoaded(ByVal ribbon As Microsoft.Office.Core.IRibbonUI) Implements CustomComments.IComments.OnRibbonLoaded
        Comments.OnRibbonLoaded(ribbon)
    End Sub


    Public Function RootMenuGetVisible(ByVal control As Microsoft.Office.Core.IRibbonControl) As Boolean Implements CustomComments.IComments.RootMenuGetVisible
        Return Comments.RootMenuGetVisible(control)
    End Function

    Public Function RootMenuGetContent(ByVal control As Microsoft.Office.Core.IRibbonControl) As String Implements CustomComments.IComments.RootMenuGetContent
        Return Comments.RootMenuGetContent(control)
    End Function

    Public Function RootMenuGetLabel(ByVal control As Microsoft.Office.Core.IRibbonControl) As String Implements CustomComments.IComments.RootMenuGetLabel
        Return Comments.RootMenuGetLabel(control)
    End Function

    Public Function RootMenuGetCommentText(ByVal control As Microsoft.Office.Core.IRibbonControl) As String Implements CustomComments.IComments.RootMenuGetCommentText
        Return Comments.RootMenuGetCommentText(control)
    End Function

    Public Sub EditComments(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.EditComments
        Comments.EditComments(control)
    End Sub

    Public Sub InsertCustomComment(ByVal control As Microsoft.Office.Core.IRibbonControl) Implements CustomComments.IComments.InsertCustomComment
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText(Comments.RootMenuGetCommentText(control))
    End Sub

#End Region

#Region " Validation code "

    Public Sub ValidateTrialDateVersion()
        'validate off of the year
        Dim dat As Date = Date.Now
        Dim day As Integer = dat.Day
        Dim mon As Integer = dat.Month
        Dim year As Integer = dat.Year

        If year > Me.expyear Then
            isEnabled = False
        ElseIf year = Me.expyear And mon > Me.expmonth Then
            isEnabled = False
        ElseIf year = Me.expyear And mon = Me.expmonth And day > Me.expday Then
            isEnabled = False
        Else
            isEnabled = True
        End If
    End Sub

    Public Sub ValidateTrialDayVersion()
        'open registry key
        Dim regkey1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(REGKEY, True)

        If regkey1 Is Nothing Then
            'if the registry key is not there, then assume is invalid
            isEnabled = False
        Else
            'got the registry key handle
            Dim value As Long = 0
            'registry key was retrieved. Get value
            value = regkey1.GetValue("date")
            Dim firstDate As Date = New Date(value)
            Dim span As TimeSpan = Date.Now - firstDate
            'CHECK THE NUMBER OF DAYS SINCE THE TRIAL HAS BEGAN
            If span.Days > Me.MAX_DAYS Then
                'exceeded the number of days so not enabled
                isEnabled = False
            ElseIf span.Days < 0 Then
                'registry key hacked to future date
                isEnabled = False
            Else
                'can run them under the trial which is tested by date
                ValidateTrialDateVersion()
            End If
        End If
    End Sub

#End Region

#Region "Main Functions"
    'THIS IS A FUNCTION IN THE RIBBON DOCUMENTATION, BUT IS NOT AN ACTUAL CALLBACK
    Public Function EnableButton(ByRef control As Microsoft.Office.Core.IRibbonControl) As Boolean
        Return isEnabled
    End Function

    Private Function GetVisible(ByVal control As Microsoft.Office.Core.IRibbonControl) As Boolean


    End Function

    Public Function GetCustomUI(ByVal RibbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
        Return My.Resources.Ribbon
    End Function

    Public Function LoadImage(ByVal imageName As String) As System.Drawing.Bitmap
        Dim assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        Dim strTemp As IO.Stream = assembly.GetManifestResourceStream("TurabianComments3." & imageName)
        Return New System.Drawing.Bitmap(strTemp)
    End Function

#Region "Paper Title Comments"
    Sub TitlePageRequirements(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "TitlePageRequirements" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Unless otherwise specified by the professor, the title page is typically the " & _
                 "first page of the paper and includes the title and subtitle centered on the upper half of the page. " & _
                "The student's name, course title, and date should be centered on the bottom half of the page " & _
                "(Turabian A.2.1, p. 377-378; see figure A.1).")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub PageNUmbersTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "PageNUmbersTitle" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Don't number the first page unless there are several pages of front-matter before the main text. " & _
                             "Number all of the body pages and end-matter pages (Turabian A.1.4, p. 375-376).")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub TitleCentered(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "TitleCentered" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title and subtitle should be centered on the upper half of the page.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub


    Sub NameTitlepage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "NameTitlepage" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title page/section should include your full name.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub CourseTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "CourseTitle" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title page should include the course title.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub DatePaper(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "DatePaper" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title page should include the date.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub NameCourseDateCentered(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "NameCourseDateCentered" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The student's name, course title, and date should be centered on the bottom half of the page " & _
                            "(Turabian A.2.1, p. 377-378; see figure A.1).")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

#End Region

#Region "Paper Title and Abstract Comments"

    Public Sub TitleContent(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "TitleContent" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title should be both accurate and specific to the content of the paper " & _
                 "(Turabian Chapter 10, 10.3, p. 108). ")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub TitletooLong(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "TitletooLong" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title is too long. A good title is typically no longer than 15 words.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub TitleTooShort(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "TitleTooShort" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title is too short. The title is not sufficiently descriptive of the paper.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub KeyConcepts(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "KeyConcepts" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The key concepts from your paper should be included in the title of your paper.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

    Sub TitleAbbreviations(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "TitleAbbreviations" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Titles with abbreviations and acronyms can reduce title clarity. ")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub


    Sub Subtitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "Subtitle" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Appropriate use of subtitles can prepare the reader for the paper content. A good subtitle would work well here.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub
    Sub BoringTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "BoringTitle" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The title needs to be more compelling to encourage potential readers to move beyond the first page.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub
    Sub CatchyTitle(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "CatchyTitle" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Really great title. It describes the content of your paper in a compelling way.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub
    Sub NiceTitlepage(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "NiceTitlepage" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("Nice work on the title page!")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

#End Region

#Region "Paper Introduction Comments"

    Public Sub IntroductionContext(ByVal control As Microsoft.Office.Core.IRibbonControl)
        'COUNTER SUB WITH FILENAME
        ReDim Preserve CountsArray(TotalCounts) 'Resize and preserve stored values
        CountsArray(TotalCounts) = "IntroductionContext" & " " & Date.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") & " " & Me.applicationObject.ActiveDocument.Name

        'ADD COMMENT TEXT
        applicationObject.Selection.Comments.Add(applicationObject.Selection.Range)
        applicationObject.Selection.TypeText("The introduction should position your paper relative to others' previous work.")

        'WRITE INTO THE FILE 
        If CountsValid = True Then
            Dim sw As IO.StreamWriter 'Creates StreamWriter for file
            sw = New IO.StreamWriter(FILE_NAME, True) 'Sets up stream to write to file
            sw.WriteLine(CountsArray(TotalCounts)) 'Writes line of text to file - do this for every button
            sw.Close() 'Closes file - do this for every button
        End If
        TotalCounts += 1 'increment TotalClicks the "counter" for the array 
    End Sub

#End Region


#End Region

End Class
