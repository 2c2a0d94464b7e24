/*
 * Ribbon callbacks that each put a fixed feedback comment at the Word selection and record the
 * click. The comments cover MLA citation style, names, titles and paragraph structure. Every
 * handler runs the same sequence. It first grows CountsArray by one slot and fills that slot with
 * a label, a UTC timestamp and the active document's name. It then adds an empty comment over the
 * selection and types the message into it. Next it appends the slot to FILE_NAME when CountsValid
 * is set, and finally it increments TotalCounts. All handlers share applicationObject,
 * CountsArray, TotalCounts, CountsValid and FILE_NAME, so each slot index depends on TotalCounts
 * staying unchanged until the last step.
 */
using System;
using System.IO;
using System.Linq;
using Extensibility;
using Microsoft.Office.Core;
using System.Reflection;
using System.Windows.Forms;
using CustomComments;
using Microsoft.Office.Interop.Word;




namespace MLAComments3
{
    public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, IComments
    {
        /// <summary>
        /// Ribbon callback that marks the selection with a comment asking for an introductory
        /// paragraph. The control argument is never read, so any button wired to this callback
        /// behaves the same. The steps below are repeated unchanged by every handler in this class,
        /// so they are explained once here and later handlers note only what differs.
        /// </summary>
        public void InrodcutoryParagraph(IRibbonControl control)
        {
            // CopyArray copies the existing entries into a new array one element longer and
            // returns it, or returns the new empty array if CountsArray is null, so index
            // TotalCounts is in range on the next line. Example: with TotalCounts at 2, the old
            // entries land in indexes 0 and 1 of a string[3] and this call fills index 2.
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            // The log line is the literal label, then the UTC time as month.day.year and 24-hour
            // hours:minutes:seconds. Its format string ends in a space, so two spaces separate the
            // time from the document name. ActiveDocument throws when no document is open; the
            // slot has then been added but TotalCounts is not raised, so the next call overwrites
            // that slot.
            CountsArray[TotalCounts] = "InrodcutoryParagraph " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            // Both the comment collection and the range come from the current selection, so the
            // comment is anchored to whatever the user has selected.
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            // Missing.Value fills the optional Text argument of Comments.Add, which interop takes
            // by reference, so the comment is created with no text.
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref missing);
            // TypeText writes at the selection, and after Add, Word places the selection inside
            // the new comment, so the message becomes the comment's text. If this call ran before
            // Add, the message would be typed into the document body at the user's selection
            // instead.
            applicationObject.Selection.TypeText("This section needs an introductory paragraph to help guide the reader. Introduce the key terms of this section to the reader.");
            // CountsValid decides whether the entry is also appended to FILE_NAME; when it is
            // false the entry stays only in CountsArray. The append-mode StreamWriter creates the
            // file if it is absent and adds one line per click.
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                // The line written is the same string just stored in CountsArray, so the file and
                // the array hold matching entries in click order.
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();

            }
            // Incremented last, so a completed call leaves CountsArray.Length equal to
            // TotalCounts. An exception at any earlier step leaves the count unchanged.
            TotalCounts++;
        }
        /// <summary>
        /// Comments that every main point needs direct support from the literature. It runs the
        /// same grow, log, comment, optional file write and count sequence as InrodcutoryParagraph,
        /// with the log label SupportMainPoints.
        /// </summary>
        public void SupportMainPoints(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "SupportMainPoints " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("Every main point should have direct support from the literature.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// Adds a general request to revise the section further. The log label is a string literal
        /// rather than one derived from the method name, so renaming the method leaves logged lines
        /// unchanged and a new handler must set its own label.
        /// </summary>
        public void Revise(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "Revise " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("This section should be revised further.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }


        /// <summary>
        /// Adds guidance on parenthetical citations for a single author, with a worked example and
        /// an MLA section reference inside the message. The message ends with a space, and TypeText
        /// types that space into the comment too.
        /// </summary>
        public void CitationsParenthetical(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationsParenthetical " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            // The curly apostrophe and the ellipsis are non-ASCII characters, so the source file's
            // encoding has to keep them intact for Word to receive them as written.
            applicationObject.Selection.TypeText("When paraphrasing a work by a single author, cite the author’s name and the referenced page numbers in parentheses at the end of the sentence. For example: The main character grows in respect to his attitudes about learning… (Smith 11). (MLA Chapter 6, 6.3, 216-19). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;
        }
        /// <summary>
        /// Comments on where page numbers go when the author is named in the sentence, and gives
        /// two example placements. The log entry reads ActiveDocument before the selection is
        /// touched, so the name logged is that of the document active at click time.
        /// </summary>
        public void CitationWithinText(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationWithinText " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When citing an author’s name in text before paraphrasing or quoting a single work, place the inclusive page numbers in parenthesis before the punctuation at the end of the sentence being paraphrased or quoted.  For example: Smith carried the memory of his daughter with him as he journeyed home (111-26). Or cite the page number after the names have been written in the sentence. For example: Smith (111-26) carried the memory of his daughter with him as he journeyed home (MLA Chapter 6, 6.3, 216-19). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Reminds the writer that an in-text citation should match its works-cited entry,
        /// including citing by title when that entry lists no author.
        /// </summary>
        public void CitationsGeneralRule(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationsGeneralRule " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When using in-text citations, it is always good to make sure that the citation matches the format in the work cited. If a citation in the work cited omits the author name and is listed by title, the in-text citation should also omit the author name and be listed by title. (MLA Chapter 6, 6.4.4, 223-24). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Explains separating several works in one parenthetical citation with semicolons. Each
        /// click rebuilds CountsArray with a full copy; for example, the tenth click in a session
        /// copies the nine earlier entries before filling index 9.
        /// </summary>
        public void CitationMultipleWorks(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationMultipleWorks " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When citing multiple works in one parenthetical citation, cite each work and separate them with semicolons. For example (Kennedy 12; Volk 112-13; Randall 54) (MLA Chapter 6, 6.4.9, 229-30).  ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Says the author need not be named again in each sentence of a paragraph about one work,
        /// while a page number is still cited whenever a different page is used.
        /// </summary>
        public void CitationSameParagraph(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationSameParagraph " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When a paragraph is discussing a single work the author does not need to be repeatedly cited after each sentence. The page number should be cited every time a different page has been paraphrased, quoted, or referenced in the text but as long as it is clear to the reader that the same work is being discussed omit exhausting citations of the author’s name (MLA Chapter 6, 6.3, 216-19).   ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Asks for the citation to sit inside the sentence, before its closing punctuation. On a
        /// completed call the StreamWriter is opened and closed within the call, so the log file is
        /// not held open between clicks.
        /// </summary>
        public void CiteInsidePunctuation(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CiteInsidePunctuation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("Be sure to include the citation within the sentence that is being cited, i.e., before the end of sentence punctuation (., ?, or !).");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Explains marking an indirect source with qtd. in. The marks around that phrase are
        /// non-ASCII characters rather than ASCII double quotes, so they need no escaping in the C#
        /// literal and reach Word as written.
        /// </summary>
        public void AsCitedIn(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "AsCitedIn " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When citing a source that is not the original source, such as a quote or idea that someone other than the author has published and cited, the citation should indicate ꞌꞌqtd. inꞌꞌ so the reader knows it is a secondary source. For example (qtd. in Kennedy 112) should appear at the end of the sentence (MLA Chapter 6, 6.4.7, 226). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Asks for initials in every in-text citation of authors who share a surname. Unlike most
        /// citation messages here, this one carries no MLA section reference.
        /// </summary>
        public void SameSurname(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "SameSurname " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("Authors with the same surname should also have their initials included in every in text citation.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Explains adding the volume number after the author's name when citing part of a
        /// multi-volume work, with an example citation inside the message.
        /// </summary>
        public void CitationVolume(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationVolume " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When citing a source in text that is part of a multi-volume work, include the volume number after the author’s name, separated by a comma in the citation. For example: (Kennedy, vol. 9) (MLA Chapter 6, 6.4.3, 222-23). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Covers works with an unknown author and legal material, which are cited by short title
        /// and year. The log entry is built before Comments.Add runs, so if adding the comment
        /// throws, the slot is already filled but not counted.
        /// </summary>
        public void UnknownAuthor(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "UnknownAuthor " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("For a work that has an unknown author or a reference that is legal material, cite in text the short form of the title and the year of publication (MLA Chapter 5, 5.4.9, 145). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Tells the writer to give the full name on first mention and the last name alone
        /// afterwards, with an MLA section reference in the message.
        /// </summary>
        public void CitationFirstName(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationFirstName " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When citing a name the first time in text, write out the full name exactly as it appears in the original source. Every subsequent time the name is used cite the last name only (MLA Chapter 3, 3.4.1, 79-80). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Tells the writer to drop formal titles such as Ms. or Mrs. and use the name as it
        /// appears in the source.
        /// </summary>
        public void CitationFormalName(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationFormalName " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("Do not use Ms. or Mrs. or other formal titles when referring to an individual in text, only use the full name as it appears in the source (MLA, Chapter 3, 3.4.2, 80). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Allows well-known informal names for authors or fictional characters throughout the
        /// text. The steps around the message are identical to the other handlers.
        /// </summary>
        public void CitationInformalName(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationInformalName " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When referring to an author or fictional character informal names that are well-known and commonly used are acceptable to use throughout the text (MLA, Chapter 3, 3.4.3, 81). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Adds the shortest message in the file, a bare request for a citation. It is logged and
        /// counted exactly like the longer messages, so the log shows which kind of comment was
        /// used, not how much text it added.
        /// </summary>
        public void CitationNeeded(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationNeeded " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("Citation needed.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Flags a citation with no matching entry on the reference page and names two possible
        /// causes. The message has no trailing space, unlike several of the citation messages
        /// above.
        /// </summary>
        public void CitationMismatch(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CitationMismatch " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("This citation does not have a corresponding entry on the reference page. This may be due to oversight or you may not have included all of the authors in the citation or works cited.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Gives capitalisation and punctuation rules for titles written in the text, allowing a
        /// colon between title and subtitle.
        /// </summary>
        public void TitleofWork(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "TitleofWork " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("When citing the title of a source within text, write the title out as it is presented on the title page of the source (capitalizing the first word, the last word, and principle words within the title). Do not add any punctuation to the title that is not already there with the exception of a colon to separate the title and subtitle (MLA Chapter 3, 3.6.1, 86-7). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Allows a shortened title for later mentions of a title cited several times in the text.
        /// </summary>
        public void ShortenedTitle(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "ShortenedTitle " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("If a title is cited several times within the text then it is acceptable to use a shortened version of the title for all subsequent uses (MLA Chapter 3, 3.6.6, 92). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }
        /// <summary>
        /// Lists kinds of works whose titles are italicized in text. A new handler copied from this
        /// one needs its own log label and must keep the TotalCounts increment as its final step,
        /// because the next handler's slot index depends on it.
        /// </summary>
        public void ItalicizedTitle(IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "ItalicizedTitle " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = applicationObject.Selection.Range;
            object missing = Missing.Value;
            Microsoft.Office.Interop.Word.Comment comment = comments.Add(range, ref  missing);
            applicationObject.Selection.TypeText("Titles should be italicized in text when the title is one of the following: a play, web site, dance, opera, book, newspaper, magazine, or piece of art (MLA Chapter 3, 3.6.2, 88). ");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts++;

        }



    }
}
