/*
 * Ribbon button handlers that each attach a Word comment holding one fixed piece of writing
 * feedback to the current selection, and record the click. Every handler follows the same path. It
 * grows the shared CountsArray by one slot and stores a line made of a label, a UTC timestamp and
 * the active document's name. It then adds an empty comment on the selection range and types the
 * feedback text. When CountsValid is true it appends the same line to the file named by FILE_NAME,
 * and last it advances TotalCounts. All handlers read and update this shared class state, so the
 * slot each one writes is the one TotalCounts indexes before its increment.
 */
using System;
using Microsoft.Win32;
using Extensibility;
using System.Runtime.InteropServices;
using System.IO;
using System.Security.Cryptography;
using Office = Microsoft.Office.Core;
using Microsoft.Office.Interop.Word;
using CustomComments;

namespace MLAComments3
{
    public partial class ConnectMLA36 : Extensibility.IDTExtensibility2, Office.IRibbonExtensibility, CustomComments.IComments
    {
        /// <summary>
        /// Records a MissingStrongVerbs entry and comments on the selection with advice to replace
        /// weak verbs with strong verbs formed from the sentence's nouns.
        /// </summary>
        public void MissingStrongVerbs(Microsoft.Office.Core.IRibbonControl control)
        {
            // CopyArray allocates a string array of length TotalCounts + 1 and copies the existing
            // entries into it, so earlier records are kept. Example: with TotalCounts at 3 the new
            // array has slots 0 to 3, and slot 3 is written next. After the increment at the end
            // of the handler, the array length equals TotalCounts again.
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            // The format string ends with a space and another space is concatenated after it. The
            // record therefore reads label, space, month.day.year, space, 24-hour time, two
            // spaces, document name. UtcNow keeps times independent of the machine's time zone. An
            // open active document is needed here because its Name is read.
            CountsArray[TotalCounts] = "MissingStrongVerbs " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            // Missing.Value fills the optional Text argument of Comments.Add, so the comment is
            // created with no text of its own. The feedback wording is supplied by the TypeText
            // call two lines below.
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("When a sentence is worded in such a way that the verbs are weak it makes the sentence weak. To strengthen the sentence, erase weak verbs and use the nouns in the sentence to create new strong verbs. Strong verbs are common verbs that change their stem spelling (i.e. do not end in -ed) in the simple past tense and past participle forms (e.g., sing-sang-sung or arise-arose-arisen).");


            // The record is already held in CountsArray whatever CountsValid holds; this flag
            // decides only whether it is also written to disk.
            if (CountsValid == true)
            {
                StreamWriter fileout;
                // Passing true opens FILE_NAME for appending and creates it if absent. Close
                // flushes the line before the handler continues.
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            // The counter advances last so that CountsArray[TotalCounts] still points at this
            // call's slot during the file write above. If any earlier step throws, this line is
            // skipped. The next handler then sizes the array from the unchanged TotalCounts and
            // overwrites the same slot.
            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under the label Evidence and comments that the assertion lacks discussion of
        /// evidence or cited works. It uses the same grow, record, comment, log and count sequence
        /// as every handler here.
        /// </summary>
        public void Evidence(Microsoft.Office.Core.IRibbonControl control)
        {
            // The new length is TotalCounts + 1 whatever the old length was, so a longer old array
            // would be cut to that size when copied.
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "Evidence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("You have yet to discuss the evidence or cite any works that support this assertion.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under the label Transition and types a suggestion to add a transition, with example
        /// words. A single space separates the label from the timestamp. A document name that
        /// contains spaces therefore spreads over several space-separated fields of the record.
        /// </summary>
        public void Transition(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "Transition " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Include a transition for greater clarity (e.g. likewise, for example, in contrast, accordingly).");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;            
        }

        /// <summary>
        /// Logs under TransitionWeak. Its label starts with the same text as Transition's, so
        /// selecting log lines by the prefix Transition alone matches both handlers. Matching the
        /// full first field keeps them apart.
        /// </summary>
        public void TransitionWeak(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "TransitionWeak " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Your transitional statement is missing or is too weak.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under Parallel and types a request for parallel construction. Nothing here checks
        /// for comments already on the selection. Two clicks on the same text give two comments and
        /// two records.
        /// </summary>
        public void Parallel(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "Parallel " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Use parallel construction within sentence format.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under NewParagraph with the note that the sentence should start a new paragraph.
        /// NoNewParagraph below gives the opposite advice under its own label, so the two are
        /// counted separately.
        /// </summary>
        public void NewParagraph(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "NewParagraph " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("This sentence should be a new paragraph.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;            
        }

        /// <summary>
        /// Logs under NoNewParagraph and asks for the text to be merged into the previous
        /// paragraph.
        /// </summary>
        public void NoNewParagraph(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "NoNewParagraph " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            // The message string ends with a space, and TypeText types that space along with the
            // sentences.
            applicationObject.Selection.TypeText("This sentence should not begin a new paragraph. Combine and integrate this into the previous paragraph to make the organization clearer and more logical. ");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under ParagraphTooLong. Example: after five earlier clicks TotalCounts is 5. The
        /// array grows to six slots, slot 5 receives this line, and TotalCounts then becomes 6.
        /// </summary>
        public void ParagraphTooLong(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "ParagraphTooLong " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("In most writing, excessively long paragraphs should be avoided.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under ParagraphTooShort. The four-sentence limit appears only in the typed advice;
        /// the code counts no sentences and looks at nothing in the selection beyond its range.
        /// </summary>
        public void ParagraphTooShort(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "ParagraphTooShort " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Avoid short paragraphs (i.e., less than four sentences). Reserve the use of short paragraphs for introductions, conclusions, and lists.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under OffFocus and asks for off-topic text to be revised or removed.
        /// </summary>
        public void OffFocus(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "OffFocus " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("This part of the paper isn’t clearly related to your stated topic. Revise or remove this section to increase the clarity and strength of the text.");


            if (CountsValid == true)
            {
                // The writer is created and closed within a single click, so FILE_NAME is not held
                // open between clicks.
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under StateEarlier, paired with StateLater below. Each has its own label, so the
        /// log shows which of the two directions was given.
        /// </summary>
        public void StateEarlier(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "StateEarlier " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("This should be introduced earlier in the paper.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under StateLater. As in NoNewParagraph, the typed message carries a trailing space.
        /// </summary>
        public void StateLater(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "StateLater " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("This should be introduced later in the paper. ");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under VarySentence. ActiveDocument is read at click time. Comments made in several
        /// open documents all go into the one CountsArray and file, told apart only by the name at
        /// the end of each record.
        /// </summary>
        public void VarySentence(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "VarySentence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Using the same sentence structure over and over throughout a paper makes it a chore to read and can weaken the effectiveness of the text.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under VaryVocabulary. The timestamp is taken before Comments.Add and TypeText run,
        /// so it marks the start of the click rather than its end.
        /// </summary>
        public void VaryVocabulary(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "VaryVocabulary " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Frequent repetition of similar words weakens prose and discourages people from reading to the end of an essay. Use a wider variety of words to effectively convey intent and increase the readability of the text.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under ConnectionUnclear.
        /// </summary>
        public void ConnectionUnclear(Microsoft.Office.Core.IRibbonControl control)
        {
            // Each click copies every earlier entry into a new array, so the work per call grows
            // with the number of earlier clicks. Example: the hundredth click copies 99 strings,
            // and a hundred clicks copy 4,950 in total.
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "ConnectionUnclear " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("The connection between these ideas is unclear.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under MoreDetail. Each handler writes exactly one line and closes the file before
        /// returning, so lines in FILE_NAME appear in click order.
        /// </summary>
        public void MoreDetail(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "MoreDetail " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Add additional detail to more fully explain or support this line of thought.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under MissingTopicSentence. The label at the start of every record matches the
        /// handler's method name, so grouping records by their first field gives per-handler
        /// counts.
        /// </summary>
        public void MissingTopicSentence(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "MissingTopicSentence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("This paragraph is missing a topic sentence");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under RelateTopicSentence. The long message goes to TypeText as one string, so it
        /// is typed as a single run with no paragraph breaks.
        /// </summary>
        public void RelateTopicSentence(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "RelateTopicSentence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Each paragraph should address only one idea. The topic sentence and all other sentences within the paragraph should relate and address the same idea.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under MissingOrganizingSentence.
        /// </summary>
        public void MissingOrganizingSentence(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "MissingOrganizingSentence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("This paragraph is missing an introductory/organizing sentence or two.");


            // CountsValid is read anew on every call. Changing it between clicks affects only
            // later records, and lines stored in memory while it was false are not written to the
            // file by these handlers.
            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under SentenceOrder with examples of systematic orderings.
        /// </summary>
        public void SentenceOrder(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "SentenceOrder " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            // The comment goes into the selection's Comments collection, anchored to the
            // selection's own Range, so the two are read from the same selection.
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Sentences in a paragraph should be ordered systematically (e.g., compare and contrast, chronological, simple to complex, less important to more important, etc.).");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under CommunicateOrder. Its advice about transitional words overlaps Transition's,
        /// but it is counted under its own label.
        /// </summary>
        public void CommunicateOrder(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "CommunicateOrder " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Inform the reader of sentence organization with the use of transitional words (e.g., first or more important).");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            TotalCounts = TotalCounts + 1;
        }

        /// <summary>
        /// Logs under EaseIntoDifficult and advises moving from familiar to unfamiliar material
        /// within a paragraph.
        /// </summary>
        public void EaseIntoDifficult(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = ((string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]));
            CountsArray[TotalCounts] = "EaseIntoDifficult " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + this.applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = this.applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range range = this.applicationObject.Selection.Range;
            Object missing = System.Reflection.Missing.Value;
            comments.Add(range, ref missing);
            applicationObject.Selection.TypeText("Allow the reader to ease into new information and tough subject matter within the paper. Start the paragraph with familiar information and then slowly introduce the detail and unfamiliar information. Always assume the reader is not as familiar with the subject as the writer.");


            if (CountsValid == true)
            {
                StreamWriter fileout;
                fileout = new StreamWriter(FILE_NAME, true);
                fileout.WriteLine(CountsArray[TotalCounts]);
                fileout.Close();
            }

            // After this increment, as after every handler that completes, TotalCounts equals
            // CountsArray's length and the number of records held in memory.
            TotalCounts = TotalCounts + 1;
        }


    }

}
