/*
 * Ribbon button handlers that put canned feedback text into the active Word document and log each
 * use. Each handler first grows the shared string array CountsArray by one slot and stores a line
 * with the handler's name, a UTC timestamp and the active document's name at index TotalCounts.
 * The bibliography handlers then add a new Word comment at the current selection and type their
 * remark after that call. The paper-level handlers skip the comment and type their text straight
 * at the selection. When CountsValid is true the new log line is appended to FILE_NAME, and last
 * of all TotalCounts is advanced, so CountsArray's length and TotalCounts match again after each
 * call.
 */
using System;
using System.Runtime.InteropServices;
using System.Reflection;
using Office = Microsoft.Office.Core;
using Extensibility;

using thisApp = Microsoft.Office.Interop.Word.Application;


namespace CWComments3
{
    public partial class ConnectCW39 : CustomComments.IComments, IDTExtensibility2, Office.IRibbonExtensibility
	{
		/// <summary>
		/// Handler for the author-surname remark; the control argument is never read, so the same
		/// text is produced whichever ribbon control triggers it.
		/// </summary>
		public void RefAuthorName(Office.IRibbonControl control)
		{
			// Grows the log array to exactly TotalCounts + 1 elements, keeping existing entries,
			// so index TotalCounts becomes the free slot; for example with TotalCounts = 3 the
			// array becomes length 4 and slot 3 is filled below.
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			// The entry reads "RefAuthorName MM.dd.yyyy HH:mm:ss  name", with two spaces before
			// the name because the format string ends in a space and another is added. Reading
			// ActiveDocument needs an open document, and this runs before any text is inserted.
			CountsArray[TotalCounts] = ("RefAuthorName " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;

			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			// The comment is anchored to the selection's range, so a selected span gets the
			// comment over it and a bare insertion point gets it at that point.
			objrange = applicationObject.Selection.Range;
			// Missing.Value stands in for Comments.Add's optional text argument, which has to be
			// passed by reference as an object in this interop call.
			object Missing = System.Reflection.Missing.Value;

			// With the text argument omitted the comment is created empty, and the remark is typed
			// by the next call instead.
			objcomments.Add(objrange, ref Missing);
			// TypeText writes at the selection as it is after the comment has been added, so the
			// two calls must stay in this order.
			applicationObject.Selection.TypeText
				("If the bibliography is ordered alphabetically, the surname of the author should appear first in the entry.");
			// Writing to the file is optional, but the in-memory entry and the counter are updated
			// either way.
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				// Writes the same slot just filled, which still sits at index TotalCounts because
				// the counter has not moved yet.
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			// Advancing the counter last keeps the index valid for the file write above; after
			// this, TotalCounts equals CountsArray.Length.
			TotalCounts = TotalCounts + 1;
		}


		/// <summary>
		/// Same sequence as the author-surname handler: log slot, empty comment at the selection,
		/// typed remark, optional file append, counter bump.
		/// </summary>
		public void RefMultipleAuthors(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			// The log line starts with this handler's own name, which is the only thing in a
			// logged line that tells which remark was used.
			CountsArray[TotalCounts] = ("RefMultipleAuthors " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			// Creates the comment before typing so the remark follows the comment insertion,
			// matching every other bibliography handler.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("All authors are typically included in the reference. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			// Skipped if anything above throws, for instance when the file cannot be opened; the
			// array has then already grown by one while the counter has not.
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Organization-author remark, following the same log, comment, type and append order as
		/// the other bibliography handlers.
		/// </summary>
		public void RefOrganizationAuthor(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("RefOrganizationAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;

			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;

			// Passing Missing by reference leaves the comment text empty.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("When an organization is the author, be sure to include the full name of the organization.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				// StreamWriter opened with append set to true adds to the end of FILE_NAME and
				// creates the file if it does not exist yet.
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				// Closing right away flushes the line, so each use is on disk before the handler
				// returns rather than held in a buffer.
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;


		}

		/// <summary>
		/// Remark for works with no author; the handler name is logged exactly as written here,
		/// doubled prefix included.
		/// </summary>
		public void RefRefNoAuthor(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("RefRefNoAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;

			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;

			// The anchor range was read from the selection before this call, so the comment goes
			// where the user had selected.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("In works with no author, the title takes the author position.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Edited-book remark; the logged name, the typed text and the shared steps are its only
		/// differences from its neighbours.
		/// </summary>
		public void RefAuthorEditors(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("RefAuthorEditors " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;

			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			// An empty comment at the selection, filled by the TypeText call below.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("When referencing an edited book (not a chapter in an edited book) the editors of the book should take the place of the author name.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Declares the interop locals before resizing the array, unlike most handlers; the order
		/// makes no difference because nothing is assigned to them until after the log entry is
		/// stored.
		/// </summary>
		public void RefEditorName(Office.IRibbonControl control)
		{
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			// Must run before the log line is assigned; writing to index TotalCounts on an array
			// that has not grown would be past its end.
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("RefEditorName " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			objcomments.Add(objrange, ref Missing);
			// The remark includes its own example citation inside the string, which is typed
			// exactly as written.
			applicationObject.Selection.TypeText
				("When referencing an edited book the editors should be included immediately following the chapter title (e.g., In A. B. Kennedy (Ed.), Title of Work Goes Here or Edited by A. B. Kennedy (Ed.), Title of Work Goes Here).");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Publication-date remark; like the handler above, it declares its locals first and then
		/// follows the usual sequence.
		/// </summary>
		public void RefDate(Office.IRibbonControl control)
		{
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			// DateTime.UtcNow makes the time in the log UTC rather than local time, in the fixed
			// month.day.year order the format string gives.
			CountsArray[TotalCounts] = ("RefDate " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			// Comment insertion for the date remark, again with no text of its own.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("The publication date should be included in the reference. If there is no date, just place n.d. in place of the publication date. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Online-source remark; the indentation differs from the other handlers, but the steps are
		/// identical.
		/// </summary>
		public void OnlineSources(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("OnlineSources " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

            Microsoft.Office.Interop.Word.Comments objcomments;
            Microsoft.Office.Interop.Word.Range objrange;

            //Insert comment
            objcomments = applicationObject.Selection.Comments;
            objrange = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            
            // Adds the comment at the range captured on the line above.
            objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("Online sources should always contain 'Retrieved from' and a URL at the end of the reference if no doi is available. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Remark asking for the doi when one is available.
		/// </summary>
		public void DOI(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("DOI " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			// Same empty-comment call as the other bibliography handlers.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("All sources should include the doi if available. ");
			// When CountsValid is false the entry exists only in CountsArray for the rest of the
			// session.
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Remark about the case of the DOI label.
		/// </summary>
		public void DOIFormat(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("DOIFormat " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("The DOI label should be in all lower case (e.g., doi).");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Remark about marking the electronic version of a print book.
		/// </summary>
		public void PrintBooks(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("PrintBooks " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			// Comment insertion for this remark, at the selection captured just before.
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("For electronic version of print books the version should be indicated in brackets immediately following the title inside the period of the title element. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Remark about the URL for electronic books.
		/// </summary>
		public void URL(Office.IRibbonControl control)
		{
			
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("URL " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			// Adds the comment before the TypeText call below, the same order as every
			// bibliography handler.
			objcomments.Add(objrange, ref Missing);
			
			applicationObject.Selection.TypeText
				("The URL for electronic books should link directly to the book. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Remark for articles without a DOI, the last handler in this file that creates a Word
		/// comment.
		/// </summary>
		public void NoDOIforArticle(Office.IRibbonControl control)
		{
			
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("NoDOIforArticle " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			Microsoft.Office.Interop.Word.Comments objcomments;
			Microsoft.Office.Interop.Word.Range objrange;
			
			//Insert comment
			objcomments = applicationObject.Selection.Comments;
			objrange = applicationObject.Selection.Range;
			object Missing = System.Reflection.Missing.Value;
			
			objcomments.Add(objrange, ref Missing);
			applicationObject.Selection.TypeText
				("When no DOI is available for electronically obtained journal, magazine, or newspaper articles the URL for the journal, magazine, or newspaper should be used in lieu of the doi preceded by the words 'Retrieved from: '.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				// Writes the line just stored at the current index to the log file.
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// First of the paper-level remarks, which type text without creating a Word comment.
		/// </summary>
		public void PleaseRereadAssignmentInstructions(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("PleaseRereadAssignmentInstructions " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			
			// No comment is added first, so the text goes into the document at the current
			// selection itself.
			applicationObject.Selection.TypeText
		("Please re-read the instructions for this assignment. You have made several errors that can be easily corrected by following the instructions more closely.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Feedback on punctuation, grammar and spelling, typed directly at the selection.
		/// </summary>
		public void GrammaticalDisruption(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("GrammaticalDisruption " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			
			applicationObject.Selection.TypeText
				("Improper use of punctuation, grammar, and spelling throughout this paper made it difficult to understand how the sentences are related and disrupted the clarity of the paper. Keep in mind that transitional words also help contribute to the flow of a paper so that it is considered smooth rather than choppy. For future papers, be sure to use resources such as spell check, peer reviews, and rewrite several drafts of your paper to address these simple but pertinent mistakes in your writing.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			// The counter moves only after the optional file write, as in every handler here.
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Feedback on wordiness, using the same direct typing as the handlers around it.
		/// </summary>
		public void PaperLongandWordy(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("PaperLongandWordy " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			applicationObject.Selection.TypeText
		("Your paper is too wordy, repetitive, and/or unnecessarily long. A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not bore the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Feedback on excessive detail, typed at the selection with no comment created.
		/// </summary>
		public void TooMuchDetail(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			// The counter has not moved yet, so this fills the slot just added by the resize
			// above.
			CountsArray[TotalCounts] = ("TooMuchDetail " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			applicationObject.Selection.TypeText
				("A paper should be able to effectively relay information and ideas without excessive elaboration. A good paper is concise and does not lose the reader by repeating specifics in all sections of the paper or by tackling too many topics at one time or in one paper. Remember in future papers that a concise, efficient explanation is always a good default for paper writing.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Feedback asking for the connections between parts of a paper to be explained.
		/// </summary>
		public void TooLittleInformation(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("TooLittleInformation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			
			applicationObject.Selection.TypeText
				("A paper should be able to effectively relay information and ideas by communicating how each part of the paper is connected to the central topic. A paper should not make huge leaps in conclusions or thought. As a general rule, do not merely imply the various topics, themes, or arguments are connected; assume that the reader is not as knowledgeable about the topic being presented and take great lengths to efficiently explain the connections.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Plagiarism notice, typed at the selection and logged the same way as the other remarks.
		/// </summary>
		public void SubstantialPlagiarism(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("SubstantialPlagiarism " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			applicationObject.Selection.TypeText
				("Your manuscript contains a substantial amount of plagiarism. Sources are not credited and/or word-for-word quotations are not cited.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Feedback on missing evidence and research.
		/// </summary>
		public void LackingEvidence(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("LackingEvidence " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			applicationObject.Selection.TypeText
				("There is a lack of evidence and research to support your conclusions throughout the paper. Make sure to take advantage of resources such as interlibrary loan and the University Research Portal when writing your paper so that there is substantial support for your conclusions.");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Positive feedback on organization and transitions; its text ends with a trailing space.
		/// </summary>
		public void GoodOrganizationandTransitions(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("GoodOrganizationandTransitions " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			applicationObject.Selection.TypeText
				("This paper is very well written. The paper shows good organization and great clarity throughout the manuscript. Your use of transitional words, clear grammar and word choice helped contribute to the flow of the paper and made it easy to understand how the sentences are related. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}

		/// <summary>
		/// Positive feedback on formatting.
		/// </summary>
		public void Greatformatting(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("Greatformatting " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			applicationObject.Selection.TypeText
				("You have successfully used formatting and style rules to make this paper clear and easy to read. Good work!");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}




		/// <summary>
		/// Positive feedback on the topic, typed without a comment.
		/// </summary>
		public void InterestingTopic(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("InterestingTopic " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			applicationObject.Selection.TypeText
				("Great paper topic: it was enjoyable to read because it was both intellectually stimulating and interesting. ");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}




		/// <summary>
		/// Short positive remark, logged and typed the same way as the others.
		/// </summary>
		public void OutstandingPaper(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("OutstandingPaper " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);
			
			applicationObject.Selection.TypeText
				("This is an outstanding paper. Very well done!");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			TotalCounts = TotalCounts + 1;
		}





		/// <summary>
		/// Positive feedback on improvement, the last handler in the file; it follows the same
		/// resize, store, type, optional append and increment sequence.
		/// </summary>
		public void GreatImprovement(Office.IRibbonControl control)
		{
			Array.Resize(ref CountsArray, (TotalCounts + 1));
			CountsArray[TotalCounts] = ("GreatImprovement " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name);

			applicationObject.Selection.TypeText
				("This paper shows great improvement over your previous assignments - keep up the good work!");
			if (CountsValid == true)
			{
				System.IO.StreamWriter objStreamWriter;
				// false to overwrite it,true to append
				objStreamWriter = new System.IO.StreamWriter(FILE_NAME, true);
				objStreamWriter.WriteLine(CountsArray[TotalCounts]);
				objStreamWriter.Close();
			}
			// Leaves TotalCounts equal to CountsArray.Length, which the next handler's resize
			// relies on.
			TotalCounts = TotalCounts + 1;
		}




	}
}
