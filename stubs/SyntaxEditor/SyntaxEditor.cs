// Stand-in for ActiproSoftware SyntaxEditor: the SyntaxEditor code editor control. A plain RichTextBox
// whose text is its Document's; the margins, renderer, split and outlining settings are kept as values.
// It raises SelectionChanged when the selection moves and PasteDragDrop before text is pasted or dropped.
// It colours no syntax and draws no line colours or line numbers. Its Text has CRLF line ends, as the
// SyntaxEditor's document gives them (the RichTextBox keeps what was put in or typed: LF, CR or CRLF),
// and its offsets (Selection, Document.OffsetToPosition) count in that text.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace ActiproSoftware.SyntaxEditor
{
    public class SyntaxEditor : RichTextBox
    {
        private Document m_Document;
        private readonly EditorView m_View;
        private ScrollBarType m_ScrollBarType = ScrollBarType.Both;
        private WordWrapType m_WordWrap = WordWrapType.None;
        private bool m_Scrolling;

        public SyntaxEditor()
        {
            m_View = new EditorView(this);
            Views = new EditorViewCollection(m_View);
            base.WordWrap = false;
            base.ScrollBars = RichTextBoxScrollBars.Both;
            base.HideSelection = false;
            LineNumberMarginVisible = true;
            LineNumberMarginWidth = 40;
            IndicatorMarginVisible = true;
            Renderer = new VisualStudio2005SyntaxEditorRenderer();
            Document = new Document();
        }

        /// <summary>Raised when the selection moves.</summary>
        public new event SelectionEventHandler SelectionChanged;

        /// <summary>Raised before text is pasted or dropped; see PasteDragDropEventArgs.</summary>
        public event PasteDragDropEventHandler PasteDragDrop;

        public Document Document
        {
            get { return m_Document; }
            set
            {
                if (m_Document != null) m_Document.Attach(null);
                m_Document = value ?? new Document();
                m_Document.Attach(this);
            }
        }

        public EditorViewCollection Views { get; private set; }

        public EditorView SelectedView
        {
            get { return m_View; }
        }

        public bool LineNumberMarginVisible { get; set; }

        public int LineNumberMarginWidth { get; set; }

        public Font LineNumberMarginFont { get; set; }

        public bool IndicatorMarginVisible { get; set; }

        public VisualStudio2005SyntaxEditorRenderer Renderer { get; set; }

        public ScrollBarType ScrollBarType
        {
            get { return m_ScrollBarType; }
            set
            {
                m_ScrollBarType = value;
                ScrollBars = value == ScrollBarType.None ? RichTextBoxScrollBars.None : RichTextBoxScrollBars.Both;
            }
        }

        public SyntaxEditorSplitType SplitType { get; set; }

        public new WordWrapType WordWrap
        {
            get { return m_WordWrap; }
            set
            {
                m_WordWrap = value;
                base.WordWrap = value != WordWrapType.None;
            }
        }

        public bool AutoScroll { get; set; }

        public override string Text
        {
            get { return ToCrLf(base.Text); }
            set { base.Text = value; }
        }

        private static string ToCrLf(string text)
        {
            return text.Replace("\r\n", "\n").Replace('\r', '\n').Replace("\n", "\r\n");
        }

        /// <summary>Offset in Text of the RichTextBox's character index.</summary>
        internal int ToOffset(int index)
        {
            string text = base.Text;
            index = Math.Max(0, Math.Min(index, text.Length));
            int offset = index;
            for (int i = 0; i < index; i++) if (IsLoneBreak(text, i)) offset++;
            return offset;
        }

        /// <summary>The RichTextBox's character index of an offset in Text.</summary>
        internal int ToIndex(int offset)
        {
            string text = base.Text;
            int index = 0;
            for (int o = 0; index < text.Length && o < offset; index++) o += IsLoneBreak(text, index) ? 2 : 1;
            return index;
        }

        /// <summary>An LF or a CR that Text gives as CRLF.</summary>
        private static bool IsLoneBreak(string text, int i)
        {
            return (text[i] == '\n' && (i == 0 || text[i - 1] != '\r')) || (text[i] == '\r' && (i + 1 >= text.Length || text[i + 1] != '\n'));
        }

        /// <summary>Index of the line at the top of the view; setting it scrolls that line to the top.</summary>
        internal int FirstVisibleLine
        {
            get { return m_Document.OffsetToPosition(ToOffset(GetCharIndexFromPosition(new Point(1, 1)))).Line; }
            set
            {
                int last = m_Document.Lines.Count - 1;
                int line = Math.Max(0, Math.Min(value, last));
                int start = SelectionStart;
                int length = SelectionLength;
                m_Scrolling = true;
                try
                {
                    // Scrolling to the end first, then back up, leaves the line at the top.
                    Select(TextLength, 0);
                    ScrollToCaret();
                    Select(Math.Max(0, GetFirstCharIndexFromLine(line)), 0);
                    ScrollToCaret();
                    Select(start, length);
                }
                finally
                {
                    m_Scrolling = false;
                }
            }
        }

        internal int VisibleLineCount
        {
            get { return Math.Max(1, ClientSize.Height / Math.Max(1, Font.Height)); }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            if (m_Document != null) m_Document.TextChanged();
            base.OnTextChanged(e);
        }

        protected override void OnSelectionChanged(EventArgs e)
        {
            base.OnSelectionChanged(e);
            SelectionEventHandler handler = SelectionChanged;
            if (handler != null && !m_Scrolling) handler(this, new SelectionEventArgs(m_View.Selection));
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (keyData == (Keys.Control | Keys.V) || keyData == (Keys.Shift | Keys.Insert))
            {
                if (!ReadOnly)
                {
                    string text = Clipboard.ContainsText() ? Clipboard.GetText() : null;
                    RaisePasteDragDrop(PasteDragDropSource.Paste, Clipboard.GetDataObject(), null, text);
                }
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        protected override void OnDragEnter(DragEventArgs e)
        {
            base.OnDragEnter(e);
            bool accepted = !ReadOnly && e.Data != null && (e.Data.GetDataPresent(DataFormats.Text) || e.Data.GetDataPresent(DataFormats.FileDrop));
            e.Effect = accepted ? e.AllowedEffect & DragDropEffects.Copy : DragDropEffects.None;
        }

        /// <summary>A drop: PasteDragDrop is raised with the dropped text (Nothing for a file drop), then
        /// what Text holds goes in at the caret.</summary>
        protected override void OnDragDrop(DragEventArgs e)
        {
            base.OnDragDrop(e);
            if (ReadOnly || e.Data == null) return;
            string text = e.Data.GetDataPresent(DataFormats.Text) ? e.Data.GetData(DataFormats.Text) as string : null;
            RaisePasteDragDrop(PasteDragDropSource.ExternalDrop, e.Data, e, text);
        }

        private void RaisePasteDragDrop(PasteDragDropSource source, IDataObject data, DragEventArgs drag, string text)
        {
            PasteDragDropEventArgs args = new PasteDragDropEventArgs(source, data, drag, text);
            PasteDragDropEventHandler handler = PasteDragDrop;
            if (handler != null) handler(this, args);
            if (!string.IsNullOrEmpty(args.Text)) SelectedText = args.Text;
        }
    }
}
