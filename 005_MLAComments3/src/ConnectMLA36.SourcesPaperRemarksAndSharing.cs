/*
 * Ribbon button handlers that each put one fixed grading remark into Word and record the click.
 * The handlers from RefEditorName to PrintBooks anchor a new Word comment on the selection and
 * type the remark into it. The handlers from PleaseRereadAssignmentInstructions to
 * GreatImprovement type their remark straight into the document at the selection. The three share
 * handlers open a web page instead of editing text. Every handler uses the same click log: it
 * grows CountsArray by one slot, stores the handler name, UTC time and document name at index
 * TotalCounts, appends that record to FILE_NAME when CountsValid is set, and only then advances
 * TotalCounts. No handler reads its IRibbonControl argument.
 */
using System;
using Extensibility;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Word;
using CustomComments;
using System.Windows.Forms;
using System.Diagnostics;
using System.Reflection;
using System.Security.Cryptography;
namespace MLAComments3
{
	public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, IComments
	{
		/// <summary>
		/// Every handler below repeats the same order of steps: reserve and fill a log slot, change
		/// the document, optionally append the record to the file, then advance TotalCounts.
		/// </summary>
		public void RefEditorName(IRibbonControl  control)
		{
			// Array.Resize copies the contents into a new array of exactly TotalCounts + 1
			// elements, so TotalCounts equals the array length once the handler finishes. For
			// example, after 4 earlier clicks the array becomes length 5 and this record goes to
			// index 4.
			Array.Resize(ref CountsArray, TotalCounts + 1);
			// The record is the tag, a space, the UTC time as month.day.year and a 24-hour clock
			// with a trailing space, another space, then the document name, so two spaces separate
			// the time from the name. Reading ActiveDocument throws when no document is open,
			// which ends the handler before TotalCounts moves.
			CountsArray[TotalCounts] = "RefEditorName " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			// The comments collection and the range both come from the current Selection, so the
			// new comment is anchored on what the user has selected.
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			// Missing.Value leaves the optional Text argument of Comments.Add unset for COM
			// interop, so the comment is created empty.
			object missing = Missing.Value;
			// The remark is typed after the comment is added. If TypeText ran first, the remark
			// would go into the document body at the selection instead of into the new comment.
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("When referencing chapter in an edited book the editors should be included immediately following the chapter title (e.g., Ed. A. B. Kennedy) (MLA Chapter 5, 5.5.6, 157).");
            // CountsValid controls only the disk write. The in-memory record and the counter
            // advance either way, so CountsArray still holds every click when FILE_NAME is not
            // written.
            if (CountsValid)
            {
                // The StreamWriter opens in append mode and creates FILE_NAME if it does not
                // exist. It is closed right after one line, so each click reaches the file on its
                // own and the file is not held open between clicks.
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                // The index is still TotalCounts because the counter changes only afterwards, so
                // this writes the record just built.
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			// The counter moves last, so a handler that throws earlier leaves TotalCounts
			// unchanged. The next click then resizes to the same length and overwrites the
			// unfinished slot.
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This handler follows the same comment-anchored steps with its own tag. The tag is the
		/// first word of each log line and is the only thing that tells one button's clicks from
		/// another's in CountsArray and FILE_NAME.
		/// </summary>
		public void TitleofWork2(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "TitleofWork2 " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			// The remark ends with a space, so anything typed next in the comment starts apart
			// from it.
			applicationObject.Selection.TypeText("The titles of books and periodicals are in italics with all major words capitalized (MLA Chapter 5, 5.5.2, 151). ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The remark here covers chapter titles in quotes, while TitleofWork2 covers book and
		/// periodical titles in italics. The two handlers share only the common step order.
		/// </summary>
		public void TitleofBook(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "TitleofBook " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("The titles of book chapters are in quotes with all major words capitalized (MLA Chapter 5, 5.5.6, 157). ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This is the longest of the citation remarks. All of its sentences reach the one new
		/// comment through a single TypeText call.
		/// </summary>
		public void RefPublisher(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "RefPublisher " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("The publisher and place of publication are necessary in all book references. If there is no place of publication given in the source then ꞌꞌn.p.ꞌꞌ should take the place of publication location in the reference. Similarly if there is no publisher information given then ꞌꞌn.p.ꞌꞌ should replace the publisher name in the reference (MLA Chapter 5, 5.5.24, 179). ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// A new comment is added on every click, with no check for an existing one. Two clicks on
		/// the same selection therefore leave two comments with identical text and two log records.
		/// </summary>
		public void RefDate(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "RefDate " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("Year of publication is always included in the reference. If the source does not give a date, ꞌꞌn.d.ꞌꞌ should appear in place of the date. ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This handler uses the same logging and comment steps as the others.
		/// </summary>
		public void OnlineSources(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "OnlineSources " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			// The backslash-escaped single quotes are ordinary apostrophes in a C# string, so the
			// typed example shows plain single quotes.
			applicationObject.Selection.TypeText("Online sources should always contain the medium of publication and the date (e.g., \'Web. 12 May 2010\') (MLA Chapter 5, 5.6.2, 184-85). ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The parts of a reference are listed inside one string literal, separated by semicolons.
		/// Nothing is assembled from pieces, so changing the list means editing this literal.
		/// </summary>
		public void OnlineSourcesRequired(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "OnlineSourcesRequired " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("A typical reference for an online non-periodical publication includes: the surname and first name of the author (or editor, etc.); name of the work; website title (if different from publication name); version or edition; publisher (N.p. if no publisher); date of publication (n.d. if no date); medium of publication; and date of access (MLA Chapter 5, 5.6.2, 184-93");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The record is stored before the comment is added. If Comments.Add fails, the record
		/// stays in CountsArray, but the file write and the counter increment are skipped, and the
		/// next click reuses the slot.
		/// </summary>
		public void ElectronicJournal(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "ElectronicJournal " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("To cite a scholarly work from a journal accessed electronically, cite as a print periodical and then add the medium of publication (web) and the date of access after the page numbers, if available (MLA Chapter 5, 5.6.3, 190-92). ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The remark typed here is about periodicals taken from an online database. The log tag
		/// repeats the method name.
		/// </summary>
		public void DOIFormat(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "DOIFormat " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("When a periodical is used from an online database, cite the work as a print periodical but add at the end the title of the database in italics, the medium of the work (web), and the date of access (MLA Chapter 5, 5.6.4, 192-193). ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This is the last handler that anchors a Word comment. The handlers after it skip
		/// Comments.Add and type straight into the document.
		/// </summary>
		public void PrintBooks(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "PrintBooks " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			Microsoft.Office.Interop.Word.Comments bcmts = applicationObject.Selection.Comments;
			Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			bcmts.Add(range, ref missing);
			applicationObject.Selection.TypeText("For electronic version of print books the version should be indicated in brackets immediately following the title inside the period of the title element. ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// No comment is added, so TypeText writes the remark into the document body at the
		/// selection. If text is selected, Word's replace-selection setting decides whether the
		/// selection is overwritten or the remark is inserted before it.
		/// </summary>
		public void PleaseRereadAssignmentInstructions(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "PleaseRereadAssignmentInstructions " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			// The remark becomes part of the paper's own text, not a separate comment, and nothing
			// marks where it starts or ends.
			applicationObject.Selection.TypeText("Please re-read the instructions for this assignment. You have made several errors that can be easily corrected by following the instructions more closely.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This handler follows the same body-typing steps. The record is built before typing, so a
		/// failure in TypeText leaves the slot filled but the counter unchanged.
		/// </summary>
		public void GrammaticalDisruption(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "GrammaticalDisruption " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("Improper use of punctuation, grammar, and spelling throughout this paper made it difficult to understand how the sentences are related and disrupted the clarity of the paper. Keep in mind that transitional words also help contribute to the flow of a paper so that it is considered smooth rather than choppy. For future papers, ne sure to use resources such as spell check, peer reviews, and rewrite several drafts of your paper to address these simple but pertinent mistakes in your writing.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// Much of this wording also appears in TooMuchDetail, but the two remarks are separate
		/// literals, so editing one does not change the other.
		/// </summary>
		public void PaperLongandWordy(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "PaperLongandWordy " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("Your paper is too wordy, repetitive, and/or unnecessarily long. A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not bore the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This body-typed remark is logged under its own tag. The log distinguishes it from
		/// PaperLongandWordy only by that tag.
		/// </summary>
		public void TooMuchDetail(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "TooMuchDetail " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not lose the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper. Remember in future papers that a concise, efficient explanation is always a good default for paper writing.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// Nothing checks where the selection is before typing, so a click with the cursor in a
		/// heading or table cell puts the remark there.
		/// </summary>
		public void TooLittleInformation(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "TooLittleInformation " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("A paper should be able to effectively relay information and ideas by communicating how each part of the paper is connected to the central topic. A paper should not make huge leaps in conclusions or thought. As a general rule, do not merely imply the various topics, themes, or arguments are connected; assume that the reader is not as knowledgeable about the topic being presented and take great lengths to efficiently explain the connections.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The remark is a fixed pair of sentences and does not refer to the selected text.
		/// </summary>
		public void SubstantialPlagiarism(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "SubstantialPlagiarism " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("Your manuscript contains a substantial amount of plagiarism. Sources are not credited and/or word-for-word quotations are not cited.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This handler uses the same steps as the other body-typed remarks: log slot, typed text,
		/// optional file line, counter.
		/// </summary>
		public void LackingEvidence(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "LackingEvidence " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("There is a lack of evidence and research to support your conclusions throughout the paper. Make sure to take advantage of resources such as interlibrary loan and the University Research Portal when writing your paper so that there is substantial support for your conclusions.");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This handler starts the run of positive remarks. They use exactly the same typing and
		/// logging steps as the critical ones.
		/// </summary>
		public void GoodOrganizationandTransitions(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "GoodOrganizationandTransitions " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("This paper is very well written. The paper shows good organization and great clarity throughout the manuscript. Your use of transitional words, clear grammar and word choice helped contribute to the flow of the paper and made it easy to understand how the sentences are related. ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The short remark is typed at the selection like the others. Only the tag and the text
		/// differ from its neighbours.
		/// </summary>
		public void Greatformatting(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "Greatformatting " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("You have successfully used formatting and style rules to make this paper clear and easy to read. Good work!");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The remark ends with a space, so text typed right after it stays separated.
		/// </summary>
		public void InterestingTopic(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "InterestingTopic " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("Great paper topic: it was enjoyable to read because it was both intellectually stimulating and interesting. ");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This handler logs and types in the same order as the handlers above it.
		/// </summary>
		public void OutstandingPaper(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "OutstandingPaper " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("This is an outstanding paper. Very well done!");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// This is the last body-typed remark. The handlers after it change no document text at
		/// all.
		/// </summary>
		public void GreatImprovement(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "GreatImprovement " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name);
			applicationObject.Selection.TypeText("This paper shows great improvement over your previous assignments - keep up the good work!");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		/// <summary>
		/// The share handlers do not touch the document, so the click record reads
		/// ActiveDocument.Name only while a document is open, and these buttons work without one.
		/// </summary>
		public void shareemail(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			// Documents.Count is checked before ActiveDocument is read. With no document open, the
			// record ends in the two separating spaces followed by an empty name.
			CountsArray[TotalCounts] = "shareemail " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : ""));
			// On the .NET Framework, Process.Start passes a web address to the shell, which opens
			// it in the default browser without waiting. A launch failure throws before the log
			// line is written or the counter moves.
			Process.Start("http://www.selnetra.com/gradeassist/share/");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			// The counter advances only after the browser launch and the optional file write have
			// both finished without an exception.
			TotalCounts = TotalCounts + 1;
		}
		public void sharetwitter(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "sharetwitter " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : ""));
			// The preset message travels inside the address as a percent-encoded query string, so
			// each space is written as %20.
			Process.Start("http://twitter.com/home?status=@GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.selnetra.com/gradeassist/");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			TotalCounts = TotalCounts + 1;
		}
		public void sharefacebook(IRibbonControl  control)
		{
			Array.Resize(ref CountsArray, TotalCounts + 1);
			CountsArray[TotalCounts] = "sharefacebook " + (DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : ""));
			// The page to share is passed in the query parameter u. The click is logged like any
			// other, even though no document text changes.
			Process.Start("http://www.facebook.com/share.php?u=http://www.selnetra.com/gradeassist/");
            if (CountsValid)
            {
                System.IO.StreamWriter sw = new System.IO.StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
			// As in every handler, this increment keeps TotalCounts equal to the length of
			// CountsArray for the next click.
			TotalCounts = TotalCounts + 1;
		}
	}
}
