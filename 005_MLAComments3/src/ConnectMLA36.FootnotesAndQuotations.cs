/*
 * Ribbon button handlers for a Word add-in. Each one attaches a Word comment to the current
 * selection, types a fixed MLA style note and records that use. Every handler follows the same
 * order: it grows the shared CountsArray by one slot and stores a line at index TotalCounts, made
 * of its key, a UTC timestamp and the active document's name. It then adds the comment and types
 * the note, appends that same line to the file named by FILE_NAME when CountsValid is set, and
 * increments TotalCounts last. After each completed call, TotalCounts equals the number of filled
 * entries, and the in-memory log grows whether or not file logging is on. The IRibbonControl
 * argument is never read, so each button is told apart only by which method it calls.
 */
using System;
using System.Runtime;
using Extensibility;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Word;
using System.Windows.Forms;
using System.IO;
using System.Reflection;
using CustomComments;

namespace MLAComments3
{
	public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, IComments
	{
		public void TitleinQuotes(IRibbonControl control)
        {
			// Replaces CountsArray with a new array one slot longer and copies the old entries
			// across, leaving the last slot free. For example, with TotalCounts at 3 the new array
			// has length 4; slots 0 to 2 keep their lines and slot 3 is filled next. checked makes
			// TotalCounts + 1 throw OverflowException at int.MaxValue instead of wrapping to a
			// negative length.
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
            // The line is the key, a space, the UTC time as month.day.year and 24-hour time
            // followed by a space, another space, then the document name, so two spaces separate
            // time and name. If no document is open, ActiveDocument throws here. The grown slot is
            // then left empty and TotalCounts is not advanced, so the next call reuses that slot.
            CountsArray[this.TotalCounts] = "TitleinQuotes " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            // Both the comments collection and the range are taken from the selection before
            // anything is inserted, so the comment anchors to what the user highlighted. With
            // nothing highlighted, the range is the collapsed insertion point.
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			// Passing Type.Missing by reference stands for the omitted optional Text argument of
			// Add, so Word creates the comment empty and its body comes from the TypeText that
			// follows.
			Object Missing = Type.Missing;
			var commentsApplication = comments;
			commentsApplication.Add(range, ref Missing);
			// After Add, Word leaves the selection inside the new comment, so this note becomes
			// the comment body rather than document text. Add must therefore run before TypeText.
			// The two trailing spaces are typed as part of the note.
			applicationObject.Selection.TypeText("Titles should be in quotation marks when the title is a piece of a larger work such as a journal article, magazine article, story, poem, lecture, television episode, etc.)(MLA Chapter 3, 3.6.3, 89).  ");
            // When CountsValid is false, the line is kept only in CountsArray and nothing touches
            // the disk.
            if (CountsValid)
            {
                // The second argument true opens FILE_NAME for appending and creates it if absent,
                // so lines from earlier sessions are kept. Closing right after the single write
                // flushes the line before the next click.
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            // Advancing the counter last keeps index TotalCounts pointing at the line just stored
            // for both the array write and the file write. Moving it earlier would make the file
            // write log the next, still empty slot.
            TotalCounts = checked(TotalCounts + 1);
		}
		public void Scripture(IRibbonControl control)
        {
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			// Keys are the method's own name followed by a space, so the first space-delimited
			// word of a log line tells which button produced it.
			CountsArray[TotalCounts] = "Scripture " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication1 = comments;
			commentsApplication1.Add(range, ref Missing);
			// Here TotalCounts still holds the pre-increment value, so with 5 entries already
			// logged this call's line sits in slot 5 of a six-slot array.
			applicationObject.Selection.TypeText("Italics and Quotations are not used when scripture writings are cited in text (MLA Chapter 3, 3.6.5, 91).  ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void FootnotesConcise(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			// Each handler reallocates and copies the whole array, so the work per click grows
			// with the number of notes already placed in the session.
			CountsArray[TotalCounts] = "FootnotesConcise " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication2 = comments;
			commentsApplication2.Add(range, ref Missing);
			// Unlike the two notes before it, this text has no trailing space, so the comment ends
			// at the closing period.
			applicationObject.Selection.TypeText("Footnotes are used to strengthen a paper. They should be concise and contain only necessary information (MLA Chapter 6.5, 6.5, 230-31).");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void FootnoteOneThought(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray ,new string[checked (this.TotalCounts + 1)]);
			// The first call of a session, with TotalCounts at 0, produces a one-element array
			// whose only slot holds this FootnoteOneThought line.
			CountsArray[TotalCounts] = "FootnoteOneThought " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication3 = comments;
			commentsApplication3.Add(range, ref Missing);
			// The double space inside the page reference is typed verbatim into the comment.
			applicationObject.Selection.TypeText("A footnote should convey one specific, basic thought, not several complex thoughts (MLA Chapter 6.5, 6.5,  230-31).");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void FootnoteLabels(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "FootnoteLabels " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication4 = comments;
			commentsApplication4.Add(range, ref Missing);
			applicationObject.Selection.TypeText("Footnotes should be labeled by Arabic numerals that match the Arabic numerals in the text (MLA Chapter 6.5, 6.5, p. 230-31).");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void Required(IRibbonControl control)
        {
            // This handler refers to TotalCounts without the this. prefix; it is the same field,
            // so the length is still TotalCounts + 1.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[checked(TotalCounts + 1)]);
			CountsArray[TotalCounts] = "Required " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication5 = comments;
			commentsApplication5.Add(range, ref Missing);
			// This is the longest citation note and ends with a space. TypeText inserts it as one
			// paragraph in the comment.
			applicationObject.Selection.TypeText("When quoting in the text make sure to cite both the author name and the inclusive page number either by citing them parenthetically after the quote or by citing the author before or after introducing the quote and then including the page number at the end of the sentence in parentheses (MLA Chapter 6, 6.3, 216-17). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
        }
		public void InTextQuotations(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "InTextQuotations " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication6 = comments;
			commentsApplication6.Add(range, ref Missing);
			// This note cites no MLA section in parentheses, unlike most of the other handlers.
			applicationObject.Selection.TypeText("An in-text quotation should integrate effectively into the sentence and/or paragraph structure of your paper and should appear within double quotation marks.");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void BlockQuotes(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "BlockQuotes " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication7 = comments;
			commentsApplication7.Add(range, ref Missing);
			// Its four-line threshold is the counterpart of LongQuotesProse: prose longer than
			// four lines is set off as a block, four lines or fewer stays inline.
			applicationObject.Selection.TypeText("When quoting a passage that is more than four lines long, set outside of text by starting the quote on a new line, indenting one inch, double spacing, and omitting the surrounding quotation marks (Chapter 3, 3.7.2, 93-4). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void LongQuotesProse(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "LongQuotesProse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication8 = comments;
			commentsApplication8.Add(range, ref Missing);
			applicationObject.Selection.TypeText("When quoting prose that is less than or equal to four lines long, incorporate it into the text with quote marks (MLA Chapter 3, 3.7.2, 93). ");
		    // If creating the StreamWriter throws, for example because FILE_NAME cannot be opened,
		    // the comment is already in the document, TotalCounts is not advanced, and the next
		    // handler overwrites this slot.
		    if (CountsValid)
            {
				var fileCounts = new StreamWriter(FILE_NAME, true);
				fileCounts.WriteLine(CountsArray[TotalCounts]);
				fileCounts.Close();
			}
			TotalCounts = checked(TotalCounts + 1);
		}
		public void LongQuotesPoetry(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "LongQuotesPoetry " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication9 = comments;
			commentsApplication9.Add(range, ref Missing);
			// Poetry uses a three-line threshold instead of the four lines used for prose. The
			// slash in the text is typed literally.
			applicationObject.Selection.TypeText("Incorporate quotations of poetry in text unless the quote is more than three lines, if the poetry being quoted is more than three lines start a new line, indent one inch, double space, and add no quotation marks. When putting several lines together in a quote use a slash( / ) to indicate the end of each line (Chapter 3, 3.7.3, 95). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void LongQuotesDialogue(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "LongQuotesDialogue " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication10 = comments;
			commentsApplication10.Add(range, ref Missing);
			// Curly apostrophes in the character names are part of the string and reach the
			// comment unchanged, since TypeText inserts the text as given.
			applicationObject.Selection.TypeText("Quotations of dialogue between characters should be in a quote set off from the text. Write each character’s name in all capital letters indented one inch and followed by a period and then quote the line for that character. Indent each line that is continued in that character’s speech a quarter of an inch to show the original character is still speaking. Start a new line and use the same rules of indentation for each subsequent character involved in the dialogue (MLA Chapter 3, 3.7.4, 96-7). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void InsidePunctuation(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray, new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "InsidePunctuation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication11 = comments;
			commentsApplication11.Add(range, ref Missing);
			// This note and AfterPunctuation form a pair. Here a quote under four lines is cited
			// before the punctuation; there a block quote is cited after it.
			applicationObject.Selection.TypeText("For quotes less than four lines the citation should appear after the quotation mark and before the punctuation (MLA Chapter 3, 3.7.2, 93).");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void AfterPunctuation(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "AfterPunctuation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
            var commentsApplication12 = comments;
			commentsApplication12.Add(range, ref Missing);
			applicationObject.Selection.TypeText("For block quotes cite the source in parentheses following the quote punctuation (MLA Chapter 3, 3.7.2, 94).");
            if (CountsValid)
            {
                // The explicit StreamWriter type instead of var changes nothing; the append and
                // close behave as in the other handlers.
                StreamWriter fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void QuoteChanges(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "QuoteChanges " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication13 = comments;
			commentsApplication13.Add(range, ref Missing);
			// This note cites two MLA sections in one parenthetical and ends with a trailing space
			// that stays in the comment.
			applicationObject.Selection.TypeText("All direct quotations must be quoted exactly as written in original source with the exception of changing the first letter of the first word quoted to a capital letter.  All other changes or omissions from the exact original source when quoting must be indicated (MLA, Chapter 3, 3.7.1, 92-3 and 3.7.6, 101). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void QuotationwithinaQuote(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "QuotationwithinaQuote " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication14 = comments;
			commentsApplication14.Add(range, ref Missing);
			// The quote characters shown in parentheses are typed exactly as written in the
			// string, so the comment shows whatever glyphs the source text holds.
			applicationObject.Selection.TypeText("When adding a quote that itself includes a quote, the overall quote should be surrounded by double quotes ( ꞌꞌ ) while the quote-within should be offset by single quotes ( ‘ ) (MLA Chapter 3, 3.7.7, 102). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void QuoteEllipses(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "QuoteEllipses " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication15 = comments;
			commentsApplication15.Add(range, ref Missing);
			// The ellipsis is a single character in the string, not three periods, and is inserted
			// as such.
			applicationObject.Selection.TypeText("An ellipsis ( … ) can be used to signify an omission of a word, sentence, or phrase from a quote (MLA, Chapter 3, 3.7.5, 97-100).");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void QuoteMeaning(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "QuoteMeaning " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication16 = comments;
			commentsApplication16.Add(range, ref Missing);
			// This note and QuoteShorten cite the same section. This one warns against changing
			// meaning, while QuoteShorten asks for trimming without doing so.
			applicationObject.Selection.TypeText("Ensure that any changes or omissions to quotes do not alter the meaning intended by the author of the original passage (MLA, Chapter 3, 3.7.5, 97-100). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void QuoteShorten(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "QuoteShorten " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication17 = comments;
			commentsApplication17.Add(range, ref Missing);
			// This text refers to this quote, so it reads correctly only when the comment is
			// anchored on the quoted passage the user selected.
			applicationObject.Selection.TypeText("This quote includes material that is off-topic, filler, or unnecessary. Edit it to remove superfluous text while maintaining the author’s original meaning (MLA, Chapter 3, 3.7.5, 97-100). ");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
		public void IntegrateQuote(IRibbonControl control)
        {
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "IntegrateQuote " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication18 = comments;
			commentsApplication18.Add(range, ref Missing);
			// This is one of the few notes with no parenthetical MLA reference; like the others,
			// it is logged under its own key.
			applicationObject.Selection.TypeText("Integrate this quote into the sentence so that it makes sense and is grammatically correct.");
			if (CountsValid)
            {
				var fileCounts = new StreamWriter(FILE_NAME, true);
				fileCounts.WriteLine(CountsArray[TotalCounts]);
				fileCounts.Close();
			}
			TotalCounts = checked(TotalCounts + 1);
		}
		public void IntroPhraseComma(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "IntroPhraseComma " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication19 = comments;
			commentsApplication19.Add(range, ref Missing);
			// This note and IntroClauseColon are a pair: an introducing phrase takes a comma, an
			// introducing clause takes a colon.
			applicationObject.Selection.TypeText("A phrase that introduces a quote should be followed by a comma.");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            // As in every handler, this increment runs only if every earlier step succeeded, so a
            // failed call leaves the count unchanged.
            TotalCounts = checked(TotalCounts + 1);
        }
		public void IntroClauseColon(IRibbonControl control)
		{
			CountsArray = (string[]) Microsoft.VisualBasic.CompilerServices.Utils.CopyArray (CountsArray,new string[checked (this.TotalCounts + 1)]);
			CountsArray[TotalCounts] = "IntroClauseColon " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			Object Missing = Type.Missing;
			var commentsApplication20 = comments;
			commentsApplication20.Add(range, ref Missing);
			// This is the last handler here. Its line is logged under IntroClauseColon with the
			// same timestamp and document-name format as the others.
			applicationObject.Selection.TypeText("A clause that introduces a quote should be followed by a colon.");
            if (CountsValid)
            {
                var fileCounts = new StreamWriter(FILE_NAME, true);
                fileCounts.WriteLine(CountsArray[TotalCounts]);
                fileCounts.Close();
            }
            TotalCounts = checked(TotalCounts + 1);
		}
	}
}
