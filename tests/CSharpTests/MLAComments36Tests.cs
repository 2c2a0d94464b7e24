using MLAComments3;
using Xunit;
using static CSharpTests.AddIn;

namespace CSharpTests
{
    public class MLAComments36Tests
    {
        [Fact]
        public void RibbonBindsEveryCallback()
        {
            AssertRibbonBindsEveryCallback(Connect<ConnectMLA36>(Paper()));
        }

        [Fact]
        public void CommentButtonCommentsOnTheSelection()
        {
            var document = Paper();
            Connect<ConnectMLA36>(document).ActiveVoice(null);
            AssertCommented(document, "Use verbs in the active rather than passive voice.");
        }

        [Fact]
        public void WholePaperButtonTypesIntoTheBody()
        {
            var document = Paper();
            Connect<ConnectMLA36>(document).GrammaticalDisruption(null);
            AssertRemarkTypedIntoBody(document);
        }

        [Fact]
        public void ClicksAreLoggedWhenTheLogFolderExistsAtLoad()
        {
            var document = Paper();
            var addIn = Connect<ConnectMLA36>(document, logged: true);
            addIn.ActiveVoice(null);
            // After ActiveVoice, the selection sits inside the new comment, where AddComment
            // throws; selecting "history" puts it back in the body so MissingHeading can add its
            // comment.
            document.Select("history");
            addIn.MissingHeading(null);
            // MissingHeading is logged as "Missing", not under its method name.
            AssertLogged("ActiveVoice", "Missing");
        }

        [Fact]
        public void FirstClickOfAnArrayCopyingHandlerIsLogged()
        {
            var document = Paper();
            var addIn = Connect<ConnectMLA36>(document, logged: true);
            addIn.TablesFiguresPermission(null);
            AssertCommented(document, "Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.");
            AssertLogged("TablesFiguresPermission");
        }
    }
}
