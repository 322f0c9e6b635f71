// Stand-in for ActiproSoftware SyntaxEditor: the view objects of an editor (EditorView, its Selection,
// its display lines) and the collections the forms index (Views(0), DisplayLines(i)).
using System;
using System.Collections;
using System.Collections.Generic;

namespace ActiproSoftware.SyntaxEditor
{
    /// <summary>The one view of a SyntaxEditor: what is scrolled into sight, and the selection.</summary>
    public class EditorView
    {
        private readonly SyntaxEditor m_Editor;
        private readonly Selection m_Selection;
        private readonly DisplayLineCollection m_DisplayLines;

        internal EditorView(SyntaxEditor editor)
        {
            m_Editor = editor;
            m_Selection = new Selection(editor);
            m_DisplayLines = new DisplayLineCollection(editor);
        }

        public Selection Selection
        {
            get { return m_Selection; }
        }

        /// <summary>The lines as shown: one per document line, more where a long line wraps.</summary>
        public DisplayLineCollection DisplayLines
        {
            get { return m_DisplayLines; }
        }

        /// <summary>Index of the display line at the top of the view; setting it scrolls.</summary>
        public int FirstVisibleDisplayLineIndex
        {
            get { return m_Editor.FirstVisibleDisplayLine; }
            set { m_Editor.FirstVisibleDisplayLine = value; }
        }

        /// <summary>How many whole display lines fit in the view.</summary>
        public int VisibleDisplayLineCount
        {
            get { return m_Editor.VisibleDisplayLineCount; }
        }

        /// <summary>
        /// Puts the caret at the start of document line lineIndex (0-based) and scrolls so that
        /// linesAbove display lines show above it.
        /// </summary>
        public void GoToLine(int lineIndex, int linesAbove)
        {
            m_Editor.GoToLine(lineIndex, linesAbove);
        }
    }

    public class EditorViewCollection : IEnumerable<EditorView>
    {
        private readonly List<EditorView> m_Views = new List<EditorView>();

        internal EditorViewCollection(EditorView view)
        {
            m_Views.Add(view);
        }

        public int Count
        {
            get { return m_Views.Count; }
        }

        public EditorView this[int index]
        {
            get { return m_Views[index]; }
        }

        public IEnumerator<EditorView> GetEnumerator()
        {
            return m_Views.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    /// <summary>
    /// The selection of a view: StartOffset is where it was anchored, the caret is at its other end.
    /// An empty selection is just the caret.
    /// </summary>
    public class Selection
    {
        private readonly SyntaxEditor m_Editor;

        internal Selection(SyntaxEditor editor)
        {
            m_Editor = editor;
        }

        public int StartOffset
        {
            get { return AnchorOffset; }
        }

        internal int AnchorOffset { get; private set; }

        internal int CaretOffset { get; private set; }

        internal SelectionModes Mode { get; private set; }

        internal int FirstOffset
        {
            get { return Math.Min(AnchorOffset, CaretOffset); }
        }

        internal int LastOffset
        {
            get { return Math.Max(AnchorOffset, CaretOffset); }
        }

        internal bool IsEmpty
        {
            get { return AnchorOffset == CaretOffset; }
        }

        /// <summary>Selects length characters from offset (a negative length selects backwards).</summary>
        public void SelectRange(int offset, int length, SelectionModes mode)
        {
            Set(offset, offset + length, mode);
            m_Editor.EnsureCaretVisible();
        }

        internal void Set(int anchor, int caret, SelectionModes mode)
        {
            int max = m_Editor.Document.Length;
            anchor = Math.Max(0, Math.Min(anchor, max));
            caret = Math.Max(0, Math.Min(caret, max));
            if (anchor == AnchorOffset && caret == CaretOffset && mode == Mode) return;
            AnchorOffset = anchor;
            CaretOffset = caret;
            Mode = mode;
            m_Editor.OnSelectionMoved();
        }
    }

    /// <summary>One line as shown on screen: a piece of a document line.</summary>
    public class DisplayLine
    {
        internal DisplayLine(int documentLineIndex, int startCharacter, int length)
        {
            DocumentLineIndex = documentLineIndex;
            StartCharacter = startCharacter;
            Length = length;
        }

        public int DocumentLineIndex { get; private set; }

        internal int StartCharacter { get; private set; }

        internal int Length { get; private set; }
    }

    public class DisplayLineCollection : IEnumerable<DisplayLine>
    {
        private readonly SyntaxEditor m_Editor;

        internal DisplayLineCollection(SyntaxEditor editor)
        {
            m_Editor = editor;
        }

        public int Count
        {
            get { return m_Editor.DisplayLineList.Count; }
        }

        public DisplayLine this[int index]
        {
            get { return m_Editor.DisplayLineList[index]; }
        }

        public IEnumerator<DisplayLine> GetEnumerator()
        {
            return m_Editor.DisplayLineList.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
