/*
 * Ribbon button handlers that each attach a Word comment to the current selection with fixed
 * guidance text about voice, tense, punctuation, spelling or number, and record the click. Every
 * handler runs the same sequence: grow the shared CountsArray by one slot, build a log entry at
 * index TotalCounts, add the comment, type the guidance into it, append the entry to FILE_NAME
 * when CountsValid is set, and then increment TotalCounts. The entry must be written before the
 * increment, because TotalCounts is the index of the newly added slot. State shared with the rest
 * of the class is applicationObject, CountsArray, TotalCounts, CountsValid and FILE_NAME.
 */
using Extensibility;
using Microsoft.Office.Interop.Word;
using Microsoft.Office.Core;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.IO;
using CustomComments;
using System.Reflection;
using Comments = Microsoft.Office.Interop.Word.Comments;

namespace MLAComments3
{

	public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, IComments
	{
		/// <summary>
		/// Ribbon action callback that attaches a note asking for active voice. The label written
		/// to the log is the method's own name, and the same holds for every handler below.
		/// </summary>
		public void ActiveVoice(IRibbonControl control)
		{
			// CopyArray copies the existing entries into a new array that is one slot longer, so
			// index TotalCounts becomes the empty slot. For example, with TotalCounts at 3,
			// entries 0 to 2 move into a four-slot array and slot 3 takes this click. Each click
			// copies the whole history, so the cost grows with the number of clicks in the
			// session.
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			// The entry is the label, a space, then the UTC time as month.day.year with a 24-hour
			// clock. The format string already ends in a space and another space is added, so two
			// spaces come before the document name. In a .NET custom format, ":" is the culture's
			// time separator while "." is literal. Name is the file name without its folder.
			CountsArray[TotalCounts] = "ActiveVoice" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			// Missing.Value stands for the omitted Text argument. The interop signature takes it
			// as ref object, so it has to sit in a local variable.
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			// Add moves the selection into the new comment, so TypeText writes the guidance there.
			// Typing before Add would put the text into the document at the selection instead.
			applicationObject.Selection.TypeText("Use verbs in the active rather than passive voice.");
			// Only the file append depends on CountsValid. The in-memory entry and the counter are
			// updated either way.
			if (CountsValid) {
				// append: true creates the file if it is absent and otherwise writes at its end.
				// Opening and closing the file on every click gets each line onto disk right away,
				// at the cost of one file open per click.
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			// Incrementing last leaves CountsArray.Length equal to TotalCounts when the method
			// returns. If a Word call above throws, this line is skipped, and the next click
			// resizes to the same length and overwrites the same slot.
			TotalCounts++;
		}

		/// <summary>
		/// Counterpart of ActiveVoice: the note recommends passive voice to put the object of the
		/// sentence first, and the log label is "PassiveVoice".
		/// </summary>
		public void PassiveVoice(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PassiveVoice" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("In this instance, use passive voice to draw attention to the object of the sentence.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			// Same bookkeeping as ActiveVoice. The counter advances whether or not the entry
			// reached the file.
			TotalCounts++;
		}

		/// <summary>
		/// Adds the one-line note "Use past tense." A logged line has the shape "UsePastTense
		/// MM.dd.yyyy HH:mm:ss  Report.docx", with the two spaces before the name.
		/// </summary>
		public void UsePastTense(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "UsePastTense" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use past tense.");
			// When CountsValid is false, the click still lands in CountsArray, so the array and
			// the file can hold different numbers of entries.
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Present-tense counterpart of UsePastTense. Only the label and the typed sentence differ.
		/// </summary>
		public void UsePresentTense(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "UsePresentTense" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use present tense.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Future-tense variant of the tense notes, logged as "UseFutureTense".
		/// </summary>
		public void UseFutureTense(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "UseFutureTense" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use future tense.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The wording speaks of a whole passage, so this note suits a selection spanning several
		/// sentences. The comment anchors to whatever range is selected.
		/// </summary>
		public void UseConsistentTense(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "UseConsistentTense" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use consistent verb tense throughout this passage.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The guidance is typed as a single string with no paragraph breaks. The periods and
		/// parentheses inside it are literal text in the comment.
		/// </summary>
		public void PunctPeriods(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctPeriods" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			// Every character of this string, including the example abbreviations, becomes comment
			// text. Nothing is inserted into the document body.
			applicationObject.Selection.TypeText("Periods ( . ) are most frequently used to end declarative sentences. They are also used in many abbreviations (e.g., Ph.D., Dr., Mrs.) and when noting initials in a name, such as D. B. Cooper.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Attaches the comma guidance on serial lists and pauses in long sentences, logged as
		/// "PunctCommas".
		/// </summary>
		public void PunctCommas(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctCommas" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("When presenting lists of three or more items, be sure to separate each item with a comma (e.g., milk, bread, and butter). Commas may also be used to assist the reader in making sense of long passages or compound sentences by indicating opportunities for brief pauses.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The log label copies the method name exactly as spelled here, so anything that matches
		/// log lines must use this spelling.
		/// </summary>
		public void PunctExclmationMark(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctExclmationMark" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use an exclamation point ( ! ) to convey emphasis of a particular point or an outburst/outcry in dialogue, but use it sparingly to avoid undermining the strength of your text. This mark should appear within quotes, brackets, and parentheses only when it is part of the original text.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Attaches the colon guidance. The bookkeeping below matches the other handlers step for
		/// step.
		/// </summary>
		public void PunctColons(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctColons" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Add a colon ( : ) after a key phrase/clause in order to add subsequent text that emphasizes or elaborates upon the meaning of the key phrase/clause.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Attaches the semicolon note on separating independent clauses, logged as
		/// "PunctSemicolons".
		/// </summary>
		public void PunctSemicolons(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctSemicolons" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("A semicolon ( ; ) should be used to separate independent clauses within a sentence.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The typed text contains a curly single quotation mark. TypeText inserts it as written,
		/// so the source file must be saved in an encoding that keeps that character.
		/// </summary>
		public void PunctSingleQuote(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctSingleQuote" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Single quotation marks ( ‘ ) can be used within double quotation marks to denote text that was originally contained within double quotes in the original passage or source material.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The note shows a double-prime character rather than a straight quote. It reaches the
		/// comment exactly as it appears in the literal.
		/// </summary>
		public void PunctDoubleQuote(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctDoubleQuote" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Double quotation marks ( ″ ) are used at the beginning and ending of a (non-block) direct quotation. They can also be used to convey the ironic or slang nature of a word or phrase or to identify article or chapter titles within text.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// This is the longest guidance text, and it ends with a trailing space that is also typed
		/// into the comment.
		/// </summary>
		public void PunctApostrophe(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctApostrophe" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			// The curly apostrophes in the examples are non-ASCII characters and are inserted
			// unchanged.
			applicationObject.Selection.TypeText("An apostrophe ( ‘ ) can be used to indicate the possessive form of nouns and to indicate the omission of letters in a contraction. To make a singular noun possessive, add an apostrophe followed by an S (e.g., the cat’s toy). To make a plural noun possessive, add an S followed by an apostrophe (e.g., the teachers’ salaries). An apostrophe is never used to make a singular word plural. An apostrophe can also be used to create contractions (e.g., can’t, won’t, shouldn’t). ");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Attaches the parentheses note. Its nested example parentheses are plain characters
		/// inside the string.
		/// </summary>
		public void PunctParentheses(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctParentheses" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Parentheses ( ) are most often used to identify independent elements within a sentence or paragraph, such as reference citations (See Table 12). They are also used to denote items appearing in a series (e.g., (a) Apples, (b) Pears, (c) Oranges), and to enclose certain numerical or statistical data, such as formulas, equations, and statistical information.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Attaches the bracket guidance on quotation changes and nested parenthetical material,
		/// logged as "PunctBrackets".
		/// </summary>
		public void PunctBrackets(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctBrackets" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Brackets ( [ ] ) are used highlight changes to quotations added by someone other than the author of the source material. Brackets can also be used to insert parenthetical material within text already enclosed within parentheses, or to denote certain types of statistical data, such as confidence intervals.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Hyphen note. Unlike the dash handlers that follow, its marker is the ASCII "-".
		/// </summary>
		public void PunctHyphen(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctHyphen" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use a hyphen ( - ) when creating compound terms from more than one word.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The en dash characters in the text are typed literally, so the comment shows the same
		/// marks as the literal.
		/// </summary>
		public void PunctEnDash(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctEnDash" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use an en dash ( – ) to join words of similar weight in a compound adjective, such as heart–lung transplant or blackberry–rhubarb pie.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// The em dash note also tells the writer to leave no spaces around the dash. That text is
		/// fixed and does not depend on the selection.
		/// </summary>
		public void PunctEmDash(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "PunctEmDash" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("Use an em dash ( — ) to add text to a sentence that supplements or diverges from the main clause. No spaces should appear to either side of the em dash.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Marks the selection as misspelled. No spell check runs, and the same sentence is added
		/// whatever the selection holds.
		/// </summary>
		public void Spelling(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "Spelling" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("This word is misspelled.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Paired with Plural. Both attach a one-sentence note about grammatical number to the
		/// selected word.
		/// </summary>
		public void Singular(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "Singular" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("The word should be singular.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			TotalCounts++;
		}

		/// <summary>
		/// Last handler of the set. It follows the same resize, record, comment, optional append
		/// and increment order.
		/// </summary>
		public void Plural(IRibbonControl control)
		{
			CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
			CountsArray[TotalCounts] = "Plural" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
			Comments comments = applicationObject.Selection.Comments;
			Range range = applicationObject.Selection.Range;
			object missing = Missing.Value;
			comments.Add(range, ref missing);
			applicationObject.Selection.TypeText("The word should be plural.");
			if (CountsValid) {
				var sw = new StreamWriter(FILE_NAME, append: true);
				sw.WriteLine(CountsArray[TotalCounts]);
				sw.Close();
			}
			// After this increment, the next handler click writes its entry into the slot that
			// follows.
			TotalCounts++;
		}

	}
}
