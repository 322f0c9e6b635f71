// Stand-in for ActiproSoftware SyntaxEditor: Document (the text an editor shows), its lines
// (DocumentLine, DocumentLineCollection), Position, and the outlining objects the forms touch.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Text;

namespace ActiproSoftware.SyntaxEditor
{
    /// <summary>
    /// Holds the text as a list of lines, each with its own line terminator, so offsets always index
    /// the exact text that was set or typed.
    /// </summary>
    public class Document
    {
        private readonly List<DocumentLine> m_Lines = new List<DocumentLine>();
        private readonly DocumentLineCollection m_LineCollection;
        private readonly OutliningManager m_Outlining = new OutliningManager();
        private string m_Text;
        private int[] m_LineStarts;

        public Document()
        {
            m_LineCollection = new DocumentLineCollection(this);
            SetLines(string.Empty);
        }

        /// <summary>Raised after the text changed; the argument tells whether the whole text was replaced.</summary>
        internal event EventHandler<DocumentChangedEventArgs> Changed;

        public SyntaxLanguage Language { get; set; }

        public OutliningManager Outlining
        {
            get { return m_Outlining; }
        }

        /// <summary>When set, the editor refuses typing, pasting and dropping; code may still set Text.</summary>
        public bool ReadOnly { get; set; }

        public DocumentLineCollection Lines
        {
            get { return m_LineCollection; }
        }

        public string Text
        {
            get
            {
                if (m_Text == null)
                {
                    StringBuilder sb = new StringBuilder();
                    foreach (DocumentLine line in m_Lines)
                    {
                        sb.Append(line.Text).Append(line.Terminator);
                    }
                    m_Text = sb.ToString();
                }
                return m_Text;
            }
            set
            {
                SetLines(value ?? string.Empty);
                OnChanged(true);
            }
        }

        internal int Length
        {
            get { return Text.Length; }
        }

        internal List<DocumentLine> LineList
        {
            get { return m_Lines; }
        }

        /// <summary>Line (0-based) and character of an offset; offsets past the end give the end.</summary>
        public Position OffsetToPosition(int offset)
        {
            int[] starts = LineStarts();
            if (offset < 0) offset = 0;
            if (offset > Length) offset = Length;
            int lo = 0;
            int hi = starts.Length - 1;
            while (lo < hi)
            {
                int mid = (lo + hi + 1) / 2;
                if (starts[mid] <= offset) lo = mid; else hi = mid - 1;
            }
            int ch = Math.Min(offset - starts[lo], m_Lines[lo].Text.Length);
            return new Position(lo, ch);
        }

        internal int PositionToOffset(int lineIndex, int character)
        {
            if (lineIndex < 0) return 0;
            if (lineIndex >= m_Lines.Count) return Length;
            int ch = Math.Max(0, Math.Min(character, m_Lines[lineIndex].Text.Length));
            return LineStarts()[lineIndex] + ch;
        }

        internal int GetLineStart(int lineIndex)
        {
            return LineStarts()[lineIndex];
        }

        /// <summary>
        /// Replaces length characters at offset with text. Lines outside the edited range keep their
        /// objects (and so their colours and custom numbers); the first edited line keeps its object too.
        /// </summary>
        internal void Replace(int offset, int length, string text)
        {
            text = text ?? string.Empty;
            string all = Text;
            if (offset < 0) offset = 0;
            if (offset > all.Length) offset = all.Length;
            if (length < 0) length = 0;
            if (offset + length > all.Length) length = all.Length - offset;
            int end = offset + length;
            string newAll = all.Substring(0, offset) + text + all.Substring(end);
            int[] starts = LineStarts();

            // The block to parse again runs from the start of the first touched line to the end of the
            // last one (with its terminator).
            int startLine = OffsetToPosition(offset).Line;
            int endLine = OffsetToPosition(end).Line;
            int blockStart = starts[startLine];
            if (startLine > 0 && m_Lines[startLine - 1].Terminator == "\r"
                && blockStart < newAll.Length && newAll[blockStart] == '\n')
            {
                // A lone CR before the block and an LF at its start now form one CR LF.
                startLine -= 1;
                blockStart = starts[startLine];
            }
            int delta = text.Length - length;
            int oldBlockEnd = starts[endLine] + m_Lines[endLine].Text.Length + m_Lines[endLine].Terminator.Length;
            if (endLine + 1 < m_Lines.Count && oldBlockEnd + delta > 0 && newAll[oldBlockEnd + delta - 1] == '\r'
                && oldBlockEnd + delta < newAll.Length && newAll[oldBlockEnd + delta] == '\n')
            {
                // Likewise a CR at the end of the block and the LF that starts the next line.
                endLine += 1;
                oldBlockEnd = starts[endLine] + m_Lines[endLine].Text.Length + m_Lines[endLine].Terminator.Length;
            }
            bool endsWithTerminator = m_Lines[endLine].Terminator.Length > 0;
            string block = newAll.Substring(blockStart, oldBlockEnd + delta - blockStart);

            List<KeyValuePair<string, string>> pieces = Split(block);
            if (endsWithTerminator && pieces.Count > 1)
            {
                // The block ends with a terminator: the empty piece after it is the next, untouched line.
                pieces.RemoveAt(pieces.Count - 1);
            }

            DocumentLine keep = m_Lines[startLine];
            m_Lines.RemoveRange(startLine, endLine - startLine + 1);
            List<DocumentLine> added = new List<DocumentLine>();
            for (int i = 0; i < pieces.Count; i++)
            {
                DocumentLine line = i == 0 ? keep : new DocumentLine(this);
                line.SetText(pieces[i].Key, pieces[i].Value);
                added.Add(line);
            }
            m_Lines.InsertRange(startLine, added);
            Invalidate();
            OnChanged(false);
        }

        private void SetLines(string text)
        {
            m_Lines.Clear();
            foreach (KeyValuePair<string, string> piece in Split(text))
            {
                DocumentLine line = new DocumentLine(this);
                line.SetText(piece.Key, piece.Value);
                m_Lines.Add(line);
            }
            Invalidate();
        }

        /// <summary>Splits text into (line text, terminator) pairs; the last pair has no terminator.</summary>
        private static List<KeyValuePair<string, string>> Split(string text)
        {
            List<KeyValuePair<string, string>> result = new List<KeyValuePair<string, string>>();
            int start = 0;
            int i = 0;
            while (i < text.Length)
            {
                char c = text[i];
                if (c == '\r' || c == '\n')
                {
                    int termLength = (c == '\r' && i + 1 < text.Length && text[i + 1] == '\n') ? 2 : 1;
                    result.Add(new KeyValuePair<string, string>(text.Substring(start, i - start), text.Substring(i, termLength)));
                    i += termLength;
                    start = i;
                }
                else
                {
                    i++;
                }
            }
            result.Add(new KeyValuePair<string, string>(text.Substring(start), string.Empty));
            return result;
        }

        private void Invalidate()
        {
            m_Text = null;
            m_LineStarts = null;
        }

        private int[] LineStarts()
        {
            if (m_LineStarts == null)
            {
                int[] starts = new int[m_Lines.Count];
                int pos = 0;
                for (int i = 0; i < m_Lines.Count; i++)
                {
                    starts[i] = pos;
                    pos += m_Lines[i].Text.Length + m_Lines[i].Terminator.Length;
                }
                m_LineStarts = starts;
            }
            return m_LineStarts;
        }

        private void OnChanged(bool reset)
        {
            EventHandler<DocumentChangedEventArgs> handler = Changed;
            if (handler != null) handler(this, new DocumentChangedEventArgs(reset));
        }

        /// <summary>Raised by a line whose colours changed, so editors showing it repaint.</summary>
        internal void OnLineAppearanceChanged()
        {
            EventHandler<DocumentChangedEventArgs> handler = AppearanceChanged;
            if (handler != null) handler(this, new DocumentChangedEventArgs(false));
        }

        internal event EventHandler<DocumentChangedEventArgs> AppearanceChanged;
    }

    internal sealed class DocumentChangedEventArgs : EventArgs
    {
        public DocumentChangedEventArgs(bool reset)
        {
            Reset = reset;
        }

        public bool Reset { get; private set; }
    }

    /// <summary>One line of a document: its text, the colours it is painted with, and its shown number.</summary>
    public class DocumentLine
    {
        private readonly Document m_Document;
        private Color m_BackColor = Color.Empty;
        private Color m_BorderColor = Color.Empty;
        private Color m_BorderTopColor = Color.Empty;
        private Color m_BorderBottomColor = Color.Empty;
        private int m_CustomLineNumber = -1;

        internal DocumentLine(Document document)
        {
            m_Document = document;
            Terminator = string.Empty;
            Text = string.Empty;
        }

        /// <summary>The line's text without its terminator.</summary>
        public string Text { get; private set; }

        internal string Terminator { get; private set; }

        internal void SetText(string text, string terminator)
        {
            Text = text;
            Terminator = terminator;
        }

        public Color BackColor
        {
            get { return m_BackColor; }
            set { m_BackColor = value; m_Document.OnLineAppearanceChanged(); }
        }

        /// <summary>Colour of a frame drawn round the line.</summary>
        public Color BorderColor
        {
            get { return m_BorderColor; }
            set { m_BorderColor = value; m_Document.OnLineAppearanceChanged(); }
        }

        public Color BorderTopColor
        {
            get { return m_BorderTopColor; }
            set { m_BorderTopColor = value; m_Document.OnLineAppearanceChanged(); }
        }

        public Color BorderBottomColor
        {
            get { return m_BorderBottomColor; }
            set { m_BorderBottomColor = value; m_Document.OnLineAppearanceChanged(); }
        }

        /// <summary>
        /// The number shown for this line in the line number margin; the lines after it count on from
        /// it. -1 (the default) shows the line's own number.
        /// </summary>
        public int CustomLineNumber
        {
            get { return m_CustomLineNumber; }
            set { m_CustomLineNumber = value; m_Document.OnLineAppearanceChanged(); }
        }
    }

    public class DocumentLineCollection : IEnumerable<DocumentLine>
    {
        private readonly Document m_Document;

        internal DocumentLineCollection(Document document)
        {
            m_Document = document;
        }

        public int Count
        {
            get { return m_Document.LineList.Count; }
        }

        public DocumentLine this[int index]
        {
            get { return m_Document.LineList[index]; }
        }

        public IEnumerator<DocumentLine> GetEnumerator()
        {
            return m_Document.LineList.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    /// <summary>A place in a document: 0-based line and character.</summary>
    public struct Position
    {
        private readonly int m_Line;
        private readonly int m_Character;

        public Position(int line, int character)
        {
            m_Line = line;
            m_Character = character;
        }

        public int Line
        {
            get { return m_Line; }
        }

        public int Character
        {
            get { return m_Character; }
        }
    }

    /// <summary>Outlining of a document. The stand-in folds nothing, so every node stays expanded.</summary>
    public class OutliningManager
    {
        private readonly OutliningNode m_RootNode = new OutliningNode();

        public OutliningMode Mode { get; set; }

        public OutliningNode RootNode
        {
            get { return m_RootNode; }
        }
    }

    public class OutliningNode
    {
        private readonly List<OutliningNode> m_Children = new List<OutliningNode>();

        public OutliningNode()
        {
            Expanded = true;
        }

        public bool Expanded { get; set; }

        /// <summary>Expands this node and every node below it.</summary>
        public void ExpandDescendants()
        {
            Expanded = true;
            foreach (OutliningNode child in m_Children)
            {
                child.ExpandDescendants();
            }
        }
    }
}
