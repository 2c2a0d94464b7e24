/*
 * Ribbon button handlers for Word that each attach a comment to the current selection and fill it
 * with one fixed feedback sentence, while keeping a running record of which handler fired. Every
 * handler runs the same steps in the same order: grow the shared CountsArray by one slot, store a
 * log line made of its label, a UTC timestamp and the active document's name, add an empty comment
 * over the selection range, type the sentence at the selection, append the log line to FILE_NAME
 * when CountsValid is true, and then increment TotalCounts. CountsArray, TotalCounts, CountsValid,
 * FILE_NAME and applicationObject are fields shared across the partial class, so they must be set
 * up before any button is pressed. Each call treats index TotalCounts as the next free slot of
 * CountsArray.
 */
using System;
using Word = Microsoft.Office.Interop.Word; 
using Office = Microsoft.Office.Core;
using System.Windows.Forms;
using System.Reflection;
using Extensibility;
using Microsoft.Win32;
using System.IO;
using CustomComments;




namespace MLAComments3
{
    /// <summary>The object for implementing an Add-in.</summary>
    /// <seealso class='IDTExtensibility2' />
    public partial class ConnectMLA36 : Object, Extensibility.IDTExtensibility2 , Microsoft.Office.Core.IRibbonExtensibility , CustomComments.IComments
    {

        /// <summary>
        /// Ribbon callback that adds a comment telling the writer the font looks wrong, logged
        /// under the label FontFaceReRead. The control argument is never read, so the handler
        /// behaves the same whichever ribbon control invokes it.
        /// </summary>
        public void FontFaceReRead(Microsoft.Office.Core.IRibbonControl control)
        {
            // CopyArray copies the existing entries into a fresh array of TotalCounts + 1 elements
            // and the field is replaced with it, so index TotalCounts is valid on the next line.
            // For example, with TotalCounts at 3 the new array has length 4: slots 0 to 2 keep the
            // earlier entries and slot 3 is filled next.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The entry is the label, then the UTC time as two-digit month, day, four-digit year
            // and 24-hour time with a trailing space, then one more space and the document name,
            // so two spaces separate time and name. If reading ActiveDocument throws, the array
            // has already grown but TotalCounts has not, so the next call simply reuses the same
            // slot.
            CountsArray[TotalCounts] = "FontFaceReRead " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            // Both the comments collection and the range are taken from the selection before
            // anything is inserted, so the comment is anchored to whatever the user had
            // highlighted at the moment of the click.
            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                // Missing.Value fills the optional text argument of the COM Add call, which has to
                // be passed by reference as an object variable.
                object missing = System.Reflection.Missing.Value;

                // The comment is created with no text; its wording comes only from the TypeText
                // call that follows, which types at the selection as it stands after Add.
                wdComments.Add(wdCommentRange,ref missing);

                // Editing this sentence changes only what the reader of the document sees; the log
                // line keeps the label set above, not this text.
                applicationObject.Selection.TypeText("Your font appears to be incorrect. Please re-read the assignment instructions to correct this error.");
                // Only the disk write is gated: the in-memory entry and the TotalCounts increment
                // happen either way, so CountsArray records every click even when file logging is
                // off.
                if (CountsValid == true)
                {
                    StreamWriter F;
                    // AppendText opens FILE_NAME for appending and creates the file when it does
                    // not exist; closing right after the single WriteLine flushes the line so each
                    // click is on disk before the handler returns.
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                // Incrementing last keeps TotalCounts equal to CountsArray's length after a
                // successful call, which the next call's resize relies on. If any earlier step
                // throws, the count is unchanged even though a comment may already be in the
                // document.
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment reading "Nice." to the selection and logs it under the label Nice,
        /// following the same grow, record, comment, type, write and count order as the other
        /// handlers.
        /// </summary>
        public void Nice(Microsoft.Office.Core.IRibbonControl control)
        {
            // Each call allocates a new array and copies every earlier entry, so the work per
            // click grows with the number of clicks already recorded in the session.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The label is written literally and is the only thing that tells this handler's lines
            // apart from the others when FILE_NAME is read back.
            CountsArray[TotalCounts] = "Nice " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                // The comment's range is the one captured from the selection above, not re-read,
                // so it covers the text selected when the button was pressed.
                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Nice.");
                // The file line written here is exactly the slot just filled,
                // CountsArray[TotalCounts], read before TotalCounts moves on.
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }

                TotalCounts++;
            }

        }

        /// <summary>
        /// Adds a comment reading "Good." to the selection and logs it under the label Good.
        /// </summary>
        public void Good(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Good " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Good.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                // After this increment CountsArray.Length equals TotalCounts; after the fifth
                // recorded click, for example, both are 5.
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment reading "Excellent!" to the selection and logs it under the label
        /// Excellent.
        /// </summary>
        public void Excellent(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Excellent " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                // Passing missing leaves the comment body empty until the typing on the next step.
                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Excellent!");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment reading "Great point!" and logs it under the label GreatPoint.
        /// </summary>
        public void GreatPoint(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // Times are recorded in UTC rather than local time, so the hour in the log can differ
            // from the clock shown on the machine.
            CountsArray[TotalCounts] = "GreatPoint " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Great point!");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        public void Ilike(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The label stands as Ilike in the log, which is not the wording of the sentence typed
            // into the comment.
            CountsArray[TotalCounts] = "Ilike " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("I really like this!");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment reading "Good line of thinking." and logs it under the label
        /// GoodRationale.
        /// </summary>
        public void GoodRationale(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "GoodRationale " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                // The typed wording and the label differ here, so searching the log for the
                // comment text will not find these entries.
                applicationObject.Selection.TypeText("Good line of thinking.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment reading "Nice sentence." and logs it under the label NiceSentence.
        /// </summary>
        public void NiceSentence(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "NiceSentence " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Nice sentence.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                // The count advances whether or not the file write ran, keeping the array length
                // and TotalCounts in step.
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment reading "Really good word choice!" and logs it under the label
        /// ReallyGoodWord.
        /// </summary>
        public void ReallyGoodWord(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "ReallyGoodWord " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Really good word choice!");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment asking the writer to elaborate and logs it under the label Elaborate.
        /// </summary>
        public void Elaborate(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Elaborate " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Elaborate on this a bit more.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Despite the label, nothing is removed from the document; only a comment containing
        /// "Delete." is added, logged as EditDelete.
        /// </summary>
        public void EditDelete(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditDelete " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Delete.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// No space is inserted into the document text; the instruction exists only inside the new
        /// comment, logged as EditAddSpace.
        /// </summary>
        public void EditAddSpace(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditAddSpace " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Add a space here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment telling the writer to delete an extra space, without changing the text,
        /// logged under the label EditRemoveextraspace.
        /// </summary>
        public void EditRemoveextraspace(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditRemoveextraspace " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("There is an unnecessary space here; delete it.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment asking for a period, logged under the label EditPeriod; the document's
        /// own punctuation is left as it is.
        /// </summary>
        public void EditPeriod(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditPeriod " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a period here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment asking for a comma, logged under the label EditComma.
        /// </summary>
        public void EditComma(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditComma " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a comma here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment asking for a question mark, logged under the label EditQuestionMark.
        /// </summary>
        public void EditQuestionMark(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditQuestionMark " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a question mark here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment asking for an exclamation mark; the log label is spelled
        /// EditExclmationMark and that spelling is what appears in FILE_NAME.
        /// </summary>
        public void EditExclmationMark(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditExclmationMark " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use an exclamation mark here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment asking for a colon, logged under the label EditColon.
        /// </summary>
        public void EditColon(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditColon " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a colon here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment asking for a semicolon, logged under the label EditSemicolon.
        /// </summary>
        public void EditSemicolon(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditSemicolon " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a semicolon here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }

        }

        /// <summary>
        /// Adds a comment asking for a single quotation mark, logged under the label
        /// EditSingleQuote.
        /// </summary>
        public void EditSingleQuote(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditSingleQuote " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a single quotation mark here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment asking for a double quotation mark, logged under the label
        /// EditDoubleQuotation.
        /// </summary>
        public void EditDoubleQuotation(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditDoubleQuotation " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use a double quotation mark here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment asking for an apostrophe, logged under the label EditApostrophe.
        /// </summary>
        public void EditApostrophe(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditApostrophe " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use an apostrophe here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                TotalCounts++;

            }
        }

        /// <summary>
        /// Adds a comment asking for parentheses, logged under the label EditParentheses.
        /// </summary>
        public void EditParentheses(Microsoft.Office.Core.IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditParentheses " + System.DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;

            Word.Comments wdComments = applicationObject.Selection.Comments;
            Word.Range wdCommentRange = applicationObject.Selection.Range;
            {

                object missing = System.Reflection.Missing.Value;

                wdComments.Add(wdCommentRange, ref missing);

                applicationObject.Selection.TypeText("Use parentheses here.");
                if (CountsValid == true)
                {
                    StreamWriter F;
                    F = System.IO.File.AppendText(FILE_NAME);
                    F.WriteLine(CountsArray[TotalCounts]);
                    F.Close();
                }
                // As in every handler, this is the last step, so a failure in the comment, typing
                // or file write leaves this click uncounted while the array has already grown.
                TotalCounts++;

            }
        }

    }
}
