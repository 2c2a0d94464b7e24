/*
 * Adds canned writing-feedback comments to the active Word document, one public method per
 * feedback topic, each shaped as a ribbon button callback that takes an IRibbonControl it never
 * reads. Every method runs the same sequence. It grows the shared CountsArray by one slot and
 * fills that slot with a log line made of its own label, a UTC timestamp and the active document's
 * name. It then anchors a new Word comment on the current selection, types a fixed feedback text
 * through the Selection, appends the log line to FILE_NAME when CountsValid is true, and finally
 * increments TotalCounts. CountsArray, TotalCounts, CountsValid, FILE_NAME and applicationObject
 * are class members shared by all these methods, so every click reads and advances the same
 * counter. The slot index and the counter only stay in step when a call runs to its end.
 */
using System;
using Extensibility;
using CustomComments;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Word;
using System.IO;
using System.Windows.Forms;

namespace MLAComments3
{
    public partial class ConnectMLA36 : IDTExtensibility2, IRibbonExtensibility, IComments {

        #region Format Comments

        /// <summary>
        /// Posts the line-spacing feedback comment on the current selection and logs it under the
        /// label ReReadSpacing. The control argument is never read, so the body behaves the same
        /// whichever ribbon control triggers it.
        /// </summary>
        public void ReReadSpacing(IRibbonControl control)
        {
            // Replaces the shared log with a new array of exactly TotalCounts + 1 slots, copying
            // the earlier entries across the way VB ReDim Preserve does. For example, with
            // TotalCounts at 3 and a three-slot array, a four-slot array is built, slots 0 to 2
            // are copied, and slot 3 is left for this call. Every click therefore copies the whole
            // log once.
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // Builds the log entry from the label, a space, and the UTC time as month.day.year
            // followed by 24-hour hours:minutes:seconds. The format's trailing space plus the
            // concatenated space give two spaces before the document name. In a custom format the
            // colon is the current culture's time separator. If no document is open, reading
            // ActiveDocument fails after the array has grown but before TotalCounts changes, so
            // the next call reuses the same slot.
            CountsArray[TotalCounts] = "ReReadSpacing " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            // The collection is taken from the selection only so that its Add can be called. Where
            // the comment goes is decided by the range passed to Add.
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                // Missing.Value fills Word's optional comment Text argument, which this interop
                // signature takes by ref, so the comment is created empty and TypeText fills it
                // below. The bare braces around this block only limit the scope of missing and
                // change nothing at run time.
                object missing = System.Reflection.Missing.Value;
                // The comment anchors to whatever is selected when the button is pressed.
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                // The feedback text is typed through the Selection instead of being passed to Add.
                // It therefore lands wherever the selection stands once Add has run, and the code
                // relies on Add having moved the selection into the new comment, so this call has
                // to stay directly after Add.
                applicationObject.Selection.TypeText("Your line spacing appears to be incorrect. Please re-read the assignment instructions to correct this error.");
                // Only the file write depends on CountsValid. When it is false, the entry still
                // stays in CountsArray and TotalCounts still advances, so the in-memory log and
                // the file can hold different numbers of entries.
                if (CountsValid)
                {
                    // Opening with append set to true adds to the end of FILE_NAME, creating the
                    // file if it does not exist. Because the writer is opened and closed on every
                    // click, each entry is flushed to the file before the method returns.
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    // Reads back the entry built above through the still-unchanged TotalCounts
                    // index, which is why the increment has to come after this line.
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                // Advancing the counter last makes the next call's CopyArray add one more slot. If
                // any step above throws, this line is skipped, and the slot just filled is
                // overwritten by the next click.
                TotalCounts++;
            }
        }

        #endregion

        #region Contextual Clarity
        /// <summary>
        /// Adds a comment warning against pronouns that point back to a previous sentence or idea,
        /// and against vague comparisons, logged under PronounAmbiguity. The label is a literal
        /// typed into each method, so renaming a method does not change what its log lines say
        /// unless the string is edited too.
        /// </summary>
        public void PronounAmbiguity(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "PronounAmbiguity " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Do not use pronouns referring to the previous sentence, thought, or idea. Ambiguity in the use of voice and the use of vague comparisons should be avoided because it creates confusion within the paper.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Adds the comment on pronoun agreement in number and gender, logged as PronounAgreement.
        /// Apart from the label and the typed text, its body matches every other method here, so
        /// any change to the logging steps has to be repeated in each of them.
        /// </summary>
        public void PronounAgreement(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "PronounAgreement " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Pronouns are used to replace nouns and should agree with all other words in the sentence both in number and in gender.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Comments on human qualities given to animals or things, logged as Anthropomorphism. The
        /// log entry is written into the new slot before Word is touched. If adding the comment
        /// then fails, the entry never reaches the file and, with no increment, is overwritten on
        /// the next click.
        /// </summary>
        public void Anthropomorphism(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Anthropomorphism " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Expression of human qualities should not be used when referring to animals or things.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }
        #endregion

        #region Context-Specific Clarity
        /// <summary>
        /// Posts the one-sentence reminder about contractions, logged as Contractions. Short and
        /// long feedback texts go through the same TypeText call, and this code applies no length
        /// limit.
        /// </summary>
        public void Contractions(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Contractions " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Avoid using contractions in formal writing.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }
        #endregion

        #region Word Choice
        /// <summary>
        /// Flags hedging words such as seems or tends where a definite claim fits, logged as
        /// WeakLanguage. The timestamp comes from DateTime.UtcNow, so entries made in different
        /// time zones share one clock.
        /// </summary>
        public void WeakLanguage(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "WeakLanguage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("The language in this passage is too weak. Do not use qualifying language (e.g., seems or tends) when definitive language is appropriate.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Cautions against overstating points as truth or proof, logged as StrongLanguage, which
        /// is the counterpart of WeakLanguage. The marks around the quoted words are typed into the
        /// comment exactly as written in the literal, with no escaping.
        /// </summary>
        public void StrongLanguage(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "StrongLanguage " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText(
                    "Be careful in the use of overly strong, definitive language. Rarely are current or historical events, research, or peoples' behaviors easily defined by a single perspective. Be cautious in over-stating points as ꞌꞌtruthꞌꞌ or ꞌꞌprovenꞌꞌ or ꞌꞌunquestionable,ꞌꞌ as they may not only be untrue, unproven, and questionable, but may also undermine the strength of the paper.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Asks for colorful or dramatic wording to be revised so it supports the paper's argument,
        /// logged as Drama.
        /// </summary>
        public void Drama(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            // Document.Name is the file name without its folder, so two documents with the same
            // name in different folders produce identical log lines.
            CountsArray[TotalCounts] = "Drama " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Colorful and dramatic language or overly creative writing undermines the strength of the paper and distracts the reader from the paper's key message. Revise this section to better support the arguments or points being made.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Logged as Vagueness. Its text matches the Casual text except for the first word, so the
        /// two comments read almost alike, but their log labels keep the clicks apart when
        /// counting.
        /// </summary>
        public void Vagueness(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Vagueness " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Vague language can diminish the overall quality of a paper and allow a reader to misunderstand key themes, points, or arguments. Revise this section to increase its clarity.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Posts the casual-language comment, logged as Casual. The literal starts on its own line
        /// only for layout, and the same two sentences are typed.
        /// </summary>
        public void Casual(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Casual " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText(
                    "Casual language can diminish the overall quality of a paper and allow a reader to misunderstand key themes, points, or arguments. Revise this section to increase its clarity.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Asks for a direct quote to be paraphrased, logged as QuoteOveruse. Each call adds a new
        /// comment, so pressing the button twice on the same selection gives two identical comments
        /// and two log entries.
        /// </summary>
        public void QuoteOveruse(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "QuoteOveruse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Direct quotes should be used sparingly. Paraphrase and integrate this passage.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        #endregion

        #region Audience Awareness
        /// <summary>
        /// Discourages rhetorical questions, logged as RhetoricalQuestions. The question has to be
        /// selected first, because the comment attaches to the selection as it stands when the
        /// button is pressed.
        /// </summary>
        public void RhetoricalQuestions(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RhetoricalQuestions " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Avoid using rhetorical questions in formal writing as they rarely add any value.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Asks for a term to be defined the first time it is used, logged as UnfamiliarTerm. The
        /// comment goes on whichever occurrence is selected, which need not be the first one in the
        /// document.
        /// </summary>
        public void UnfamiliarTerm(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "UnfamiliarTerm " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText(
                    "This term is not familiar enough to use without definition. Define this term the first time you use it in text so that the reader understands the use of the term throughout the paper.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Comments on repeated or needless jargon, logged as TermOveruse. Log lines from all
        /// topics are appended in click order, so the file keeps the sequence in which the feedback
        /// was given.
        /// </summary>
        public void TermOveruse(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "TermOveruse " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("The overuse of technical terms (i.e., jargon) that are unnecessary or irrelevant weakens the paper. Try to be creative in word expression and not use the same term repeatedly.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Asks for respectful labels when describing people, logged as Labelling. The single
        /// quotes around the example phrases are plain characters inside the double-quoted literal
        /// and reach the comment unchanged.
        /// </summary>
        public void Labelling(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Labelling " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText(
                    "Make sure when identifying people - especially living persons - that sensitivity is given in how they are labeled. For example, an appropriate way to address a group of people within a paper would be 'individuals who have been diagnosed with a personality disorder' rather than addressing the group as 'the personality disorder group.'");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Asks for appropriate race and ethnicity terms used consistently, logged under
        /// RaceandEthnicitySensitivity, spelled as one word like the method name. The entry format
        /// is the same as for the shorter labels.
        /// </summary>
        public void RaceandEthnicitySensitivity(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "RaceandEthnicitySensitivity " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Specific appropriate terms should be used in reference to ethnicity and race consistently throughout the paper.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Asks for a masculine pronoun used for both sexes to be rewritten with articles or plural
        /// nouns, logged as GenderBias.
        /// </summary>
        public void GenderBias(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "GenderBias " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Rewrite this passage to remove the masculine pronoun that refers to both sexes. This can be done through the use of articles (e.g., a police officer) or plural nouns (e.g., when police officers . . ., they . . .).");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Posts the longest feedback text, which lists four forms of plagiarism, logged as
        /// Plagiarism. Its typographic apostrophes are part of the string and are typed as they
        /// stand.
        /// </summary>
        public void Plagiarism(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "Plagiarism " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("This passage appears to be plagiarized. Plagiarism includes: a) failing to cite another’s work when you have used that person’s ideas; b) copying another’s work or just changing a word or two in a passage or phrase (even if you cite it); c) copying another’s work without appropriate quotation citation; or d) copying your own work without appropriate citation. Make sure that your paper does not contain plagiarism.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }
        #endregion

        #region Rhetorical Clarity
        /// <summary>
        /// The first of three handlers about grammatical person, logged as FirstPerson. The three
        /// differ only in their label and their one-line text.
        /// </summary>
        public void FirstPerson(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "FirstPerson " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Avoid using first person in formal writing.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Discourages second person in formal writing, logged as SecondPerson. It follows the same
        /// grow, log, comment, write and increment sequence as its neighbours.
        /// </summary>
        public void SecondPerson(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "SecondPerson " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Avoid using second person in formal writing.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Tells the writer not to refer to themselves in the third person, logged as ThirdPerson.
        /// </summary>
        public void ThirdPerson(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "ThirdPerson " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Do not refer to yourself in the third person.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }
        }

        /// <summary>
        /// Limits the use of 'we' to the writer and coauthors, logged as EditorialWe. Like every
        /// handler here, a completed call leaves TotalCounts one higher and CountsArray one slot
        /// longer.
        /// </summary>
        public void EditorialWe(IRibbonControl control)
        {
            CountsArray = (string[])Microsoft.VisualBasic.CompilerServices.Utils.CopyArray(CountsArray, new string[TotalCounts + 1]);
            CountsArray[TotalCounts] = "EditorialWe " + DateTime.UtcNow.ToString("MM.dd.yyyy HH:mm:ss ") + " " + applicationObject.ActiveDocument.Name;
            Microsoft.Office.Interop.Word.Comments comments = applicationObject.Selection.Comments;
            Range range;
            {
                object missing = System.Reflection.Missing.Value;
                range = applicationObject.Selection.Range;
                comments.Add(range, ref missing);
                applicationObject.Selection.TypeText("Use 'we' only when referring to yourself and your coauthors.");
                if (CountsValid)
                {
                    StreamWriter sw = new StreamWriter(FILE_NAME, true);
                    sw.WriteLine(CountsArray[TotalCounts]);
                    sw.Close();
                }
                TotalCounts++;
            }

        }

        #endregion
    }
}
