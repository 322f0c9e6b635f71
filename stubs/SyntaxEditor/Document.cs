// Stand-in for ActiproSoftware SyntaxEditor: Document (the text an editor shows), its lines
// (DocumentLine, DocumentLineCollection), Position, and the outlining objects the forms touch.
// A line's colours and custom line number are kept as values; the stand-in editor does not draw them.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;

namespace ActiproSoftware.SyntaxEditor
{
    /// <summary>The text of an editor. Until an editor shows it, the document holds the text itself.</summary>
    public class Document
    {
        private SyntaxEditor m_Editor;
        private string m_Text = string.Empty;
        private bool m_ReadOnly;
        private DocumentLineCollection m_Lines;

        public Document()
        {
            Outlining = new OutliningManager();
        }

        public SyntaxLanguage Language { get; set; }

        public OutliningManager Outlining { get; private set; }

        public bool ReadOnly
        {
            get { return m_ReadOnly; }
            set
            {
                m_ReadOnly = value;
                if (m_Editor != null) m_Editor.ReadOnly = value;
            }
        }

        public string Text
        {
            get { return m_Editor != null ? m_Editor.Text : m_Text; }
            set
            {
                if (m_Editor != null) m_Editor.Text = value ?? string.Empty;
                else m_Text = value ?? string.Empty;
                m_Lines = null;
            }
        }

        /// <summary>The lines; a line keeps its colours and number until the text changes.</summary>
        public DocumentLineCollection Lines
        {
            get { return m_Lines ?? (m_Lines = new DocumentLineCollection(Text)); }
        }

        /// <summary>Line (0-based) and character of an offset; offsets past the end give the end.</summary>
        public Position OffsetToPosition(int offset)
        {
            string text = Text;
            offset = Math.Max(0, Math.Min(offset, text.Length));
            int line = 0;
            int lineStart = 0;
            for (int i = 0; i < offset; i++)
            {
                if (text[i] == '\n' || (text[i] == '\r' && (i + 1 >= text.Length || text[i + 1] != '\n')))
                {
                    line++;
                    lineStart = i + 1;
                }
            }
            return new Position(line, Math.Min(offset - lineStart, Lines[line].Text.Length));
        }

        /// <summary>Shown by editor (Nothing: no longer shown, the document keeps the text).</summary>
        internal void Attach(SyntaxEditor editor)
        {
            if (editor == null) m_Text = m_Editor.Text;
            m_Editor = editor;
            if (editor == null) return;
            editor.Text = m_Text;
            editor.ReadOnly = m_ReadOnly;
        }

        internal void TextChanged()
        {
            m_Lines = null;
        }
    }

    public class DocumentLine
    {
        internal DocumentLine(string text)
        {
            Text = text;
            BackColor = Color.Empty;
            BorderColor = Color.Empty;
            BorderTopColor = Color.Empty;
            BorderBottomColor = Color.Empty;
        }

        public string Text { get; private set; }

        public Color BackColor { get; set; }

        public Color BorderColor { get; set; }

        public Color BorderTopColor { get; set; }

        public Color BorderBottomColor { get; set; }

        /// <summary>Number shown for the line (0: its own); later lines would count on from it.</summary>
        public int CustomLineNumber { get; set; }
    }

    public class DocumentLineCollection : ReadOnlyCollection<DocumentLine>
    {
        internal DocumentLineCollection(string text) : base(new List<DocumentLine>())
        {
            foreach (string line in text.Replace("\r\n", "\n").Replace('\r', '\n').Split('\n')) Items.Add(new DocumentLine(line));
        }
    }

    public struct Position
    {
        public Position(int line, int character) : this()
        {
            Line = line;
            Character = character;
        }

        public int Line { get; private set; }

        public int Character { get; private set; }
    }

    /// <summary>Outlining settings; the stand-in folds nothing.</summary>
    public class OutliningManager
    {
        public OutliningManager()
        {
            RootNode = new OutliningNode();
        }

        public OutliningMode Mode { get; set; }

        public OutliningNode RootNode { get; private set; }
    }

    public class OutliningNode
    {
        public bool Expanded { get; set; }

        /// <summary>Nothing is folded, so nothing is to expand.</summary>
        public void ExpandDescendants()
        {
            Expanded = true;
        }
    }
}
