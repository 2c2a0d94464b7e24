Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Extensibility
Imports Microsoft.Office.Core
Imports WordStandIn

' The tests change the working directory, where the add-ins look for the usage log folder: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins an add-in to a stand-in Word document as the host does, and the checks that every add-in shares.
''' </summary>
Friend Module AddIn
    Public Const LogFolder As String = "C:\ProgramData\Microsoft\OFFICE\DATA"
    Public Const LogFile As String = "C:\ProgramData\Microsoft\OFFICE\DATA\gradeassiststats.txt"

    ''' <summary>
    ''' Builds the add-in as Word loads it, in a new, empty working directory that is also the user's
    ''' application-data folder, once prepare (if given) has set that directory up, and connects it to document.
    ''' </summary>
    Public Function Connect(Of T As {IDTExtensibility2, New})(document As WordDocument, Optional prepare As Action = Nothing) As T
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Environment.CurrentDirectory)
        If prepare IsNot Nothing Then prepare()
        Dim connected As New T()
        connected.OnConnection(New WordApplication(document), ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
        Return connected
    End Function

    Public Sub MakeLogFolder()
        Directory.CreateDirectory(LogFolder)
    End Sub

    Public Function Paper() As WordDocument
        Dim document As New WordDocument("paper.docx", "Their are many reasons to study history.")
        document.Select("Their are")
        Return document
    End Function

    ''' <summary>
    ''' Every callback the ribbon XML names is a public method of the add-in, and every public callback
    ''' (a Sub taking an IRibbonControl) but those in notOnRibbon is the onAction of exactly one button of its name.
    ''' </summary>
    Public Sub AssertRibbonBindsEveryCallback(addIn As IRibbonExtensibility, ParamArray notOnRibbon As String())
        Dim ribbon = XElement.Parse(addIn.GetCustomUI("Microsoft.Word.Document"))
        Dim type = addIn.GetType()
        For Each named In ribbon.DescendantsAndSelf().Attributes().Where(Function(a) Regex.IsMatch(a.Name.LocalName, "^(on|get|load)[A-Z]"))
            Assert.True(type.GetMethod(named.Value, BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing, named.Value)
        Next
        Dim callbacks = type.GetMethods(BindingFlags.Public Or BindingFlags.Instance).
            Where(Function(m) m.ReturnType Is GetType(Void) AndAlso m.GetParameters().Length = 1 AndAlso
                      m.GetParameters()(0).ParameterType Is GetType(IRibbonControl)).
            Select(Function(m) m.Name).Except(notOnRibbon).ToList()
        Dim buttons = ribbon.Descendants().Where(Function(e) e.Attribute("onAction") IsNot Nothing).ToList()
        Assert.Equal(callbacks.Count, buttons.Count)
        For Each name In callbacks
            Assert.Single(buttons, Function(b) b.Attribute("id").Value = name AndAlso b.Attribute("onAction").Value = name)
        Next
    End Sub

    ''' <summary>Every control of the ribbon asks EnableButton, the trial check, but the About group's web-page buttons.</summary>
    Public Sub AssertTrialGuardsAllButTheAboutGroup(addIn As IRibbonExtensibility)
        Dim controls = XElement.Parse(addIn.GetCustomUI("Microsoft.Word.Document")).Descendants().
            Where(Function(e) e.Attribute("onAction") IsNot Nothing OrElse e.Attribute("getContent") IsNot Nothing)
        For Each control In controls
            Assert.Equal(control.Parent.Attribute("id").Value <> "AboutGroup", control.Attribute("getEnabled")?.Value = "EnableButton")
        Next
    End Sub

    ''' <summary>The one comment on "Their are" holds text.</summary>
    Public Sub AssertCommented(document As WordDocument, text As String)
        Dim comment = Assert.Single(document.Comments)
        Assert.Equal("Their are", document.AnchorText(comment))
        Assert.Equal(text, comment.Text)
        Assert.Equal("Their are many reasons to study history.", document.Text)
    End Sub

    ''' <summary>The grammar remark replaced "Their are" in the body, and no comment was added.</summary>
    Public Sub AssertRemarkTypedIntoBody(document As WordDocument)
        Assert.Empty(document.Comments)
        Assert.StartsWith("Improper use of punctuation, grammar, and spelling throughout this paper", document.Text)
        Assert.EndsWith(". many reasons to study history.", document.Text)
    End Sub

    ''' <summary>The usage file holds one line per click, as "Name MM.dd.yyyy HH:mm:ss  paper.docx".</summary>
    Public Sub AssertLogged(ParamArray names As String())
        Dim lines = File.ReadAllLines(LogFile)
        Assert.Equal(names.Length, lines.Length)
        For i = 0 To names.Length - 1
            Assert.Matches("^" & names(i) & " \d\d\.\d\d\.\d{4} \d\d:\d\d:\d\d  paper\.docx$", lines(i))
        Next
    End Sub
End Module
