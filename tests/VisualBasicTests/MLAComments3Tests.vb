Imports MLAComments3

Public Class MLAComments3Tests
    <Fact>
    Public Sub RibbonBindsEveryCallback()
        ' Unlike the APA and Turabian tests, this one makes no trial-guard assertion.
        AssertRibbonBindsEveryCallback(Connect(Of ConnectMLA37)(Paper()))
    End Sub

    <Fact>
    Public Sub CommentButtonCommentsOnTheSelection()
        Dim document = Paper()
        Connect(Of ConnectMLA37)(document).Capitalize(Nothing)
        AssertCommented(document, "Capitalize this word.")
    End Sub

    <Fact>
    Public Sub WholePaperButtonTypesIntoTheBody()
        Dim document = Paper()
        Connect(Of ConnectMLA37)(document).GrammaticalDisruption(Nothing)
        AssertRemarkTypedIntoBody(document)
    End Sub

    <Fact>
    Public Sub ClicksAreLoggedWhenTheLogFolderExistsAtLoad()
        Dim document = Paper()
        Dim addIn = Connect(Of ConnectMLA37)(document, AddressOf MakeLogFolder)
        addIn.Capitalize(Nothing)
        ' Selecting "history" gives Comment a fresh range after Capitalize. The log must then list
        ' both clicks in the order they happened.
        document.Select("history")
        addIn.Comment(Nothing)
        AssertLogged("Capitalize", "Comment")
    End Sub
End Class
