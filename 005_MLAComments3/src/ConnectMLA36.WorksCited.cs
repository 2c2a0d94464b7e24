/*
 * Each public method handles one ribbon button that gives feedback on abbreviations or on a Works
 * Cited page. Each click records a log line, attaches a Word comment to the current selection and
 * types a fixed sentence into it. All methods share class-level state: CountsArray holds one log
 * line per click, TotalCounts is both the number of lines so far and the index of the next one,
 * and CountsValid decides whether each line is also appended to the file named by FILE_NAME. Every
 * method runs the same steps in the same order. TotalCounts is incremented last, so it only
 * advances when the earlier steps succeed.
 */
using System;
using Extensibility;
using System.Runtime.InteropServices;
using Word = Microsoft.Office.Interop.Word;
using Microsoft.VisualBasic;
using System.IO;
using Microsoft.Office.Core;
using System.Reflection;
using CustomComments;

namespace MLAComments3
{
	public partial class ConnectMLA36 : Extensibility.IDTExtensibility2, Microsoft.Office.Core.IRibbonExtensibility, CustomComments.IComments
	{
        /// <summary>
        /// The signature matches the form the Office ribbon uses for button callbacks, which
        /// receive the clicked IRibbonControl.
        /// </summary>
        public void OverUnderUse(Microsoft.Office.Core.IRibbonControl control)
        {
            // Grows the log by one slot while keeping the earlier entries, as VB's ReDim Preserve
            // does: CopyArray copies the old elements into a fresh array of length TotalCounts +
            // 1. With TotalCounts at 3, the new array has length 4, and index 3 is the free slot
            // filled next.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The entry is this method's own name, a UTC timestamp and the active document's name.
            // The format string ends in a space and another space is appended, so two spaces
            // separate the time from the name, as in "OverUnderUse <time>  Paper.docx". The entry
            // is built before the comment is inserted, so the time is the click time.
            CountsArray[TotalCounts] = "OverUnderUse " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            // TypeText writes at the current selection. The feedback lands in the comment only if
            // the selection is inside the new comment after Add has run, and the code relies on
            // that.
            applicationObject.Selection.TypeText("Avoid overuse or underuse of abbreviations.");
            //Stream Tracking
            if (CountsValid == true)
            {
                // The second argument, true, opens FILE_NAME for appending and creates the file if
                // it is absent. Each click therefore adds one line after the earlier ones instead
                // of replacing the file.
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                // Close flushes the line to disk and releases the file, so the next click can open
                // it again.
                w.Close();
            }
            // Advancing last keeps TotalCounts equal to the number of stored entries. If an
            // earlier step throws, the count stays put, and the next click resizes to the same
            // length and overwrites that slot.
            TotalCounts++;
        }

        public void ScientificUnitofMeasurement(Microsoft.Office.Core.IRibbonControl control)
        {
            // This is the same growth step as above. Afterwards CountsArray.Length is TotalCounts
            // + 1, and the entry written next must go at index TotalCounts, the last slot.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // UtcNow keeps timestamps comparable across machines in different time zones. In the
            // format, the dots are literal, while ':' is the current culture's time separator.
            CountsArray[TotalCounts] = "ScientificUnitofMeasurement " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("If a scientific unit of measurement is used following a numerical value, then abbreviations and symbols can be used; otherwise the units of measurements should be written out.");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // This line runs only when every step above succeeds. A failed file write leaves the
            // entry in memory but uncounted, so the next click overwrites it.
            TotalCounts++;
        }

        /// <summary>
        /// This method differs from its siblings only in its log label and its typed sentence. The
        /// label equals the method name, so the logged lines can be grouped per button.
        /// </summary>
        public void CommonJournalAbbreviations(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "CommonJournalAbbreviations " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("The best rule of thumb is to assume that the reader is not familiar with the abbreviation and to write the word out the first time it appears, regardless of what scientific journal recognizes it.");
            //Stream Tracking
            if (CountsValid == true)
            {
                // A new StreamWriter is opened on each click rather than kept open, so no file
                // handle is held between clicks.
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// The Works Cited buttons start here. Most of them cite an MLA handbook chapter, section
        /// and page range inside the typed sentence.
        /// </summary>
        public void RefNewPage(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // ActiveDocument is read before any comment is added. If Word raises an error here
            // because no document is open, nothing is commented, written or counted.
            CountsArray[TotalCounts] = "RefNewPage " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Start on a new page (MLA Chapter 5, 5.3.2, 130-31).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // If TotalCounts starts at 0, the first click fills index 0 and leaves the count at 1.
            // The second click then resizes to length 2 and fills index 1.
            TotalCounts++;
        }

        public void RefHeading(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefHeading " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            // Comments is taken from the selection, so the new comment joins the collection of the
            // document that holds the selection.
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            // The trailing space inside the string is typed into the comment as well.
            applicationObject.Selection.TypeText("The Works Cited page must have ꞌꞌWorks Citedꞌꞌ as the title, centered on the page (MLA Chapter 5, 5.3.2, 130-31). ");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        public void HangingIndent(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "HangingIndent " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            // Type.Missing is passed by ref because the interop signature takes the optional Text
            // argument as a ref object. It tells Word that the argument was omitted.
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Each work cited in the Works Cited page must be in hanging-indent format (MLA Chapter 5, 5.3.2, 130-31, see also figure 12, 131). ");
            //Stream Tracking
            if (CountsValid == true)
            {
                // The file receives exactly the string stored at CountsArray[TotalCounts], so the
                // file and the array hold the same lines whenever CountsValid stays true.
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        public void RefDoubleSpace(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefDoubleSpace " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            // The range is read before Add, so the comment anchors to the selection as it stood
            // when the button was clicked.
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("The Works Cited page should be consistent with the double-spaced format throughout the paper (MLA Chapter 5, 5.3.2, 130-31). ");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button marks a reference entry that has no matching in-text citation. Its steps
        /// match those of every other button.
        /// </summary>
        public void RefReferenceMismatch(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefReferenceMismatch " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("This reference does not have a corresponding citation in your paper. This may be due to oversight or you may have not included all of the authors in the citation or reference listing.");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // Counting after the optional write keeps the index written to the file the same as
            // the array slot just filled.
            TotalCounts++;

        }

        public void RefReferenceDetails(Microsoft.Office.Core.IRibbonControl control)
        {
            // Each click reallocates and copies the whole array. After n clicks the copies total 0
            // + 1 + … + (n − 1) elements, so 100 clicks copy 4,950 entries in all.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefReferenceDetails " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("The references should be sufficient to back up the research but do not need to be tedious and unnecessarily lengthy.");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // Because no entry is ever removed, TotalCounts only grows over the life of the
            // object.
            TotalCounts++;
        }

        /// <summary>
        /// This button gives praise rather than a correction, and it is logged and counted exactly
        /// like the corrections.
        /// </summary>
        public void RefGreatReferencePage(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefGreatReferencePage " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            // Omitting the text argument lets the following TypeText supply the comment body
            // through the selection.
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Great Works Cited page!");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button covers the ordering of entries. SameAuthor, SameAuthorwithCoauthors,
        /// RefNoAuthor and OrganizationAuthor follow it with the more specific ordering rules.
        /// </summary>
        public void Alphabetical(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The document name comes from ActiveDocument, not from the document owning the
            // selection; with the usual single active window these are the same.
            CountsArray[TotalCounts] = "Alphabetical " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("The order of the works should be alphabetical by last name of the first author, letter by letter (MLA Chapter 5, 5.3.3, 131-32).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button covers repeated authors. Its sentence asks for ordering by title and for
        /// three hyphens in place of the repeated name.
        /// </summary>
        public void SameAuthor(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SameAuthor " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("If there are multiple works by the same author(s), they are ordered alphabetical by title. Subsequent entries have three hyphens in place of the author(s) names (MLA Chapter 5, 5.3.4, 133).  ");
            //Stream Tracking
            if (CountsValid == true)
            {
                // Append mode keeps the lines from earlier sessions in the file, while CountsArray
                // holds only what this object has recorded.
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This method pairs with SameAuthor and adds the rule that single-author entries precede
        /// those with coauthors.
        /// </summary>
        public void SameAuthorwithCoauthors(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SameAuthorwithCoauthors " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Entries with one author should come before entries with that same author and multiple other authors (MLA Chapter 5, 5.3.4, 134). ");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // The counter advances even when CountsValid is false, so the array index stays
            // correct whether or not the file is being written.
            TotalCounts++;
        }

        /// <summary>
        /// This covers where a work with no author sits in the list. RefRefNoAuthor covers where
        /// its title goes inside the entry.
        /// </summary>
        public void RefNoAuthor(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefNoAuthor " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            // A fresh Type.Missing object per call mirrors the other buttons; the value only
            // signals an omitted argument.
            object missing = Type.Missing;
            // Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Works with no author should be alphabetized by the first significant word in the title (MLA Chapter 5, 5.3.4, 133).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This covers alphabetizing by organization name. RefOrganizationAuthor covers writing
        /// that name out in full.
        /// </summary>
        public void OrganizationAuthor(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "OrganizationAuthor " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Work with an organization listed as the author should be placed in alphabetical order by the first significant word in the organization name (MLA Chapter 5, 5.4.9, 145).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button judges the source itself rather than its formatting, and it cites no
        /// handbook section.
        /// </summary>
        public void RefSourceInappropriate(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefSourceInappropriate " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            // The sentence carries no handbook reference, unlike most of the Works Cited buttons.
            applicationObject.Selection.TypeText("This source is not appropriate for this paper.");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This generic punctuation note covers any reference entry and names no specific mark.
        /// </summary>
        public void RefPunctuation(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefPunctuation " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("Appropriate punctuation is missing in this reference.");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button covers name inversion: the first author is written surname first, and later
        /// authors are written in natural order.
        /// </summary>
        public void RefAuthorName(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefAuthorName " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            // The typed sentence is long, but TypeText inserts it as one piece at the selection.
            applicationObject.Selection.TypeText("The first name listed in the work should always be inverted (Surname, First Name and Middle Name or Initial) while the subsequent names will be in first name last name format.");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button covers how many authors to list, including the et al. shortening.
        /// </summary>
        public void RefMultipleAuthors(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefMultipleAuthors " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("All authors in are typically included in the reference. You may name only the frist author and add et al. for those works with more than three authors (MLA Chapter 5, 5.5.4, 155).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // The increment happens once per click, so each button press adds exactly one entry no
            // matter which button was used.
            TotalCounts++;
        }

        /// <summary>
        /// This covers giving an organization author its full name. The ordering rule for such
        /// entries is in OrganizationAuthor.
        /// </summary>
        public void RefOrganizationAuthor(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefOrganizationAuthor " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("When an organization is the author, be sure to include the full name of the organization  (MLA Chapter 5, 5.5.5, 156).");
            //Stream Tracking
            if (CountsValid == true)
            {
                // If the file cannot be opened, the exception escapes before the increment,
                // leaving the filled slot to be overwritten by the next click.
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// The doubled prefix is part of the name and of the logged label, which keeps it distinct
        /// from RefNoAuthor in the log.
        /// </summary>
        public void RefRefNoAuthor(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefRefNoAuthor " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            // The sentence places the title in the author position for works with no author.
            applicationObject.Selection.TypeText("In works with no author the title takes the author position (MLA Chapter 5, 5.4.9, 145).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            TotalCounts++;
        }

        /// <summary>
        /// This button covers edited books, where the editors take the author position. It is the
        /// last of this group of feedback buttons.
        /// </summary>
        public void RefAuthorEditors(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RefAuthorEditors " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments commentsObj = applicationObject.Selection.Comments;
            Word.Range range = applicationObject.Selection.Range;
            object missing = Type.Missing;
            //Adding to the Document Comment & Text written in the Document Comment
            commentsObj.Add(range, ref missing);
            applicationObject.Selection.TypeText("When referencing an edited book (not a chapter in an edited book) the editors of the book should take the place of the author name (MLA Chapter 5, 5.5.3, 153).");
            //Stream Tracking
            if (CountsValid == true)
            {
                StreamWriter w = new StreamWriter(FILE_NAME, true);
                w.WriteLine(CountsArray[TotalCounts]);
                w.Close();
            }
            // As in every method, the count is advanced only after the comment is typed and the
            // optional file line is written.
            TotalCounts++;
        }
	}
}
