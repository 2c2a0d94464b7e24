/*
 * Adds reviewer comments to a Word document from ribbon buttons and keeps a running log of each
 * use. Every public method here follows the same steps. It grows the shared CountsArray by one
 * slot and fills that slot with a log entry, adds a comment on the current selection and types a
 * fixed feedback message into it. When CountsValid is true, it also appends the same entry to the
 * file named by FILE_NAME. TotalCounts is both the next free index and, after each call, the array
 * length, so the steps must stay in this order for the two to agree.
 */
using System;
#pragma warning restore IDE1006
using System.IO;
using System.Resources;
using Microsoft.Office.Core;
using Extensibility;
using Word = Microsoft.Office.Interop.Word;
using System.Runtime.InteropServices;
using System.Reflection;
using Microsoft.VisualBasic.CompilerServices;

namespace CWComments3
{
    public partial class ConnectCW39 : IDTExtensibility2, IRibbonExtensibility, CustomComments.IComments
    {
        #region IComments Implementation
        /// <summary>
        /// Ribbon button handler for general revision feedback. Its (IRibbonControl) signature is
        /// the one Office uses for button callbacks, and every method below repeats the same
        /// pattern, so the notes here apply to all of them.
        /// </summary>
        public void Revise(IRibbonControl control)
        {
            // Grows the array in the manner of ReDim Preserve: a new array one longer than
            // TotalCounts is made and the old entries are copied into it. With TotalCounts at 3,
            // the array becomes length 4, keeping indexes 0 to 2 and leaving index 3 free. Each
            // click copies the whole history, so the cost grows with the number of clicks in the
            // session.
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The entry is the handler name, a space, the UTC time as month.day.year
            // hour:minute:second, and then the document name. The format string ends in a space
            // and another space is added, so two spaces separate the seconds from the name. The
            // colons follow the current culture's time separator. ActiveDocument throws when no
            // document is open; the array has already grown by then, so the next call reuses that
            // slot.
            CountsArray[TotalCounts] = "Revise" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            // Comments is taken from the selection, so the new comment is anchored on the range
            // the user has selected in the document being worked on.
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            // Missing.Value stands for the omitted Text argument of the COM Add call, which has to
            // be passed by ref.
            object missing = System.Reflection.Missing.Value;

            // With no text given, Word opens the new comment and puts the insertion point inside
            // it. The TypeText call below depends on that, so it must stay after Add; otherwise
            // the message would be typed over the selected document text.
            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("This section should be revised further.");
            // The file write is optional, but the in-memory entry is always kept, so CountsArray
            // records every click even when logging to disk is off.
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                // The true argument opens the file for appending and creates it if absent, so each
                // click adds one line after earlier ones. The file is opened and closed on every
                // click, so no handle stays open between clicks.
                CounterFile = new StreamWriter(FILE_NAME, true);
                // Writes the same entry just stored, read back at index TotalCounts before that
                // counter moves.
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            // Incrementing last keeps TotalCounts equal to the array length and pointing at the
            // next free slot. Moving it earlier would make the lines above read and write one past
            // the entry.
            TotalCounts = TotalCounts + 1;
        }


        /// <summary>
        /// Handler for the parenthetical-citation button. It types guidance on what a parenthetical
        /// citation contains into a new comment and logs the click under the CitationsParenthetical
        /// label, in the same order of steps as Revise.
        /// </summary>
        public void CitationsParenthetical(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The label is a string literal rather than the method's own name, so renaming the
            // method leaves log lines unchanged; the log file shows only this text.
            CountsArray[TotalCounts] = "CitationsParenthetical" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("A common parenthetical citation includes the author's surname and year of publication; under certain circumstances a page number is also included.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for citations where the author is named in the sentence. The comment explains
        /// that the year follows the name in parentheses, and the click is logged as
        /// CitationWithinText before the counter advances.
        /// </summary>
        public void CitationWithinText(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "CitationWithinText" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("When citing a single work by a single author with the author named within the text, the year of the work (and sometimes the page number) should immediately follow author name in parentheses. The author's name is not needed in the parenthetical citation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler reminding the writer that a citation belongs before the sentence's closing
        /// punctuation. Like the others, it grows the log array, adds the comment, types the text,
        /// optionally appends to the file and then increments TotalCounts.
        /// </summary>
        public void CiteInsidePunctuation(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "CiteInsidePunctuation" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Be sure to include the citation within the sentence that is being cited, i.e., before the end of sentence punctuation (., ?, or !)");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for secondary sources, asking for an 'as cited in' style marker inside the
        /// parenthetical citation. The message ends with a trailing space, which is typed into the
        /// comment along with the rest.
        /// </summary>
        public void AsCitedIn(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "AsCitedIn" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Secondary sources should be identified with a citation that indicates 'as cited in', 'quoted in', or 'qtd. In' within the parenthetical citation. ");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for authors who share a surname, telling the writer to add initials in each
        /// in-text citation; its log entry is labeled SameSurname.
        /// </summary>
        public void SameSurname(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SameSurname" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Authors with the same surname should also have their initials included in every in-text citation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler that marks the selection as needing a citation, with the shortest message of the
        /// set. Its log and counter handling match every other handler.
        /// </summary>
        public void CitationNeeded(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "CitationNeeded" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Citation needed.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for a citation with no matching reference-list entry. It only types the
        /// explanation and does not itself examine the document's references, so the comment lands
        /// on whatever range the reviewer selected.
        /// </summary>
        public void CitationMismatch(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // Each entry's time is read from UtcNow here, so entries made within the same second
            // print the same time and are ordered only by their position in the array and file.
            CountsArray[TotalCounts] = "CitationMismatch" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("This citation does not have a corresponding entry on the reference page. This may be due to oversight or you may not have included all of the authors in the citation or reference listing.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for works with no known author or for legal material, asking for a short title
        /// and year in the citation; logged as UnknownAuthor.
        /// </summary>
        public void UnknownAuthor(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "UnknownAuthor" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("For a work that has an unknown author or a reference that is legal material, cite in text the short form of the title and the year of publication. ");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler giving feedback on footnote length and purpose. The long message is typed as one
        /// run into the comment created just before it.
        /// </summary>
        public void Footnotes(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Footnotes" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Footnotes are used to strengthen the text and should not be overly elaborate or express any unnecessary information. A footnote should relay one simple thought not several complex thoughts. When a footnote is numbered it is typically relaying information about sources within the text.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler for quotations missing parts of their citation, listing author, year and page or
        /// paragraph; logged under the label Required.
        /// </summary>
        public void Required(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Required" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("When quoting another work within the paper include author, year, and page citation or paragraph number.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler asking that an in-text quotation fit the sentence and sit within double
        /// quotation marks; logged as InTextQuotations.
        /// </summary>
        public void InTextQuotations(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "InTextQuotations" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("An in-text quotation should integrate effectively into the sentence and/or paragraph structure of your paper and should appear within double quotation marks.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler suggesting a block quotation for a long quote. The separate BlockQuotes handler
        /// carries the formatting details.
        /// </summary>
        public void LongQuotes(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "LongQuotes" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Particularly long quotations should appear as a block quotation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler describing how a block quote is laid out and where its citation goes. The
        /// "(Surname, year, p. #)" in the message is literal text and is typed exactly as written.
        /// </summary>
        public void BlockQuotes(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "BlockQuotes" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Block quotes are properly formatted by left justifying the text of the quotation, starting the quote on its own line, indenting the entire quote a half-inch from the left margin, and by citing the source (Surname, year, p. #) in parentheses following the quote punctuation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler for the citation of a quotation under 40 words, placing it after the closing
        /// quotation mark and before the punctuation. It pairs with AfterPunctuation, which covers
        /// block quotes.
        /// </summary>
        public void InsidePunctuation(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "InsidePunctuation" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("For quotes less than 40 words the citation should appear after the quotation mark and before the punctuation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for where a block quote's citation goes, after the quote's punctuation; logged
        /// as AfterPunctuation.
        /// </summary>
        public void AfterPunctuation(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "AfterPunctuation" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("For block quotes cite the source (Surname, year, p. #) in parentheses following the quote punctuation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler stating how a direct quotation may and may not be altered. Its message is the
        /// longest typed by any handler here.
        /// </summary>
        public void QuoteChanges(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "QuoteChanges" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("All direct quotations must be quoted exactly as written in original source, with the exception of changing the case of the first letter of the first word quoted to a capital letter. All other changes or omissions from the exact original source when quoting must be indicated, except when there is a citation within the original material you are quoting, in which case you may omit the citation unless doing so would alter the meaning of the quote.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler for a quotation nested inside another, describing double marks for the outer
        /// quote and single marks for the inner one.
        /// </summary>
        public void QuotationwithinaQuote(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "QuotationwithinaQuote" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Double quotation marks are used when something is quoted within a quote. The outer-most quotation is indicated by double quote marks and a quote within the quote is indicated by single quote marks (i.e. ' ').");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler asking the writer to work a quote into the grammar of the sentence; logged as
        /// IntegrateQuote.
        /// </summary>
        public void IntegrateQuote(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "IntegrateQuote" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("Integrate this quote into the sentence so that it makes sense and is grammatically correct.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler stating that a phrase introducing a quote is followed by a comma.
        /// IntroClauseColon covers the clause-and-colon case.
        /// </summary>
        public void IntroPhraseComma(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "IntroPhraseComma" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("A phrase that introduces a quote should be followed by a comma.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        /// <summary>
        /// Handler stating that a clause introducing a quote is followed by a colon; logged as
        /// IntroClauseColon.
        /// </summary>
        public void IntroClauseColon(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "IntroClauseColon" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("A clause that introduces a quote should be followed by a colon.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Handler saying a quotation needs no punctuation before it. As in every handler here, if
        /// Add or TypeText throws, the array has grown but TotalCounts has not, so the next click
        /// overwrites that unused slot.
        /// </summary>
        public void NoPrecedingPunctuation(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "NoPrecedingPunctuation" + " " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments word_comments = applicationObject.Selection.Comments;
            Word.Range word_range = applicationObject.Selection.Range;
            object missing = System.Reflection.Missing.Value;

            word_comments.Add(word_range, ref missing);
            applicationObject.Selection.TypeText("This quotation does not need any preceding punctuation.");
            if (CountsValid == true)
            {
                StreamWriter CounterFile;

                CounterFile = new StreamWriter(FILE_NAME, true);
                CounterFile.WriteLine(CountsArray[TotalCounts]);
                CounterFile.Close();
            }
            TotalCounts = TotalCounts + 1;
        }
        #endregion
    }
}
