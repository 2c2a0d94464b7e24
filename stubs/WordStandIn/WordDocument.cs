// Stand-in for Word: one open document held in memory, as plain text with its comments and the selection,
// behind the Word interfaces that the add-ins call. Comments.Add anchors a new comment on a range and moves
// the selection into it; TypeText then types into that comment, or, with the selection in the body,
// replaces the selected text, as Word does by default.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Microsoft.Office.Interop.Word;

namespace WordStandIn
{
    public class WordApplication : Application, Documents
    {
        readonly WordDocument document;

        // document is null when no document is open.
        public WordApplication(WordDocument document)
        {
            this.document = document;
        }

        // As in Word, ActiveDocument fails while no document is open.
        public Document ActiveDocument => document ??
            throw new COMException("This command is not available because no document is open.", unchecked((int)0x800A1098));

        public Documents Documents => this;

        public int Count => document == null ? 0 : 1;

        public Selection Selection => new WordSelection(document);
    }

    public class WordComment : Comment
    {
        internal WordComment(int start, int end, string text)
        {
            Start = start;
            End = end;
            Text = text;
        }

        // The anchor in the document body, from Start up to End.
        public int Start { get; internal set; }
        public int End { get; internal set; }
        public string Text { get; internal set; }
    }

    public class WordDocument : Document
    {
        readonly List<WordComment> comments = new List<WordComment>();
        // The selection runs from selectionStart to selectionEnd in the body, or in the text of
        // selectionComment while that is set.
        int selectionStart, selectionEnd;
        WordComment selectionComment;

        public WordDocument(string name, string text)
        {
            Name = name;
            Text = text;
        }

        public string Name { get; }
        public string Text { get; private set; }
        public IReadOnlyList<WordComment> Comments => comments;

        // Selects the first occurrence of words in the body; false when the body does not hold them.
        public bool Select(string words)
        {
            int start = Text.IndexOf(words, StringComparison.Ordinal);
            if (start < 0)
                return false;
            selectionComment = null;
            selectionStart = start;
            selectionEnd = start + words.Length;
            return true;
        }

        public string AnchorText(WordComment comment) => Text.Substring(comment.Start, comment.End - comment.Start);

        internal WordRange SelectionRange => new WordRange(selectionStart, selectionEnd);

        // As in Word, a comment cannot be added on a range inside a comment.
        internal WordComment AddComment(WordRange range, string text)
        {
            if (selectionComment != null)
                throw new COMException("This method or property is not available because the object refers to a comment.", unchecked((int)0x800A11FD));
            var comment = new WordComment(range.Start, range.End, text);
            comments.Add(comment);
            selectionComment = comment;
            selectionStart = selectionEnd = text.Length;
            return comment;
        }

        internal void TypeText(string typed)
        {
            if (selectionComment != null)
            {
                selectionComment.Text = Replace(selectionComment.Text, typed);
                return;
            }
            int start = selectionStart, end = selectionEnd;
            Text = Replace(Text, typed);
            foreach (var comment in comments)
            {
                comment.Start = Shifted(comment.Start, start, end, typed.Length);
                comment.End = Shifted(comment.End, start, end, typed.Length);
            }
        }

        // Replaces the selected part of text with typed and leaves the selection collapsed after it.
        string Replace(string text, string typed)
        {
            string result = text.Substring(0, selectionStart) + typed + text.Substring(selectionEnd);
            selectionStart = selectionEnd = selectionStart + typed.Length;
            return result;
        }

        // Where a body position lands once start..end has been replaced by length characters.
        static int Shifted(int position, int start, int end, int length)
        {
            if (position <= start)
                return position;
            if (position >= end)
                return position - (end - start) + length;
            return start + length;
        }
    }

    class WordRange : Range
    {
        internal WordRange(int start, int end)
        {
            Start = start;
            End = end;
        }

        internal int Start { get; }
        internal int End { get; }
    }

    class WordSelection : Selection, Comments
    {
        readonly WordDocument document;

        internal WordSelection(WordDocument document)
        {
            this.document = document;
        }

        public Range Range => document.SelectionRange;

        public Comments Comments => this;

        public void TypeText(string Text) => document.TypeText(Text);

        public Comment Add(Range Range, [Optional] ref object Text) =>
            document.AddComment((WordRange)Range, Text as string ?? "");
    }
}
