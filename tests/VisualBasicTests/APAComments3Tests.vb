Imports APAComments3
Imports WordStandIn

''' <summary>
''' Each test connects a ConnectAPA3 add-in to a fresh paper and calls one ribbon callback directly
''' with Nothing as the control, so it checks only the callback's effect on the document, the log or
''' the returned value.
''' </summary>
Public Class APAComments3Tests
    <Fact>
    Public Sub RibbonBindsEveryCallback()
        Dim addIn = Connect(Of ConnectAPA3)(Paper())
        AssertRibbonBindsEveryCallback(addIn)
        ' The trial guard must cover every button except those of the About group; the MLA tests
        ' make no such check.
        AssertTrialGuardsAllButTheAboutGroup(addIn)
    End Sub

    <Fact>
    Public Sub CommentButtonCommentsOnTheSelection()
        Dim document = Paper()
        Connect(Of ConnectAPA3)(document).RHLength(Nothing)
        AssertCommented(document, "A running head should be no more than 50 characters (Chapter 8, 8.03, p. 229) (Figure 2.1, p. 41).")
    End Sub

    <Fact>
    Public Sub AlrightAndDiscreetCommentTheirOwnTexts()
        Dim document = Paper()
        Connect(Of ConnectAPA3)(document).AlrightAllRight(Nothing)
        AssertCommented(document, "All right means adequate or satisfactory. Alright is not a word.")
        ' A new paper makes AssertCommented see only the comment from DiscreetDiscrete, not the
        ' one left by AlrightAllRight.
        document = Paper()
        Connect(Of ConnectAPA3)(document).DiscreetDiscrete(Nothing)
        AssertCommented(document, "Discreet means prudent or circumspect. Discrete means separate or distinct.")
    End Sub

    <Fact>
    Public Sub WholePaperButtonTypesIntoTheBody()
        Dim document = Paper()
        Connect(Of ConnectAPA3)(document).GrammaticalDisruption(Nothing)
        AssertRemarkTypedIntoBody(document)
    End Sub

    <Fact>
    Public Sub ClicksAreLoggedOnlyWhenTheLogFolderExistsAtLoad()
        ' MakeLogFolder is passed to Connect as a setup step. Logging depends on the folder
        ' existing when the add-in loads, so the second add-in is loaded without it.
        Dim addIn = Connect(Of ConnectAPA3)(Paper(), AddressOf MakeLogFolder)
        addIn.Header(Nothing)
        addIn.GrammaticalDisruption(Nothing)
        AssertLogged("Header", "GrammaticalDisruption")

        addIn = Connect(Of ConnectAPA3)(Paper())
        addIn.Header(Nothing)
        ' A click without the log folder must leave the current directory with no file or folder
        ' at all.
        Assert.Empty(Directory.GetFileSystemEntries("."))
    End Sub

    <Fact>
    Public Sub TrialThatEndedIn2013DisablesTheButtons()
        ' Once the trial is over, EnableButton returns False, even for a Nothing control.
        Assert.False(Connect(Of ConnectAPA3)(Paper()).EnableButton(Nothing))
    End Sub

    <Fact>
    Public Sub LoadImageReturnsThePlaceholder()
        ' LoadImage works on an add-in that is not connected to any paper; "blank.png" yields a
        ' 16-pixel-wide image.
        Dim image = New ConnectAPA3().LoadImage("blank.png")
        Assert.Equal(16, image.Width)
    End Sub
End Class
