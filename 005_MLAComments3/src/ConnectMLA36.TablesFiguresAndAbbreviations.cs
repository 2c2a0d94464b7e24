/*
 * Each public method here is a ribbon callback for Word that attaches one fixed review remark
 * about tables, figures or abbreviations to the current selection and records that use. All of
 * them follow the same sequence. First they grow the shared CountsArray by one slot and fill it
 * with a line made of the method's own name, a UTC timestamp and the active document's name. Next
 * they add a Word comment at the selection and type the remark into it. If CountsValid is true,
 * they append that same line to the file at FILE_NAME. Last, they advance TotalCounts, which is
 * the index of the next free slot.
 */
using System;
using Extensibility;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Word;
using Microsoft.Win32;


using System.IO;


using CustomComments;


namespace MLAComments3
{
    public partial class ConnectMLA36 : Object, Extensibility.IDTExtensibility2, IRibbonExtensibility, CustomComments.IComments
    {
        /// <summary>
        /// Inserts the remark on Arabic numbering of tables and figures. Its text also carries the
        /// full permission sentence that TablesFiguresPermission inserts by itself, so this button
        /// covers both rules in one comment.
        /// </summary>
        public void TablesFiguresNumbering(Microsoft.Office.Core.IRibbonControl control)
        {

            // The array is grown by exactly one slot per call. For example, with TotalCounts 3 and
            // CountsArray.Length 3, the new array has length 4, slots 0 to 2 keep the old entries,
            // and slot 3 receives this call's entry.
            string[] arrText2 = new string[TotalCounts + 1];
            // The copy length is CountsArray.Length, so CountsArray must be non-null and at most
            // TotalCounts + 1 long. A longer array makes Array.Copy throw before anything is
            // inserted. In normal use the length equals TotalCounts.
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            // The format string ends in a space, and another " " is then added, so two spaces
            // separate the seconds from the document name. The method name text at the front is
            // written as it stands, with its casing, and tells the entries apart.
            CountsArray[TotalCounts] = "TablesFiguresNumbering " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            // The selection's range is captured before the comment is added, because adding the
            // comment moves the selection away from the text being remarked on.
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            // The comment is created with no text. The remark arrives through the next call, which
            // types at the selection, and Word places the selection inside the new comment.
            commentsObject.Add(rng);
            // Typing happens only after the comment exists. Typing first would put the remark into
            // the document body in place of the selected text.
            applicationObject.Selection.TypeText("Arabic numerals should be used to number tables and figures in the order that they appear. Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.");
            // With CountsValid false, the entry stays only in the in-memory array. TotalCounts
            // still advances below, so indexes stay in step with the array either way.
            if (CountsValid == true)
            {
                // The true argument opens FILE_NAME for appending and creates it if it is absent.
                // The writer is opened and closed on every call, so each entry reaches disk as
                // soon as the button is used.
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            // The increment comes last. If any earlier step throws, TotalCounts keeps its value
            // and the next call reuses the same slot. The already-grown array is then exactly
            // TotalCounts + 1 long, which the copy still accepts.
            TotalCounts += 1;

        }

        /// <summary>
        /// Inserts only the permission-and-credit sentence for reproduced tables, figures or
        /// displays. It repeats the grow, log, comment and append sequence unchanged, so its log
        /// entries begin with "TablesFiguresPermission".
        /// </summary>
        public void TablesFiguresPermission(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            // The timestamp comes from UtcNow, so entries from machines in different time zones
            // sort on one clock.
            CountsArray[TotalCounts] = "TablesFiguresPermission " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Any reproduced data tables, figures, or displays must first have written permission from the copyright holder and then must cite proper credit within the table caption.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark that a figure should add to the text rather than repeat it. The typed
        /// string ends in a space, which therefore also ends the comment body.
        /// </summary>
        public void FigureUse(Microsoft.Office.Core.IRibbonControl control)
        {

            // The array is rebuilt on every call, so the cost of a click grows with the number of
            // remarks already made in the session.
            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "FigureUse " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("A figure within the text of a paper should provide necessary information and add to, without repeating, what is already stated in the text. ");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark asking for both a legend and a caption on a figure. The entry name
        /// "FigureDesign" is the prefix for this button in both CountsArray and the appended file.
        /// </summary>
        public void FigureDesign(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "FigureDesign " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            // This text, like others here, is a fixed literal. Changing the wording changes what
            // reviewers insert, but it does not change the log line, which records only the method
            // name, time and document name.
            applicationObject.Selection.TypeText("A figure should contain both a legend (discussion of icons within the figure) and a caption (discussion of figure outside of and below the figure). ");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Inserts the stand-alone remark. Its second sentence is the same text that
        /// Figureconsistency inserts, so choosing both buttons on one selection yields two comments
        /// with overlapping wording.
        /// </summary>
        public void FigureStandALone(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            // The entry keeps the capitalisation "FigureStandALone" exactly. Anything that counts
            // entries by name must match that spelling.
            CountsArray[TotalCounts] = "FigureStandALone " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Although discussed and referenced in the text, a figure should be able to stand alone without having read the text. Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds only the sentence on consistent space for related figures. The lowercase "c" in the
        /// logged name "Figureconsistency" comes straight from the string literal on the entry
        /// line.
        /// </summary>
        public void Figureconsistency(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "Figureconsistency " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Figures that are related and express similar priority in the text should be consistent in the amount of space that is used for each of them.");
            // Logging depends on CountsValid alone, which is read on each call, so turning it on
            // partway through a session logs only later clicks. Earlier entries remain only in
            // memory.
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Inserts a combined table remark. It contains the single sentences that TablesCombine and
        /// TablesFormat insert by themselves, plus guidance on pointing readers to table
        /// highlights.
        /// </summary>
        public void TablesText(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            // ActiveDocument.Name is read at this point, after the array has been grown. The name
            // recorded is therefore that of whichever document is active when the button is
            // clicked.
            CountsArray[TotalCounts] = "TablesText " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Important highlights of tables should be mentioned in text and the reader should be directed to specific and important information. However, the table itself should not be a repeat of what the text has already explained. If two tables repeat the same data it is best to combine these tables into one. All tables should have the same format throughout the paper.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds only the advice to merge two tables that repeat the same data. The remark text ends
        /// in a trailing space.
        /// </summary>
        public void TablesCombine(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TablesCombine " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("If two tables repeat the same data it is best to combine these tables into one. ");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the single sentence requiring one table format throughout the paper. Its steps and
        /// their order are the same as in every other callback here.
        /// </summary>
        public void TablesFormat(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TablesFormat " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            // The remark is typed into the comment, not into the document body. The selected text
            // is left unchanged apart from gaining the comment anchor.
            applicationObject.Selection.TypeText("All tables should have the same format throughout the paper.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the two-sentence remark on limiting table content and organising the design
        /// rationally. It is logged under "TableDesign", which is distinct from the "FigureDesign"
        /// entries.
        /// </summary>
        public void TableDesign(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TableDesign " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("The table should contain a limited amount of information and focus on only what is necessary and relevant to the primary purpose. A table should have a clear and intelligent design that is organized rationally.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark on concise table titles. A click with an empty selection still creates
        /// the comment, anchored at the insertion point, because the captured range may be
        /// zero-length.
        /// </summary>
        public void TableTitles(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TableTitles " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Table titles should be direct and concise with a balance between wordiness and vagueness.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark that headings give a table clarity and structure. Each click appends one
        /// line to FILE_NAME when logging is on, so repeated clicks give repeated, separately
        /// timestamped lines.
        /// </summary>
        public void TableHeadings(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TableHeadings " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Headings within the table provide clarity and establish how the format is structured.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the short reminder to keep decimal values consistent within a table, with a
        /// trailing space at the end of the text.
        /// </summary>
        public void TableDecimals(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TableDecimals " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Be consistent with decimal values within the table. ");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark that a presentation is too complicated, suggesting a split into several
        /// tables or graphs alongside text. It belongs to the same group as the three Presentas
        /// callbacks below.
        /// </summary>
        public void TooComplicated(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "TooComplicated " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            // Reviewers see this literal verbatim in the comment balloon. Edits must keep it a
            // single string, since TypeText inserts exactly what it is given.
            applicationObject.Selection.TypeText("The way you are presenting this concept or data is too complicated or confusing for your readers. Consider separating your data/points into multiple tables or graphs and presenting in combination with text to increase clarity and readability.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Suggests recasting the selected section as text. PresentasGraph and PresentasTable
        /// differ from it only in the medium named and in the logged entry name.
        /// </summary>
        public void PresentasText(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "PresentasText " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("By presenting this section as text, you may significantly increase its clarity or readability for your audience.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Suggests recasting the section as a graph, following the same sequence as the other
        /// callbacks.
        /// </summary>
        public void PresentasGraph(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "PresentasGraph " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("By presenting this section as a graph, you may significantly increase its clarity or readability for your audience.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Suggests recasting the section as a table. Its log entries start with "PresentasTable".
        /// </summary>
        public void PresentasTable(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "PresentasTable " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("By presenting this section as a table, you may significantly increase its clarity or readability for your audience.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the rule for introducing an unfamiliar abbreviation in full with the short form in
        /// parentheses, then using only the short form afterwards. It opens the abbreviation group
        /// of callbacks.
        /// </summary>
        public void GeneralUse(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            // The entry name "GeneralUse" carries no word about abbreviations. Any tally by topic
            // has to map this name to the abbreviation group.
            CountsArray[TotalCounts] = "GeneralUse " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("When using an unfamiliar abbreviation for the first time, write out the full word and follow it with the abbreviation in parentheses. Then use only the abbreviation in all successive contexts.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark that abbreviations need explaining unless they appear as words in the
        /// dictionary.
        /// </summary>
        public void CommonAbbreviations(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "CommonAbbreviations " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Abbreviations must fully be explained with the exception of those that are found as words in the dictionary.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the rule against starting a sentence with an abbreviation, including the
        /// capitalised example given inside the literal. The example is typed as part of the
        /// comment.
        /// </summary>
        public void AbbBeginningaSentence(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "AbbBeginningaSentence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("When beginning a sentence, always use the written form (as opposed to an abbreviated form) of a word. When writing out the written word of the abbreviation at the beginning of a sentence the first letter should be capitalized in every part of the replacing word (e.g., S-Adenosyl).");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the remark that Latin abbreviations belong in parenthetical notation and should be
        /// written out in running text.
        /// </summary>
        public void LatinAbbreviations(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "LatinAbbreviations " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("Latin abbreviations are acceptable for use within parenthetical notation in a paper, but in text, Latin abbreviations are typically not be used and should be written out so as not to take away from the professional manner of the writing.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            TotalCounts += 1;

        }

        /// <summary>
        /// Adds the rule for plural abbreviations, with an S and no apostrophe. This is the last
        /// callback in the group, and it grows CountsArray, logs and increments TotalCounts exactly
        /// as the first one does.
        /// </summary>
        public void AbbPlural(Microsoft.Office.Core.IRibbonControl control)
        {

            string[] arrText2 = new string[TotalCounts + 1];
            Array.Copy(CountsArray, arrText2, CountsArray.Length);
            CountsArray = arrText2;
            CountsArray[TotalCounts] = "AbbPlural " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments commentsObject = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range rng = applicationObject.Selection.Range;
            commentsObject.Add(rng);
            applicationObject.Selection.TypeText("When using the plural form of an abbreviation, do not use an apostrophe; only add an S (not in italics) to the end of the abbreviation M330.");
            if (CountsValid == true)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }
            // After this increment, TotalCounts again equals CountsArray.Length. That is the state
            // the next callback of any kind expects before it grows the array.
            TotalCounts += 1;

        }
    }
}
