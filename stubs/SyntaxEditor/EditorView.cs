// Stand-in for ActiproSoftware SyntaxEditor: the view objects of an editor (EditorView, its Selection,
// its display lines) and the collections the forms index (Views(0), DisplayLines(i)). The stand-in
// shows one display line per document line.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace ActiproSoftware.SyntaxEditor
{
    /// <summary>The one view of a SyntaxEditor: what is scrolled into sight, and the selection.</summary>
    public class EditorView
    {
        private readonly SyntaxEditor m_Editor;

        internal EditorView(SyntaxEditor editor)
        {
            m_Editor = editor;
            Selection = new Selection(editor);
        }

        public Selection Selection { get; private set; }

        public DisplayLineCollection DisplayLines
        {
            get { return new DisplayLineCollection(m_Editor.Document.Lines.Count); }
        }

        public int FirstVisibleDisplayLineIndex
        {
            get { return m_Editor.FirstVisibleLine; }
            set { m_Editor.FirstVisibleLine = value; }
        }

        public int VisibleDisplayLineCount
        {
            get { return m_Editor.VisibleLineCount; }
        }

        /// <summary>Puts the caret at the start of line lineIndex (0-based) with linesAbove lines above it.</summary>
        public void GoToLine(int lineIndex, int linesAbove)
        {
            int start = m_Editor.GetFirstCharIndexFromLine(Math.Max(0, Math.Min(lineIndex, m_Editor.Document.Lines.Count - 1)));
            m_Editor.Select(Math.Max(0, start), 0);
            FirstVisibleDisplayLineIndex = lineIndex - Math.Max(0, linesAbove);
        }
    }

    public class EditorViewCollection : ReadOnlyCollection<EditorView>
    {
        internal EditorViewCollection(EditorView view) : base(new[] { view })
        {
        }
    }

    public class Selection
    {
        private readonly SyntaxEditor m_Editor;

        internal Selection(SyntaxEditor editor)
        {
            m_Editor = editor;
        }

        public int StartOffset
        {
            get { return m_Editor.ToOffset(m_Editor.SelectionStart); }
        }

        /// <summary>Selects length characters from offset; a block selection is shown as a stream.</summary>
        public void SelectRange(int offset, int length, SelectionModes mode)
        {
            if (length < 0) { offset += length; length = -length; }
            int start = m_Editor.ToIndex(offset);
            m_Editor.Select(start, m_Editor.ToIndex(offset + length) - start);
            m_Editor.ScrollToCaret();
        }
    }

    public class DisplayLine
    {
        internal DisplayLine(int documentLineIndex)
        {
            DocumentLineIndex = documentLineIndex;
        }

        public int DocumentLineIndex { get; private set; }
    }

    public class DisplayLineCollection : ReadOnlyCollection<DisplayLine>
    {
        internal DisplayLineCollection(int count) : base(new List<DisplayLine>())
        {
            for (int i = 0; i < count; i++) Items.Add(new DisplayLine(i));
        }
    }
}
