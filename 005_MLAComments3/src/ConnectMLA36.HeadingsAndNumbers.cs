/*
 * Ribbon callbacks that each attach a fixed feedback comment to the current Word selection and log
 * the click; most cover headings, numbers and data displays. Every callback runs the same steps in
 * the same order. It grows the shared CountsArray by one slot and stores a line at index
 * TotalCounts holding a label, a UTC timestamp and the active document's name. It then adds a
 * comment on the selection's range and types the feedback, appends the stored line to FILE_NAME
 * when CountsValid is set, and finally advances TotalCounts. Because all callbacks share these
 * members, CountsArray's length equals TotalCounts after each completed click.
 */
using System;
using System.Linq;
using System.IO;
using Word = Microsoft.Office.Interop.Word;
using Extensibility;
using Office = Microsoft.Office.Core;
using System.Reflection;
using CustomComments;

namespace MLAComments3
{
    /// <summary>The object for implementing an Add-in.</summary>
    /// <seealso class='IDTExtensibility2' />
    public partial class ConnectMLA36 : IDTExtensibility2, Office.IRibbonExtensibility, IComments
    {
        /// <summary>
        /// Ribbon callback that attaches the remark that a quotation needs no preceding punctuation
        /// to the selected text; its steps are the pattern every later callback in this class
        /// repeats.
        /// </summary>
        public void NoPrecedingPunctuation(Office.IRibbonControl control)
        {

            // Array.Resize copies the existing entries into an array of length TotalCounts + 1, or
            // creates one if CountsArray is null, so the new last slot has index TotalCounts; with
            // TotalCounts at 3 the array grows to 4 elements and slot 3 is filled next.
            Array.Resize(ref CountsArray, TotalCounts + 1);
            // The entry is the label, the UTC time as month.day.year and 24-hour clock, then the
            // document name; the format already ends in a space and another is appended, so two
            // spaces come before the name, and ':' prints as the culture's time separator.
            CountsArray[TotalCounts] = "NoPrecedingPunctuation " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            // The comment is anchored to the whole selected range, so selecting a word or passage
            // before clicking ties the feedback to that text; with only an insertion point the
            // range is empty.
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            // The entry above is built before Word is touched, so if reading ActiveDocument.Name
            // fails, no comment is added and the slot stays filled but uncounted.
            comments.Add(myRange);
            // TypeText writes wherever the selection sits once Add returns; the feedback ends up
            // inside the new comment only if Word has moved the selection into it.
            applicationObject.Selection.TypeText("This quotation does not need any preceding punctuation.");

            // CountsValid only decides whether the entry also goes to disk; when it is false the
            // line is still kept in CountsArray and counted.
            if (CountsValid)
            {
                // The true argument opens FILE_NAME for appending and creates it if absent, so
                // each click adds one line after earlier ones; closing right after writing
                // releases the file between clicks.
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            // Incrementing last keeps CountsArray[TotalCounts] pointing at this call's slot
            // through the logging above; if an earlier step throws, TotalCounts stays put and the
            // next callback resizes to the same length and overwrites that slot.
            TotalCounts += 1;
        }

        /// <summary>
        /// Flags a section with a lone subheading; the entry is labelled TwoSubheadings while the
        /// typed text advises against single subheadings.
        /// </summary>
        public void TwoSubheadings(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "TwoSubheadings " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            // The selection is typed into as is, so the fixed wording is the whole comment and
            // carries no reference to the selected text.
            applicationObject.Selection.TypeText("Avoid the use of single subheadings in a section.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }
                /// <summary>
                /// Suggests adding a heading at the selected spot, using the same resize, comment,
                /// log and count steps as the callbacks around it.
                /// </summary>
                public void MissingHeading(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            // The label here is "Missing" rather than the method name, so anything reading the log
            // sees this callback's clicks under that word.
            CountsArray[TotalCounts] = "Missing " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Headings help guide the reader. A heading would go well here.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Tells the writer the selected heading should begin on a new page; it only adds the
        /// remark and inserts no page break in the document.
        /// </summary>
        public void NewPage(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "NewPage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("This heading should start a new page. Insert a page break here.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }
        /// <summary>
        /// Asks for section headings and subheadings in general, so the comment is usually anchored
        /// to a larger passage rather than to a single heading.
        /// </summary>
        public void UseHeadings(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "UseHeadings " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Use section headings and subheadings to guide the reader.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Remarks that headings of one level are formatted inconsistently; no heading styles are
        /// read, the same fixed text is added whatever is selected.
        /// </summary>
        public void HeadingsConsistent(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "HeadingsConsistent " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Use consistent formatting for headings of the same level.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Advises using heading levels to show how passages relate; like the others it needs an
        /// open document, since the log entry reads ActiveDocument.Name before the comment is
        /// added.
        /// </summary>
        public void HeadingLevels(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "HeadingLevels " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Use level of heading to communicate the relationship of passages to one another.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Positive feedback logged exactly like the corrections, so the log file mixes praise and
        /// correction entries that differ only by their label.
        /// </summary>
        public void NiceHeadings(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "NiceHeadings " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Nice use of headings.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }
        /// <summary>
        /// Advises spelling out single-digit numbers; the typed example uses curly single quotes,
        /// which go into the comment as those characters.
        /// </summary>
        public void ZeroToNine(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "ZeroToNine " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Typically spell out all single-digit numbers from zero to nine (e.g., ‘two’ instead of ‘2’).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Advises numerals for numbers of 10 and above; it pairs with the ZeroToNine callback, and
        /// each logs its own label so their counts stay apart.
        /// </summary>
        public void TenorAbove(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "TenorAbove " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("When a number(s) is 10 or above in a paper, then the numeral(s) are typically expressed as a numeral (e.g., 10).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }
        /// <summary>
        /// Says spelling out whole numbers up to one hundred is acceptable, a looser rule than
        /// ZeroToNine, chosen by which button the user clicks.
        /// </summary>
        public void ZeroTo100(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "ZeroTo100 " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("It is acceptable to spell out whole numbers (e.g., ‘one or twenty’ instead of ‘1 or 20’) from zero to one hundred.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }
        /// <summary>
        /// Advises writing out numbers that begin a sentence or heading; the typed text carries its
        /// own style-guide reference in parentheses, which becomes part of the comment.
        /// </summary>
        public void BeginningaSentence(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "BeginningaSentence " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            // Straight single quotes are used here, unlike the curly ones in ZeroToNine and
            // ZeroTo100, so the comments differ in quote style.
            applicationObject.Selection.TypeText("The word format of a number (e.g., 'Ten' instead of '10') should be used with any numbers that begin a sentence or title/heading (MLA, Chapter 3, 3.5.2, 82).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Advises numerals for percentages and fractions in statistical or mathematical use, with
        /// the reference typed as part of the comment text.
        /// </summary>
        public void MathematicalExpression(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "MathematicalExpression " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("When a number is cited in statistical/mathematical format as a percentage or a fraction, it should be expressed as a numeral (e.g., 16%) (MLA, Chapter 3, 3.5.4, 83).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Advises a numeral directly before a unit of measurement; the fixed example shows the
        /// number and unit written together.
        /// </summary>
        public void MeasurementExpression(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "MeasurementExpression " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("When a number is stated directly before a unit of measurement it should be expressed as a numeral (e.g., 10mg).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }
        /// <summary>
        /// Advises numerals for times, dates and ages; the timestamp in its log entry is UTC, so it
        /// may differ from the user's local clock.
        /// </summary>
        public void TimeDateandAge(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "TimeDateandAge " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("When a number is expressed as a time, date, or age then it is typically written as a numeral (e.g., 20 years).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Advises plural numbers without an apostrophe; the text has no space between the closing
        /// period and the reference, and it is typed exactly so.
        /// </summary>
        public void PluralNoApostrophe(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "PluralNoApostrophe " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Whenever numbers are written in plural form they should not contain an apostrophe (e.g., 50s, sixties).(MLA, Chapter 3, 3.2.7g, 75).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Explains comma grouping of digits and its exceptions; this is one of the longer
        /// messages, and TypeText inserts it in a single call.
        /// </summary>
        public void CommaUse(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "CommaUse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            // The string ends with the closing parenthesis and no final period, so the comment
            // ends the same way.
            applicationObject.Selection.TypeText("Commas are typically inserted for every three digits in a number unless commas do not commonly break up the number, such as in the instance of page numbers, temperature, serial numbers, etc. (MLA, Chapter 3, 3.5.3, 83)");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }


        /// <summary>
        /// Advises writing common fractions and widely recognized numbers as words, logged under
        /// its own label like every other callback.
        /// </summary>
        public void CommonandAcceptedNumbers(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "CommonandAcceptedNumbers " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("When expressing common fractions and commonly recognized numbers write out the number as a word (e.g., one sixth, or Ten Commandments).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Says ordinal numbers follow the same rules as cardinal ones; the comment is anchored to
        /// whatever range is selected when the button is clicked.
        /// </summary>
        public void OrdinalandCardinal(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "OrdinalandCardinal " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("Ordinal numbers should be treated the same as cardinal numbers (e.g., ordinal - sixth grade, cardinal- six grades).");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Explains what data displays are for; it gives general guidance rather than a correction,
        /// so the log counts it like any other remark.
        /// </summary>
        public void DataDisplaysPurpose(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "DataDisplaysPurpose " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            // The string ends with a space, which TypeText inserts as well, leaving a trailing
            // blank at the end of the comment.
            applicationObject.Selection.TypeText("Data displays are important to organize the material and relay the information to the reader, are mathematically efficient, and can lighten up an overwhelming amount of text heavy information in a manuscript by providing visual stimulation. ");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Gives guidance on preparing an efficient data display; its text also ends with a space
        /// that goes into the comment.
        /// </summary>
        public void TablesEfficiency(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "TablesEfficiency " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            applicationObject.Selection.TypeText("To efficiently prepare a data display, make sure the design is organized, fulfills a primary purpose, and is flexible for use with different kinds of data. ");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            TotalCounts += 1;
        }

        /// <summary>
        /// Warns against overusing graphs and tables; the last callback here, following the same
        /// resize, comment, log and count order as the rest.
        /// </summary>
        public void TablesOverUse(Office.IRibbonControl control)
        {

            Array.Resize(ref CountsArray, TotalCounts + 1);
            CountsArray[TotalCounts] = "TablesOverUse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;


            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Microsoft.Office.Interop.Word.Range myRange = applicationObject.Selection.Range;
            comments.Add(myRange);
            // The apostrophe in the text is a curly one and is typed into the comment as that
            // character.
            applicationObject.Selection.TypeText("Don’t overuse graphs and tables within your paper because it will disrupt the flow and layout of the paper.");

            if (CountsValid)
            {
                StreamWriter sw = new StreamWriter(FILE_NAME, true);
                sw.WriteLine(CountsArray[TotalCounts]);
                sw.Close();
            }


            // After this click CountsArray again holds exactly TotalCounts entries, ready for the
            // next callback to resize by one.
            TotalCounts += 1;
        }

    }
}
