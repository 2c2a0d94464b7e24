/*
 * Ribbon button handlers that each attach a Word comment with a fixed message to the current
 * selection, covering abbreviation use and bibliography layout. Every handler runs the same
 * sequence. It grows the shared CountsArray by one slot and records its own name, a UTC timestamp
 * and the active document's name there. It then adds an empty comment over the selection and types
 * its message into it. If CountsValid is set, it appends that record to the file at FILE_NAME, and
 * last it advances TotalCounts. Only the record's leading name and the message text differ between
 * handlers.
 */
using System;
using Microsoft.Office.Core;
using Extensibility;
using Microsoft.Office.Interop.Word;
using Microsoft.Win32;
using CustomComments;

namespace CWComments3
{
	/// <summary>The object for implementing an Add-in.</summary>
	/// <seealso class='IDTExtensibility2' />
    public partial class ConnectCW39 : IDTExtensibility2, IRibbonExtensibility, IComments
	{
        /// <summary>
        /// Ribbon action callback for abbreviations that are not explained; the IRibbonControl
        /// argument is never read, so the same method could serve any button. The step-by-step
        /// notes here apply to every handler below, since each one repeats this exact sequence.
        /// </summary>
        public void CommonAbbreviations(IRibbonControl control)
        {
            // VB's CopyArray returns the new array of TotalCounts + 1 slots with the old entries
            // copied into its front, or returns the new array unchanged when CountsArray is null.
            // The new last index is TotalCounts. For example, with TotalCounts at 3, entries 0–2
            // are kept and slot 3 is left free for this call's record.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
             // The record is the handler name, then the UTC time as month.day.year and 24-hour
             // clock with a trailing space, then one more space and the document name, so two
             // spaces separate time and name. Word raises an error here if no document is open.
             // The array has already grown but TotalCounts has not, so the next call allocates the
             // same size again and fills that slot.
             CountsArray[TotalCounts] = "CommonAbbreviations " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            // The Comments collection comes from the selection, and Add anchors the new comment on
            // the range passed to it, here the whole current selection.
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            // Missing.Value passed by ref fills Add's optional text argument, so the comment is
            // created with no text and the message is supplied by typing instead.
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            // The message becomes the comment's body and is typed as one literal string. Editing
            // it changes only what the reader sees, because the log record holds the handler name,
            // not the text.
            applicationObject.Selection.TypeText("Abbreviations must fully be explained with the exception of those that are found as words in the dictionary.");
            // CountsValid gates only the file write. The record still sits in CountsArray and
            // TotalCounts still advances when it is false, so the in-memory list and the file can
            // differ in length.
            if (CountsValid)
            {
                // Passing true to StreamWriter opens FILE_NAME for appending and creates the file
                // if it does not exist. Because the writer is opened and closed on every click,
                // each record reaches disk before the handler returns.
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                // WriteLine ends the record with the platform newline, giving one record per line
                // in the file.
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            // Incrementing last keeps TotalCounts equal to the number of filled slots, which is
            // also the slot the next call writes. The checked block makes an overflow throw
            // instead of silently wrapping.
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Flags an abbreviation that starts a sentence. It runs the CommonAbbreviations sequence
        /// unchanged; only the record name and the message differ.
        /// </summary>
        public void AbbBeginningaSentence(IRibbonControl control)
        {
            // Each handler reallocates the whole array per click, so the cost of this line grows
            // with the number of comments added in the session.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "AbbBeginningaSentence " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            // The long message, including its parenthetical example, is typed in full into the
            // comment body; Word wraps it in the comment pane.
            applicationObject.Selection.TypeText("When beginning a sentence, always use the written form (as opposed to an abbreviated form) of a word. When writing out the written word of the abbreviation at the beginning of a sentence the first letter should be capitalized in every part of the replacing word (e.g., S-Adenosyl).");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Flags Latin abbreviations used in running text. It keeps the shared ordering: grow the
        /// array, build the record, add the comment, type, optionally log, then count.
        /// </summary>
        public void LatinAbbreviations(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
             // The record's first word must match the handler's own name for the log to tell which
             // button was pressed; it is written by hand in each method.
             CountsArray[TotalCounts] = "LatinAbbreviations " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("Latin abbreviations are acceptable for use within parenthetical notation in a paper, but in text, Latin abbreviations are typically not be used and should be written out so as not to take away from the professional manner of the writing.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Flags plural abbreviations written with an apostrophe, following the same grow, record,
        /// comment, log and count steps as the other handlers.
        /// </summary>
        public void AbbPlural(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
             // The ActiveDocument name is read before the comment is added, so the record names
             // the document the comment lands in.
             CountsArray[TotalCounts] = "AbbPlural " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            // Must follow comments.Add so the text lands inside the new comment.
            applicationObject.Selection.TypeText("When using the plural form of an abbreviation, do not use an apostrophe; only add an S (not in italics) to the end of the abbreviation M330.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Flags abbreviations used too often or too rarely. The message is short, but the logging
        /// and counting work exactly as in the longer handlers.
        /// </summary>
        public void OverUnderUse(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "OverUnderUse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("Avoid overuse or underuse of abbreviations.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Flags units of measurement that are abbreviated without a number or written out after
        /// one, using the shared sequence.
        /// </summary>
        public void ScientificUnitofMeasurement(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
             CountsArray[TotalCounts] = "ScientificUnitofMeasurement " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            // Passing the selection's Range means a collapsed cursor still gets a comment,
            // anchored at the insertion point rather than over selected text.
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("If a scientific unit of measurement is used following a numerical value, then abbreviations and symbols can be used; otherwise the units of measurements should be written out.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Advises spelling out an abbreviation at its first use. Only the message and the record
        /// name set it apart from its neighbours.
        /// </summary>
        public void CommonJournalAbbreviations(IRibbonControl control)
        {
            // The array copy and the record assignment must stay in this order; assigning first
            // would index one past the end of the old array.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "CommonJournalAbbreviations " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("The best rule of thumb is to assume that the reader is not familiar with the abbreviation and to write the word out the first time it appears, regardless of what scientific journal recognizes it.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// First of the bibliography handlers; it asks for the bibliography to begin on a separate
        /// page and otherwise repeats the abbreviation handlers' steps.
        /// </summary>
        public void RefNewPage(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefNewPage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            // Only a comment is inserted; no page break or formatting change is made to the
            // document itself.
            applicationObject.Selection.TypeText("The bibliography typically starts on a separate page.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for a bibliography heading that matches the required style. The message ends with a
        /// space, which is typed into the comment as is.
        /// </summary>
        public void RefHeading(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
             // The same timestamp format string appears in every handler, so the log's time layout
             // only stays consistent if each copy is changed together.
             CountsArray[TotalCounts] = "RefHeading " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("The bibliography should have a heading consistent with the writing style required for the assignment. ");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for hanging-indent formatting of the bibliography, with the standard logging of the
        /// click.
        /// </summary>
        public void HangingIndent(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "HangingIndent " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("The bibliography should be in hanging indent format.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for double spacing in the bibliography. As elsewhere, a file write happens only
        /// while CountsValid holds.
        /// </summary>
        public void RefDoubleSpace(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefDoubleSpace " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("The bibliography should be double-spaced.");
            if (CountsValid)
            {
                // Each click opens and closes the file anew, so records from different handlers
                // interleave in the order the buttons were pressed.
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Marks a reference that has no matching citation in the paper, and logs the click like
        /// every other handler.
        /// </summary>
        public void RefReferenceMismatch(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // Records carry no message text, so two clicks of this button on the same document
            // differ in the log only by their timestamps.
            CountsArray[TotalCounts] = "RefReferenceMismatch " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("This reference does not have a corresponding citation in your paper. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Comments on how detailed or long the reference list is, following the shared sequence.
        /// </summary>
        public void RefReferenceDetails(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
             CountsArray[TotalCounts] = "RefReferenceDetails " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("The references should be sufficient to back up the research but do not need to be tedious and unnecessarily lengthy.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Adds praise rather than a correction. It is still recorded and counted the same way, so
        /// counts include positive comments too.
        /// </summary>
        public void RefGreatReferencePage(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefGreatReferencePage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("Great reference page!");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for the bibliography to be ordered alphabetically by last name. The list is not
        /// checked or sorted by the code.
        /// </summary>
        public void Alphabetical(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Alphabetical " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("The order of the bibliography should be alphabetical by last name, letter by letter.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for works by the same author to be ordered by year, earliest first; the message has
        /// a trailing space.
        /// </summary>
        public void SameAuthor(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SameAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("If there are multiple works by the same author(s), then order by year from earliest to latest. ");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for single-author entries to come before that author's co-authored ones; the shared
        /// sequence is unchanged.
        /// </summary>
        public void SameAuthorwithCoauthors(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SameAuthorwithCoauthors " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("Entries with one author should come before entries with that same author and multiple other authors. ");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Covers same-author, same-year works, which are ordered by title word or series order.
        /// The whole two-sentence message goes into one comment.
        /// </summary>
        public void SameAuthorsSameYear(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SameAuthorsSameYear " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            // One TypeText call writes both sentences into a single comment; it does not create
            // two comments.
            applicationObject.Selection.TypeText("Works published in the same year by the same authors are arranged alphabetically by the first significant word in the title. If the works are a part of a series they are arranged in the order of the series. ");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for works with no author to be alphabetized by the first significant word of the
        /// title, using the usual steps.
        /// </summary>
        public void RefNoAuthor(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefNoAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("Works with no author should be alphabetized by the first significant word in the title.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Asks for organization authors to be alphabetized by the first significant word of the
        /// name. It logs and counts like the rest.
        /// </summary>
        public void OrganizationAuthor(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "OrganizationAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("Work with an organization listed as the author should be placed in alphabetical order by the first significant word in the organization name.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Marks a source as unsuitable for the paper. The comment covers the selection, so the
        /// user picks which reference it applies to.
        /// </summary>
        public void RefSourceInappropriate(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefSourceInappropriate " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
            applicationObject.Selection.TypeText("This source is not appropriate for this paper.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            checked { ++TotalCounts; }
		}
        /// <summary>
        /// Flags missing punctuation in a reference, and it is the last of the handlers that share
        /// this sequence.
        /// </summary>
        public void RefPunctuation(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefPunctuation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range = applicationObject.Selection.Range;
            object Missing = System.Reflection.Missing.Value;
            comments.Add(range, ref Missing);
			applicationObject.Selection.TypeText("Appropriate punctuation is missing in this reference.");
            if (CountsValid)
            {
                System.IO.StreamWriter write = new System.IO.StreamWriter(FILE_NAME, true);
                write.WriteLine(CountsArray[TotalCounts]);
                write.Close();
            }
            // After this increment TotalCounts again names the next free slot, ready for whichever
            // handler runs next.
            checked { ++TotalCounts; }
		}
	}
}
