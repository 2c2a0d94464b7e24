/*
 * Ribbon callbacks that each attach a Word comment with a fixed message about punctuation,
 * indentation, spacing or margins to the current selection, and record the action. Every method
 * runs the same sequence: grow the shared CountsArray by one slot at index TotalCounts, fill that
 * slot with a log entry, add an empty comment on the selection and type the message, append the
 * entry to FILE_NAME when CountsValid is set, then advance TotalCounts. CountsArray, TotalCounts,
 * CountsValid, FILE_NAME and applicationObject are members of the partial class, so every callback
 * writes into one running log. After each call that completes, the array length equals
 * TotalCounts.
 */
using System;
using Microsoft.Office.Core;
using Extensibility;
using Microsoft.Office.Interop.Word;
using Office = Microsoft.Office.Core;
using System.Resources;
using System.Reflection;
using System.IO;
using CustomComments;

namespace MLAComments3
{
    public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, IComments
    {
        /// <summary>
        /// Adds a comment asking for brackets, with the symbols written into the message text, and
        /// logs the action under the literal tag EditBrackets.
        /// </summary>
        public void EditBrackets(Microsoft.Office.Core.IRibbonControl control)
        {
            // Resizing to exactly TotalCounts + 1 makes index TotalCounts the last slot: with
            // TotalCounts at 3 the array becomes length 4 and the entry goes to index 3.
            // Array.Resize creates a new array when CountsArray is null, so the first call needs
            // no earlier allocation.
            Array.Resize(ref CountsArray, TotalCounts + 1);
            // The entry is the tag, a space, the UTC time as month.day.year hour:minute:second on
            // a 24-hour clock, then two spaces and the document name. There are two spaces because
            // the format string ends with its own space before the added " ". ActiveDocument is
            // read here, before any comment exists, so a failure to get it leaves the document
            // untouched.
            CountsArray[TotalCounts] = "EditBrackets" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            // Missing.Value fills the optional comment text, so the comment is created with no
            // text of its own. The message is typed only after the comment exists; typing first
            // would put the message into the document at the selection.
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use brackets [ ] here.");
            // Only the file write depends on CountsValid. The in-memory entry is stored either
            // way, so CountsArray still grows when file logging is off.
            if (CountsValid)
            {
                // Passing true opens FILE_NAME for appending and creates it if it is absent, so
                // each press adds one line instead of replacing the file. Closing the writer in
                // the same call flushes the line to disk before the method returns.
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            // The counter advances last, so it moves only when every earlier step succeeded. If
            // adding the comment or writing the file throws, the next call resizes to the same
            // length and overwrites this slot.
            TotalCounts++;            
        }

        /// <summary>
        /// Requests braces. The log tag is a string literal, so renaming the method would not
        /// change what is written to the log.
        /// </summary>
        public void EditBraces(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditBraces" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use braces { } here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Trace with TotalCounts at 0: the array is resized to length 1, the entry is written at
        /// index 0 and the counter becomes 1. The next press of any button in this class then fills
        /// index 1.
        /// </summary>
        public void EditHyphen(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditHyphen" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use a hyphen here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;              
        }

        /// <summary>
        /// Requests an en dash. Each callback builds its entry from its own literal tag, so the
        /// first space-separated token of a logged line identifies the callback that produced it.
        /// </summary>
        public void EditEnDash(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditEnDash" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use an en dash here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;    
        }

        /// <summary>
        /// Requests an em dash. The timestamp comes from UtcNow, so logged times are in UTC rather
        /// than the machine's local time zone.
        /// </summary>
        public void EditEmDash(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditEmDash" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use an em dash here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests an ampersand and logs under EditAmpersand2, trailing 2 included, exactly as the
        /// literal reads.
        /// </summary>
        public void EditAmpersand2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditAmpersand2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use an ampersand here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;  
        }

        /// <summary>
        /// Requests the percent symbol. In a .NET custom format the ':' is the time-separator
        /// specifier and is replaced by the current culture's separator, while the '.' characters
        /// stay literal.
        /// </summary>
        public void EditPercent2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditPercent2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use the percent symbol here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests a slash. The comment is anchored to Selection.Range as it stands at the moment
        /// of the call, so the currently selected text becomes the commented span.
        /// </summary>
        public void EditSlash2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditSlash2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use a slash here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests a backslash. The file line and the in-memory entry are the same string,
        /// CountsArray[TotalCounts], which is read back after the comment text is typed.
        /// </summary>
        public void EditBackslash2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditBackslash2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use a backslash here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests the at symbol. The entry records ActiveDocument.Name, which is the document's
        /// name rather than its full folder path.
        /// </summary>
        public void EditAtSymbol2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditAtSymbol2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use the at symbol here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests a dollar sign. The comment is typed before the file is opened, so a failure
        /// opening FILE_NAME leaves the comment in the document but writes no line.
        /// </summary>
        public void EditDollarSign2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditDollarSign2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use a dollar sign here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests an asterisk. Repeated presses on the same selection add separate comments and
        /// separate log entries, because nothing here checks for an existing comment.
        /// </summary>
        public void EditAsterisk2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditAsterisk2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use an asterisk here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests the pound sign. Each call copies CountsArray into a new array one element
        /// longer, so the log grows by one entry per press with no limit.
        /// </summary>
        public void EditPound2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditPound2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use the pound sign here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests angle brackets. Unlike EditBrackets and EditBraces, the message names the
        /// symbols but does not contain them.
        /// </summary>
        public void EditAngleBracket2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditAngleBracket2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use angle brackets here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Requests a caret. The tag comes first and the document name last, with fixed separators
        /// in between, so a name containing spaces does not shift the earlier fields.
        /// </summary>
        public void EditCaret2(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "EditCaret2" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Use a caret here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Runs the same logging sequence as the symbol callbacks, but the message asks for the
        /// line to be indented.
        /// </summary>
        public void LineIndent(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "LineIndent" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Indent this line.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Asks for the paragraph to be indented. The message is typed as given, and the method
        /// changes no paragraph formatting itself.
        /// </summary>
        public void ParagraphIndent(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "ParagraphIndent" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Indent this paragraph.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Asks for the quote to be indented and logs under QuoteIndent. Like the other indentation
        /// callbacks, it only adds the comment.
        /// </summary>
        public void QuoteIndent(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "QuoteIndent" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Indent this quote.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Flags the selected text as needing single spacing. The comment covers whatever is
        /// selected, so the selection's extent marks the section meant.
        /// </summary>
        public void SingleLineSpacing(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "SingleLineSpacing" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("This section of text should be single-spaced.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Counterpart of SingleLineSpacing with the double-spacing message. Both share the one
        /// counter, so alternating between them fills consecutive array slots.
        /// </summary>
        public void DoubleLineSpacing(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "DoubleLineSpacing" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("This section of text should be double-spaced.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Asks for a line to be inserted at the selection. The method itself inserts nothing into
        /// the document text.
        /// </summary>
        public void InsertLine(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "InsertLine" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Insert a line here.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Logs under the tag Removeextraline exactly as spelled. The message tells the reader to
        /// delete the line; the method deletes nothing.
        /// </summary>
        public void Removeextraline(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "Removeextraline" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("There is an unnecessary line here; delete it.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Adds the longest of these messages, about margins. Although margins concern page layout,
        /// the comment is still anchored only to the current selection.
        /// </summary>
        public void IncorrectMargins(Microsoft.Office.Core.IRibbonControl control)
        {
            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "IncorrectMargins" + " " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            applicationObject.Selection.Comments.Add(applicationObject.Selection.Range, Missing.Value);
            applicationObject.Selection.TypeText("Your margins appear to be incorrect. Please re-read the assignment instructions to correct this error.");
            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }

            // Advancing here keeps the array length equal to TotalCounts, so the next callback's
            // resize adds exactly one new slot.
            TotalCounts++;
        }
    }
}
