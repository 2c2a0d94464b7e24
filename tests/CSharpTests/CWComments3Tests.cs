using CWComments3;
using Xunit;
using static CSharpTests.AddIn;

namespace CSharpTests
{
    public class CWComments3Tests
    {
        [Fact]
        public void RibbonBindsEveryCallback()
        {
            AssertRibbonBindsEveryCallback(Connect<ConnectCW39>(Paper()));
        }

        [Fact]
        public void CommentButtonCommentsOnTheSelection()
        {
            var document = Paper();
            Connect<ConnectCW39>(document).Revise(null);
            AssertCommented(document, "This section should be revised further.");
        }

        [Fact]
        public void WholePaperButtonTypesIntoTheBody()
        {
            var document = Paper();
            // The selection lies in the body, so the typed remark replaces "Their are" and the
            // rest of the sentence follows it.
            Connect<ConnectCW39>(document).GrammaticalDisruption(null);
            AssertRemarkTypedIntoBody(document);
        }

        [Fact]
        public void ClicksAreLoggedWhenTheLogFolderExistsAtLoad()
        {
            var addIn = Connect<ConnectCW39>(Paper(), logged: true);
            addIn.Revise(null);
            addIn.GrammaticalDisruption(null);
            AssertLogged("Revise", "GrammaticalDisruption");
        }
    }
}
