/*
 * Declares twenty ribbon button callbacks of one shape: each takes the IRibbonControl that was
 * clicked and returns nothing, as an onAction callback does. An implementing class supplies the
 * bodies, and the host reaches each one by the method name written in the ribbon XML.
 */
using Microsoft.Office.Core;

namespace CustomComments
{
    /// <summary>
    /// The citation and quotation comment buttons that an add-in offers to the ribbon.
    /// </summary>
    public interface IComments
    {
        void Revise(IRibbonControl control);
        void CitationsParenthetical(IRibbonControl control);
        void CitationWithinText(IRibbonControl control);
        void CiteInsidePunctuation(IRibbonControl control);
        void AsCitedIn(IRibbonControl control);
        void SameSurname(IRibbonControl control);
        void CitationNeeded(IRibbonControl control);
        void CitationMismatch(IRibbonControl control);
        void UnknownAuthor(IRibbonControl control);
        void Required(IRibbonControl control);
        void InTextQuotations(IRibbonControl control);
        void BlockQuotes(IRibbonControl control);
        void InsidePunctuation(IRibbonControl control);
        void AfterPunctuation(IRibbonControl control);
        void QuoteChanges(IRibbonControl control);
        /// <summary>
        /// The ribbon XML must spell this name exactly as declared, because the callback is found
        /// by its name.
        /// </summary>
        void QuotationwithinaQuote(IRibbonControl control);
        void IntegrateQuote(IRibbonControl control);
        void IntroPhraseComma(IRibbonControl control);
        void IntroClauseColon(IRibbonControl control);
        void NoPrecedingPunctuation(IRibbonControl control);
    }
}
