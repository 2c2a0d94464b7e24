/*
 * Ribbon button callbacks that each open a fixed web page for sharing or help and record the
 * click. Every handler runs the same sequence: grow CountsArray by one slot, build a line in slot
 * TotalCounts from the button name, a UTC timestamp and the active document's name, pass a URL to
 * Process.Start, append that line to FILE_NAME when CountsValid is set, then advance TotalCounts.
 * CountsArray, TotalCounts, CountsValid, FILE_NAME and applicationObject are shared class state.
 * The increment must come last so the slot index matches the line just built.
 */
using System;
using System.Diagnostics;
using Extensibility;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Word;
using CustomComments;
using System.Windows.Forms;
using System.IO;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace MLAComments3
{
	public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, CustomComments.IComments
	{
        /// <summary>
        /// Ribbon click handler. The control argument is never read, because the handler's log
        /// prefix and URL are fixed.
        /// </summary>
        public void sharelinkedin(IRibbonControl control)
        {
            // Utils.CopyArray copies the existing entries into a new array of TotalCounts + 1
            // elements, so index TotalCounts is the empty last slot. For example, with three
            // clicks logged, TotalCounts is 3, the array grows to 4 elements and this entry goes
            // to index 3.
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // Entry format is the button name, the UTC time as month.day.year with a trailing
            // space, then another space and the document name. ActiveDocument throws when no
            // document is open, so it is read only while one is.
            CountsArray[TotalCounts] = "sharelinkedin " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            // Title and summary are passed as query parameters, with spaces already encoded as
            // %20.
            Process.Start("http://www.linkedin.com/shareArticle?mini=true&&title=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&summary=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.grading-tools.example/gradeassist/&url=http://www.grading-tools.example/gradeassist/");

            // While CountsValid is false, nothing goes to disk, but the entry still stays in
            // CountsArray for this session.
            if (CountsValid)
            {
                // The true argument opens FILE_NAME for appending, so earlier lines are kept.
                // Closing right after the write pushes the line to disk instead of holding the
                // file open between clicks.
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            // Advancing only after the line is stored keeps TotalCounts equal to the number of
            // filled slots. If Process.Start throws above, this step is skipped, and the next
            // click rebuilds the same slot and overwrites it.
            TotalCounts++;
        }

        /// <summary>
        /// Runs the same sequence as sharelinkedin, with its own prefix and share address.
        /// </summary>
        public void sharetumblr(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "sharetumblr " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            // Here the url parameter has no scheme, while the description text carries a full
            // address.
            Process.Start("http://www.tumblr.com/share/link?url=www.grading-tools.example/gradeassist/&name=GradeAssist:%20Grade%20papers%20faster%20and%20improve%20students'%20writing!&description=GradeAssist%20helps%20me%20grade%20faster%20and%20it%20improves%20my%20students'%20writing!%20Download%20the%20free%20trial%20at%20http://www.grading-tools.example/gradeassist/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Runs the same sequence, sending only the page address as the url parameter.
        /// </summary>
        public void sharedelicious(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "sharedelicious " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            Process.Start("http://del.icio.us/post?url=http://www.grading-tools.example/gradeassist/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Runs the same sequence as sharedelicious, also passing only the url parameter.
        /// </summary>
        public void sharestumbleupon(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "sharestumbleupon " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            Process.Start("http://www.stumbleupon.com/submit?url=http://www.grading-tools.example/gradeassist/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// Opens the comment suggestion page after recording the click under the suggestcomment
        /// prefix.
        /// </summary>
        public void suggestcomment(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "suggestcomment " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            Process.Start("http://www.grading-tools.example/gradeassist/suggest/");

            // Uses the same append-only write as the share handlers, so all button clicks end up
            // interleaved in one file in click order.
            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        /// <summary>
        /// The four help handlers differ only in prefix and page: contact, FAQ, products and
        /// renewal.
        /// </summary>
        public void helpbutton(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // The prefix ends in a space, so the button name stays a separate token ahead of the
            // timestamp.
            CountsArray[TotalCounts] = "helpbutton " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            Process.Start("http://www.grading-tools.example/gradeassist/contact/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        public void helpbutton2(IRibbonControl control)
        {
            // Grows the array again, keeping entries already recorded by any of the other
            // handlers.
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "helpbutton2 " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            Process.Start("http://www.grading-tools.example/gradeassist/faq/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        public void helpbutton3(IRibbonControl control)
        {
            // Uses the same slot rule: the new entry always goes to the last index, TotalCounts.
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "helpbutton3 " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            Process.Start("http://www.grading-tools.example/gradeassist/products/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            TotalCounts++;
        }

        public void helpbutton4(IRibbonControl control)
        {
            CountsArray = (string[])Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "helpbutton4 " + DateTime.Now.ToUniversalTime().ToString("MM.dd.yyyy HH:mm:ss ") + " " + (applicationObject.Documents.Count > 0 ? applicationObject.ActiveDocument.Name : "");
            // The renewal page is opened before the write, so a failing file write comes after the
            // browser request has been made.
            Process.Start("http://www.grading-tools.example/gradeassist/renew/");

            if (CountsValid)
            {
                StreamWriter CountsFileOut = new StreamWriter(FILE_NAME, true);
                CountsFileOut.WriteLine(CountsArray[TotalCounts]);
                CountsFileOut.Close();
            }

            // As in every handler, the count advances even when CountsValid kept the line out of
            // the file.
            TotalCounts++;
        }
	}
}
