Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports TurabianComments3
Imports <xmlns:ui="http://schemas.microsoft.com/office/2006/01/customui">

Public Class TurabianComments3Tests
    ''' <summary>
    ''' OnBeginShutdown uploads are expected to land in this folder. The shutdown tests count and
    ''' read its files, which may include uploads from earlier runs.
    ''' </summary>
    Private Const StatsFolder As String = "/tmp/gradestats-ftp/ftp/reviewer"
    ''' <summary>
    ''' A saved custom comment is a label, a tab and the comment text. The label becomes the menu
    ''' button's label, and only the text is inserted.
    ''' </summary>
    Private Const ThesisComment As String = "Thesis" & vbTab & "State your thesis in the first paragraph."

    ''' <summary>The ribbon as the add-in sees it: counts its invalidations.</summary>
    Private Class Ribbon
        Implements IRibbonUI
        ''' <summary>
        ''' EditComments is expected to raise this once when the dialog closes with OK and never on
        ''' Cancel.
        ''' </summary>
        Public Invalidated As Integer

        Public Sub Invalidate() Implements IRibbonUI.Invalidate
            Invalidated += 1
        End Sub
    End Class

    ''' <summary>A button of the custom comments menu.</summary>
    Private Class MenuButton
        Implements IRibbonControl
        ''' <summary>
        ''' Id and Tag carry the id and tag attributes of a generated menu button into
        ''' InsertCustomComment, as a real click would.
        ''' </summary>
        Public Property Id As String Implements IRibbonControl.Id
        Public Property Tag As String Implements IRibbonControl.Tag
    End Class

    Private Shared ReadOnly Property CustomCommentsFile As String
        Get
            ' The file sits in a TurabianComments3 folder under the current directory. Passing
            ' SaveThesisComment to Connect writes it before the add-in loads.
            Return Path.Combine(Environment.CurrentDirectory, "TurabianComments3", "CustomComments.txt")
        End Get
    End Property

    Private Shared Sub SaveThesisComment()
        Directory.CreateDirectory(Path.GetDirectoryName(CustomCommentsFile))
        ' Source is written first and Thesis second; the menu labels must keep this order.
        File.WriteAllLines(CustomCommentsFile, {"Source" & vbTab & "Cite your source.", ThesisComment})
    End Sub

    <Fact>
    Public Sub RibbonBindsEveryCallback()
        Dim addIn = Connect(Of ConnectTur36)(Paper())
        ' InsertCustomComment is excluded from the static binding check. It is reached through the
        ' onAction attribute of the buttons that RootMenuGetContent generates.
        AssertRibbonBindsEveryCallback(addIn, NameOf(addIn.InsertCustomComment))
        AssertTrialGuardsAllButTheAboutGroup(addIn)
    End Sub

    <Fact>
    Public Sub CommentButtonsCommentOnTheSelection()
        Dim document = Paper()
        Connect(Of ConnectTur36)(document).ParagraphTooLong(Nothing)
        AssertCommented(document, "In most writing, excessively long paragraphs should be avoided.")
        document = Paper()
        Connect(Of ConnectTur36)(document).AlrightAllRight(Nothing)
        AssertCommented(document, "All right means adequate or satisfactory. Alright is not a word.")
        document = Paper()
        Connect(Of ConnectTur36)(document).DiscreetDiscrete(Nothing)
        AssertCommented(document, "Discreet means prudent or circumspect. Discrete means separate or distinct.")
        document = Paper()
        Connect(Of ConnectTur36)(document).Comment(Nothing)
        ' Comment adds a comment whose text is empty.
        AssertCommented(document, "")
    End Sub

    <Fact>
    Public Sub WholePaperButtonTypesIntoTheBody()
        Dim document = Paper()
        Connect(Of ConnectTur36)(document).GrammaticalDisruption(Nothing)
        AssertRemarkTypedIntoBody(document)
    End Sub

    <Fact>
    Public Sub ClicksAreLoggedWhenTheLogFolderExistsAtLoad()
        Dim document = Paper()
        Dim addIn = Connect(Of ConnectTur36)(document, AddressOf MakeLogFolder)
        addIn.TitlePageRequirements(Nothing)
        document.Select("history")
        addIn.ParagraphTooLong(Nothing)
        AssertLogged("TitlePageRequirements", "ParagraphTooLong")
    End Sub

    <Fact>
    Public Sub TrialThatEndedIn2012DisablesTheButtons()
        Assert.False(Connect(Of ConnectTur36)(Paper()).EnableButton(Nothing))
    End Sub

    <Fact>
    Public Sub LoadImageReturnsThePlaceholder()
        Assert.Equal(16, New ConnectTur36().LoadImage("blank.png").Width)
    End Sub

    <Fact>
    Public Sub SavedCustomCommentsFillTheMenuAndTheChosenOneIsInserted()
        Dim document = Paper()
        Dim addIn = Connect(Of ConnectTur36)(document, AddressOf SaveThesisComment)
        Assert.True(addIn.RootMenuGetVisible(Nothing))
        ' RootMenuGetContent returns menu XML in the customui namespace. The imported ui prefix
        ' lets the axis pick out its button elements.
        Dim buttons = XElement.Parse(addIn.RootMenuGetContent(Nothing)).<ui:button>.ToList()
        Assert.Equal({"Source", "Thesis"}, buttons.Select(Function(b) b.Attribute("label").Value))
        Assert.All(buttons, Sub(b) Assert.Equal("InsertCustomComment", b.Attribute("onAction").Value))

        ' buttons(1) is Thesis. Inserting it comments on the selection with only the text after
        ' the tab.
        addIn.InsertCustomComment(New MenuButton With {.Id = buttons(1).Attribute("id").Value, .Tag = buttons(1).Attribute("tag").Value})
        AssertCommented(document, "State your thesis in the first paragraph.")
    End Sub

    <Fact>
    Public Sub WithoutSavedCommentsTheMenuIsHidden()
        ' When no comments file exists at load, the menu stays hidden.
        Assert.False(Connect(Of ConnectTur36)(Paper()).RootMenuGetVisible(Nothing))
    End Sub

    <Fact>
    Public Sub EditCommentsSavesOnOkAndChangesNothingOnCancel()
        Dim addIn = Connect(Of ConnectTur36)(Paper(), AddressOf SaveThesisComment)
        Dim ribbon As New Ribbon()
        ' The add-in keeps this ribbon so that EditComments can invalidate it after saving.
        addIn.OnRibbonLoaded(ribbon)
        Dim saved = File.ReadAllText(CustomCommentsFile)

        ' The answer is registered before EditComments runs, because EditComments does not return
        ' until the handler clicks a dialog button.
        AnswerDialog(Sub(dialog, grid)
                         ' A row is removed and then Cancel is clicked, so the file must stay
                         ' byte-for-byte the same and the ribbon must not be invalidated.
                         grid.Rows.RemoveAt(0)
                         dialog.CancelButton.PerformClick()
                     End Sub)
        addIn.EditComments(Nothing)
        Assert.Equal(saved, File.ReadAllText(CustomCommentsFile))
        Assert.Equal(0, ribbon.Invalidated)

        ' The rows start as Source and Thesis. Removing row 0 leaves Thesis, whose text column is
        ' then changed, and Evidence is added after it. OK must write those two tab-joined lines,
        ' invalidate once, and regenerate a menu with 2 elements.
        AnswerDialog(Sub(dialog, grid)
                         grid.Rows.RemoveAt(0)
                         grid.Rows(0).Cells(1).Value = "Say what you will show."
                         grid.Rows.Add("Evidence", "Support this claim.")
                         dialog.AcceptButton.PerformClick()
                     End Sub)
        addIn.EditComments(Nothing)
        Assert.Equal({"Thesis" & vbTab & "Say what you will show.", "Evidence" & vbTab & "Support this claim."}, File.ReadAllLines(CustomCommentsFile))
        Assert.Equal(1, ribbon.Invalidated)
        Assert.Equal(2, XElement.Parse(addIn.RootMenuGetContent(Nothing)).Elements().Count())
    End Sub

    ''' <summary>Once the dialog shows, acts on it and its grid as the teacher would.</summary>
    Private Shared Sub AnswerDialog(act As Action(Of Form, DataGridView))
        ' The handler is declared as Nothing first so that the lambda can refer to itself when it
        ' unhooks.
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim dialog = Application.OpenForms.OfType(Of Form)().FirstOrDefault()
                      ' Idle fires repeatedly, including before the dialog appears, so the handler
                      ' waits until there is a visible form.
                      If dialog Is Nothing OrElse Not dialog.Visible Then Return
                      ' The handler is unhooked before acting, so the action runs once even though
                      ' clicking a button raises more idle events.
                      RemoveHandler Application.Idle, handler
                      ' Single requires the dialog to hold exactly one grid.
                      act(dialog, dialog.Controls.OfType(Of DataGridView)().Single())
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    <Fact>
    Public Sub ShutdownUploadsTheUsageFileAndDeletesIt()
        Dim addIn = Connect(Of ConnectTur36)(Paper(), AddressOf MakeLogFolder)
        ' The usage line looks like a logged click ending in a document name. The GUID makes its
        ' content unique so it can be matched among other uploads in the shared folder.
        Dim usage = "TitlePageRequirements 12.15.2026 10:00:00  " & Guid.NewGuid().ToString() & ".docx" & vbCrLf
        File.WriteAllText(LogFile, usage)
        ' The start time is captured before shutdown so that the time in the uploaded file's name
        ' can be bounded.
        Dim started = DateTime.Now
        ' The stand-in server takes the upload only over TLS.
        addIn.OnBeginShutdown(Nothing)
        ' Once it is uploaded, the local usage file must be deleted.
        Assert.False(File.Exists(LogFile))
        Dim uploaded = Assert.Single(Directory.GetFiles(StatsFolder), Function(f) File.ReadAllText(f) = usage)
        ' Named by the time of the upload, hour included, so that uploads in other hours keep their own files.
        Dim named = DateTime.ParseExact(Path.GetFileNameWithoutExtension(uploaded), "yyyyMMddHHmmssfff", Globalization.CultureInfo.InvariantCulture)
        ' The name must fall within one second either side of the shutdown call.
        Assert.InRange(named, started.AddSeconds(-1), DateTime.Now.AddSeconds(1))
    End Sub

    <Fact>
    Public Sub ShutdownWithoutUsageFileUploadsNothing()
        Dim addIn = Connect(Of ConnectTur36)(Paper(), AddressOf MakeLogFolder)
        ' Counting beforehand makes earlier uploads irrelevant. Without a usage file, the count
        ' must not change.
        Dim before = Directory.GetFiles(StatsFolder).Length
        addIn.OnBeginShutdown(Nothing)
        Assert.Equal(before, Directory.GetFiles(StatsFolder).Length)
    End Sub
End Class
