// Stand-in for ActiproSoftware SyntaxEditor: the SyntaxEditor code editor control. A plain WinForms
// control that holds its text in a Document and paints it itself: line number margin (with custom line
// numbers), per-line back and border colours, selection (stream or block), caret, word wrap and scroll
// bars; typing, deleting, caret keys, mouse selection, clipboard and drops, with the PasteDragDrop and
// SelectionChanged events. It colours no syntax.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

namespace ActiproSoftware.SyntaxEditor
{
    public class SyntaxEditor : Control
    {
        private const int IndicatorMarginWidth = 16;
        private const int TextPadding = 4;
        private const int TabSize = 4;
        private static readonly Color LineNumberColor = Color.FromArgb(43, 145, 175);

        private Document m_Document;
        private readonly EditorView m_View;
        private readonly EditorViewCollection m_Views;
        private readonly VScrollBar m_VBar;
        private readonly HScrollBar m_HBar;
        private readonly List<DisplayLine> m_DisplayLines = new List<DisplayLine>();
        private int[] m_DocToDisplay = new int[0];
        private int m_FirstVisible;
        private int m_HOffset;
        private float m_MaxLineWidth;
        private bool m_UpdatingBars;
        private bool m_MouseSelecting;
        private float m_PreferredX = -1;
        private int m_NumberMarginPixels;
        private bool m_NumberMarginDirty = true;
        private bool m_KeepPreferredX;
        private Dictionary<char, float> m_CharWidths = new Dictionary<char, float>();
        private Bitmap m_MeasureBitmap;
        private Graphics m_MeasureGraphics;
        private readonly StringFormat m_Format;

        private bool m_LineNumberMarginVisible;
        private int m_LineNumberMarginWidth;
        private Font m_LineNumberMarginFont;
        private bool m_IndicatorMarginVisible = true;
        private ScrollBarType m_ScrollBarType = ScrollBarType.Both;
        private WordWrapType m_WordWrap = WordWrapType.None;

        public SyntaxEditor()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer
                | ControlStyles.ResizeRedraw | ControlStyles.Selectable | ControlStyles.StandardClick
                | ControlStyles.StandardDoubleClick, true);
            TabStop = true;
            BackColor = SystemColors.Window;
            ForeColor = SystemColors.WindowText;
            Cursor = Cursors.IBeam;

            m_Format = (StringFormat)StringFormat.GenericTypographic.Clone();
            m_Format.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces | StringFormatFlags.NoWrap;

            m_View = new EditorView(this);
            m_Views = new EditorViewCollection(m_View);

            m_VBar = new VScrollBar();
            m_VBar.TabStop = false;
            m_VBar.Cursor = Cursors.Default;
            m_VBar.ValueChanged += OnVScroll;
            m_HBar = new HScrollBar();
            m_HBar.TabStop = false;
            m_HBar.Cursor = Cursors.Default;
            m_HBar.ValueChanged += OnHScroll;
            Controls.Add(m_VBar);
            Controls.Add(m_HBar);

            Document = new Document();
        }

        #region Events

        /// <summary>Raised when the caret or the selection moved.</summary>
        public event SelectionEventHandler SelectionChanged;

        /// <summary>Raised before text is pasted or dropped; see PasteDragDropEventArgs.</summary>
        public event PasteDragDropEventHandler PasteDragDrop;

        #endregion

        #region Properties

        public Document Document
        {
            get { return m_Document; }
            set
            {
                if (value == null) value = new Document();
                if (m_Document != null)
                {
                    m_Document.Changed -= OnDocumentChanged;
                    m_Document.AppearanceChanged -= OnDocumentAppearanceChanged;
                }
                m_Document = value;
                m_Document.Changed += OnDocumentChanged;
                m_Document.AppearanceChanged += OnDocumentAppearanceChanged;
                OnDocumentChanged(m_Document, new DocumentChangedEventArgs(true));
            }
        }

        /// <summary>The document's text.</summary>
        [Browsable(true)]
        public override string Text
        {
            get { return m_Document == null ? string.Empty : m_Document.Text; }
            set
            {
                if (m_Document == null) Document = new Document();
                m_Document.Text = value;
            }
        }

        /// <summary>The text lives in the document, not in the window caption.</summary>
        protected override CreateParams CreateParams
        {
            get
            {
                CreateParams cp = base.CreateParams;
                cp.Caption = string.Empty;
                return cp;
            }
        }

        public EditorViewCollection Views
        {
            get { return m_Views; }
        }

        public EditorView SelectedView
        {
            get { return m_View; }
        }

        public bool LineNumberMarginVisible
        {
            get { return m_LineNumberMarginVisible; }
            set { m_LineNumberMarginVisible = value; RefreshLayout(); }
        }

        /// <summary>Width of the line number margin in pixels; 0 (the default) fits it to the numbers.</summary>
        public int LineNumberMarginWidth
        {
            get { return m_LineNumberMarginWidth; }
            set { m_LineNumberMarginWidth = value; RefreshLayout(); }
        }

        /// <summary>Font of the line numbers; Nothing uses the editor's font.</summary>
        public Font LineNumberMarginFont
        {
            get { return m_LineNumberMarginFont; }
            set { m_LineNumberMarginFont = value; RefreshLayout(); }
        }

        /// <summary>Whether the blank indicator margin shows at the left.</summary>
        public bool IndicatorMarginVisible
        {
            get { return m_IndicatorMarginVisible; }
            set { m_IndicatorMarginVisible = value; RefreshLayout(); }
        }

        public VisualStudio2005SyntaxEditorRenderer Renderer { get; set; }

        public ScrollBarType ScrollBarType
        {
            get { return m_ScrollBarType; }
            set { m_ScrollBarType = value; RefreshLayout(); }
        }

        /// <summary>The stand-in always shows a single view; the value is kept.</summary>
        public SyntaxEditorSplitType SplitType { get; set; }

        public WordWrapType WordWrap
        {
            get { return m_WordWrap; }
            set { m_WordWrap = value; RefreshLayout(); }
        }

        /// <summary>The editor scrolls its text itself, with the bars ScrollBarType says; the value is kept.</summary>
        public bool AutoScroll { get; set; }

        #endregion

        #region View services (used by EditorView and Selection)

        internal List<DisplayLine> DisplayLineList
        {
            get { return m_DisplayLines; }
        }

        internal int FirstVisibleDisplayLine
        {
            get { return m_FirstVisible; }
            set
            {
                int max = Math.Max(0, m_DisplayLines.Count - 1);
                m_FirstVisible = Math.Max(0, Math.Min(value, max));
                UpdateScrollBars();
                Invalidate();
            }
        }

        internal int VisibleDisplayLineCount
        {
            get { return Math.Max(0, TextAreaRectangle.Height / LineHeight); }
        }

        internal void GoToLine(int lineIndex, int linesAbove)
        {
            lineIndex = Math.Max(0, Math.Min(lineIndex, m_Document.LineList.Count - 1));
            int offset = m_Document.GetLineStart(lineIndex);
            m_View.Selection.Set(offset, offset, SelectionModes.ContinuousStream);
            FirstVisibleDisplayLine = m_DocToDisplay[lineIndex] - Math.Max(0, linesAbove);
        }

        internal void OnSelectionMoved()
        {
            if (!m_KeepPreferredX) m_PreferredX = -1;
            Invalidate();
            SelectionEventHandler handler = SelectionChanged;
            if (handler != null) handler(this, new SelectionEventArgs(m_View.Selection));
        }

        internal void EnsureCaretVisible()
        {
            if (m_DisplayLines.Count == 0) return;
            int caret = m_View.Selection.CaretOffset;
            int d = DisplayIndexOfOffset(caret);
            int visible = Math.Max(1, VisibleDisplayLineCount);
            if (d < m_FirstVisible) m_FirstVisible = d;
            else if (d >= m_FirstVisible + visible) m_FirstVisible = d - visible + 1;

            float x = XInDisplayLine(caret, d);
            int width = TextAreaRectangle.Width - TextPadding;
            if (x < m_HOffset) m_HOffset = Math.Max(0, (int)x - 20);
            else if (width > 0 && x > m_HOffset + width) m_HOffset = (int)x - width + 20;
            if (WrapActive) m_HOffset = 0;
            UpdateScrollBars();
            Invalidate();
        }

        #endregion

        #region Layout and measuring

        private int LineHeight
        {
            get { return Math.Max(1, Font.Height); }
        }

        private Font NumberFont
        {
            get { return m_LineNumberMarginFont ?? Font; }
        }

        private bool ShowVBar
        {
            get { return m_ScrollBarType != ScrollBarType.None; }
        }

        private bool ShowHBar
        {
            get { return m_ScrollBarType != ScrollBarType.None && m_WordWrap == WordWrapType.None; }
        }

        private bool WrapActive
        {
            get { return m_WordWrap != WordWrapType.None && TextAreaRectangle.Width - TextPadding > 20; }
        }

        /// <summary>Pixel width of the line number margin, worked out again after changes that may widen it.</summary>
        private int LineNumberMarginPixelWidth
        {
            get
            {
                if (m_NumberMarginDirty)
                {
                    m_NumberMarginPixels = ComputeNumberMarginWidth();
                    m_NumberMarginDirty = false;
                }
                return m_NumberMarginPixels;
            }
        }

        private int ComputeNumberMarginWidth()
        {
            if (!m_LineNumberMarginVisible) return 0;
            if (m_LineNumberMarginWidth > 0) return m_LineNumberMarginWidth;
            int highest = m_Document.LineList.Count;
            foreach (DocumentLine line in m_Document.LineList)
            {
                if (line.CustomLineNumber >= 0) highest = Math.Max(highest, line.CustomLineNumber + m_Document.LineList.Count);
            }
            string digits = new string('0', Math.Max(2, highest.ToString().Length));
            return (int)Math.Ceiling(Measure().MeasureString(digits, NumberFont, PointF.Empty, m_Format).Width) + 10;
        }

        private int MarginsWidth
        {
            get { return (m_IndicatorMarginVisible ? IndicatorMarginWidth : 0) + LineNumberMarginPixelWidth; }
        }

        /// <summary>Where text is drawn: right of the margins, clear of the scroll bars.</summary>
        private Rectangle TextAreaRectangle
        {
            get
            {
                int left = MarginsWidth;
                int right = ClientSize.Width - (ShowVBar ? SystemInformation.VerticalScrollBarWidth : 0);
                int bottom = ClientSize.Height - (ShowHBar ? SystemInformation.HorizontalScrollBarHeight : 0);
                return new Rectangle(left, 0, Math.Max(0, right - left), Math.Max(0, bottom));
            }
        }

        private int TextLeft
        {
            get { return MarginsWidth + TextPadding; }
        }

        private Graphics Measure()
        {
            if (m_MeasureGraphics == null)
            {
                m_MeasureBitmap = new Bitmap(1, 1);
                m_MeasureGraphics = Graphics.FromImage(m_MeasureBitmap);
            }
            return m_MeasureGraphics;
        }

        private float CharWidth(char c)
        {
            float w;
            if (m_CharWidths.TryGetValue(c, out w)) return w;
            string s = (c < ' ') ? " " : new string(c, 1);
            w = Measure().MeasureString(s, Font, PointF.Empty, m_Format).Width;
            m_CharWidths[c] = w;
            return w;
        }

        /// <summary>x of every character boundary of a line, from its start; tabs go to the next stop.</summary>
        private float[] XPositions(string text)
        {
            float[] xs = new float[text.Length + 1];
            float tab = CharWidth(' ') * TabSize;
            float x = 0;
            for (int i = 0; i < text.Length; i++)
            {
                xs[i] = x;
                if (text[i] == '\t' && tab > 0) x = ((int)(x / tab) + 1) * tab;
                else x += CharWidth(text[i]);
            }
            xs[text.Length] = x;
            return xs;
        }

        private void RefreshLayout()
        {
            m_NumberMarginDirty = true;
            LayoutScrollBars();
            RebuildDisplayLines();
            UpdateScrollBars();
            Invalidate();
        }

        private void LayoutScrollBars()
        {
            int vw = SystemInformation.VerticalScrollBarWidth;
            int hh = SystemInformation.HorizontalScrollBarHeight;
            m_VBar.Visible = ShowVBar;
            m_HBar.Visible = ShowHBar;
            m_VBar.SetBounds(ClientSize.Width - vw, 0, vw, Math.Max(0, ClientSize.Height - (ShowHBar ? hh : 0)));
            m_HBar.SetBounds(0, ClientSize.Height - hh, Math.Max(0, ClientSize.Width - (ShowVBar ? vw : 0)), hh);
        }

        private void RebuildDisplayLines()
        {
            m_DisplayLines.Clear();
            m_MaxLineWidth = 0;
            List<DocumentLine> lines = m_Document.LineList;
            m_DocToDisplay = new int[lines.Count];
            bool wrap = WrapActive;
            float wrapWidth = TextAreaRectangle.Width - TextPadding - 2;
            for (int i = 0; i < lines.Count; i++)
            {
                string t = lines[i].Text;
                m_DocToDisplay[i] = m_DisplayLines.Count;
                float[] xs = XPositions(t);
                if (!wrap || xs[t.Length] <= wrapWidth)
                {
                    m_DisplayLines.Add(new DisplayLine(i, 0, t.Length));
                    m_MaxLineWidth = Math.Max(m_MaxLineWidth, xs[t.Length]);
                    continue;
                }
                int start = 0;
                while (true)
                {
                    if (xs[t.Length] - xs[start] <= wrapWidth)
                    {
                        m_DisplayLines.Add(new DisplayLine(i, start, t.Length - start));
                        break;
                    }
                    int lastBreak = -1;
                    int j = start;
                    while (j < t.Length && xs[j + 1] - xs[start] <= wrapWidth)
                    {
                        if (t[j] == ' ' || t[j] == '\t') lastBreak = j + 1;
                        j++;
                    }
                    int brk = lastBreak > start ? lastBreak : Math.Max(j, start + 1);
                    m_DisplayLines.Add(new DisplayLine(i, start, brk - start));
                    start = brk;
                    if (start >= t.Length) break;
                }
            }
            if (m_FirstVisible > Math.Max(0, m_DisplayLines.Count - 1)) m_FirstVisible = Math.Max(0, m_DisplayLines.Count - 1);
        }

        private void UpdateScrollBars()
        {
            m_UpdatingBars = true;
            try
            {
                int visible = Math.Max(1, VisibleDisplayLineCount);
                m_VBar.Minimum = 0;
                m_VBar.LargeChange = visible;
                m_VBar.SmallChange = 1;
                m_VBar.Maximum = Math.Max(0, m_DisplayLines.Count - 1) + visible - 1;
                m_VBar.Value = Math.Max(0, Math.Min(m_FirstVisible, m_VBar.Maximum));

                int width = Math.Max(1, TextAreaRectangle.Width);
                int content = (int)Math.Ceiling(m_MaxLineWidth) + TextPadding * 2;
                if (WrapActive || content <= width) m_HOffset = 0;
                m_HOffset = Math.Max(0, Math.Min(m_HOffset, Math.Max(0, content - width)));
                m_HBar.Minimum = 0;
                m_HBar.LargeChange = width;
                m_HBar.SmallChange = Math.Max(1, (int)CharWidth(' '));
                m_HBar.Maximum = Math.Max(content, width);
                m_HBar.Value = Math.Min(m_HOffset, m_HBar.Maximum);
            }
            finally
            {
                m_UpdatingBars = false;
            }
        }

        private void OnVScroll(object sender, EventArgs e)
        {
            if (m_UpdatingBars) return;
            m_FirstVisible = m_VBar.Value;
            Invalidate();
        }

        private void OnHScroll(object sender, EventArgs e)
        {
            if (m_UpdatingBars) return;
            m_HOffset = m_HBar.Value;
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            RefreshLayout();
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            m_CharWidths = new Dictionary<char, float>();
            RefreshLayout();
        }

        #endregion

        #region Offsets and points

        /// <summary>Display line that shows an offset: the last piece of its line starting at or before it.</summary>
        private int DisplayIndexOfOffset(int offset)
        {
            Position pos = m_Document.OffsetToPosition(offset);
            int d = m_DocToDisplay[pos.Line];
            while (d + 1 < m_DisplayLines.Count && m_DisplayLines[d + 1].DocumentLineIndex == pos.Line
                && m_DisplayLines[d + 1].StartCharacter <= pos.Character)
            {
                d++;
            }
            return d;
        }

        private float XInDisplayLine(int offset, int displayIndex)
        {
            Position pos = m_Document.OffsetToPosition(offset);
            DisplayLine seg = m_DisplayLines[displayIndex];
            float[] xs = XPositions(m_Document.LineList[pos.Line].Text);
            return xs[Math.Min(pos.Character, xs.Length - 1)] - xs[seg.StartCharacter];
        }

        private int OffsetAt(int displayIndex, float x)
        {
            displayIndex = Math.Max(0, Math.Min(displayIndex, m_DisplayLines.Count - 1));
            DisplayLine seg = m_DisplayLines[displayIndex];
            string text = m_Document.LineList[seg.DocumentLineIndex].Text;
            float[] xs = XPositions(text);
            bool lastPiece = displayIndex + 1 >= m_DisplayLines.Count
                || m_DisplayLines[displayIndex + 1].DocumentLineIndex != seg.DocumentLineIndex;
            int maxCh = seg.StartCharacter + seg.Length - (lastPiece || seg.Length == 0 ? 0 : 1);
            int ch = seg.StartCharacter;
            float target = xs[seg.StartCharacter] + x;
            while (ch < maxCh && (xs[ch] + xs[ch + 1]) / 2 < target) ch++;
            return m_Document.PositionToOffset(seg.DocumentLineIndex, ch);
        }

        private int OffsetFromPoint(Point p)
        {
            int d = m_FirstVisible + (int)Math.Floor((double)p.Y / LineHeight);
            return OffsetAt(d, p.X - TextLeft + m_HOffset);
        }

        #endregion

        #region Painting

        protected override void OnPaint(PaintEventArgs e)
        {
            if (m_NumberMarginDirty)
            {
                int before = m_NumberMarginPixels;
                if (LineNumberMarginPixelWidth != before)
                {
                    RebuildDisplayLines();
                    UpdateScrollBars();
                }
            }
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            Rectangle area = TextAreaRectangle;
            int lh = LineHeight;
            int textLeft = TextLeft;
            Selection sel = m_View.Selection;
            bool block = sel.Mode == SelectionModes.Block && !sel.IsEmpty;
            Position anchorPos = m_Document.OffsetToPosition(sel.AnchorOffset);
            Position caretPos = m_Document.OffsetToPosition(sel.CaretOffset);
            Color selColor = Focused ? SystemColors.Highlight : SystemColors.ControlLight;
            Color selText = Focused ? SystemColors.HighlightText : ForeColor;
            int last = Math.Min(m_DisplayLines.Count - 1, m_FirstVisible + VisibleDisplayLineCount);

            g.SetClip(area);
            using (SolidBrush textBrush = new SolidBrush(ForeColor))
            using (SolidBrush selTextBrush = new SolidBrush(selText))
            using (SolidBrush selBrush = new SolidBrush(selColor))
            {
                for (int d = m_FirstVisible; d <= last; d++)
                {
                    DisplayLine seg = m_DisplayLines[d];
                    DocumentLine line = m_Document.LineList[seg.DocumentLineIndex];
                    int y = (d - m_FirstVisible) * lh;
                    Rectangle row = new Rectangle(area.Left, y, area.Width, lh);
                    if (!line.BackColor.IsEmpty)
                    {
                        using (SolidBrush b = new SolidBrush(line.BackColor)) g.FillRectangle(b, row);
                    }

                    string text = line.Text;
                    float[] xs = XPositions(text);
                    float x0 = textLeft - m_HOffset - xs[seg.StartCharacter];
                    int segEnd = seg.StartCharacter + seg.Length;
                    bool lastPiece = d + 1 >= m_DisplayLines.Count || m_DisplayLines[d + 1].DocumentLineIndex != seg.DocumentLineIndex;

                    // Selected characters of this piece, as a character range [selFrom, selTo).
                    int selFrom = -1, selTo = -1;
                    bool selEol = false;
                    if (!sel.IsEmpty)
                    {
                        if (block)
                        {
                            int l1 = Math.Min(anchorPos.Line, caretPos.Line), l2 = Math.Max(anchorPos.Line, caretPos.Line);
                            int c1 = Math.Min(anchorPos.Character, caretPos.Character), c2 = Math.Max(anchorPos.Character, caretPos.Character);
                            if (seg.DocumentLineIndex >= l1 && seg.DocumentLineIndex <= l2)
                            {
                                selFrom = Math.Max(c1, seg.StartCharacter);
                                selTo = Math.Min(c2, segEnd);
                            }
                        }
                        else
                        {
                            int lineStart = m_Document.GetLineStart(seg.DocumentLineIndex);
                            selFrom = Math.Max(sel.FirstOffset - lineStart, seg.StartCharacter);
                            selTo = Math.Min(sel.LastOffset - lineStart, segEnd);
                            selEol = lastPiece && sel.FirstOffset <= lineStart + text.Length && sel.LastOffset > lineStart + text.Length;
                        }
                    }
                    if (selFrom >= 0 && selTo > selFrom)
                    {
                        g.FillRectangle(selBrush, x0 + xs[selFrom], y, xs[selTo] - xs[selFrom], lh);
                    }
                    if (selEol)
                    {
                        g.FillRectangle(selBrush, x0 + xs[text.Length], y, CharWidth(' '), lh);
                    }

                    // Text in runs between tabs, each at its measured place; selected runs in the selection colour.
                    int runStart = seg.StartCharacter;
                    for (int i = seg.StartCharacter; i <= segEnd; i++)
                    {
                        bool boundary = i == segEnd || text[i] == '\t'
                            || (selFrom >= 0 && selTo > selFrom && (i == selFrom || i == selTo));
                        if (!boundary) continue;
                        if (i > runStart)
                        {
                            string run = text.Substring(runStart, i - runStart).Replace("\t", string.Empty);
                            bool inSel = selFrom >= 0 && runStart >= selFrom && runStart < selTo;
                            if (run.Length > 0)
                            {
                                g.DrawString(run, Font, inSel ? selTextBrush : textBrush, x0 + xs[runStart], y, m_Format);
                            }
                        }
                        runStart = (i < segEnd && text[i] == '\t') ? i + 1 : i;
                    }

                    if (!line.BorderColor.IsEmpty)
                    {
                        using (Pen p = new Pen(line.BorderColor)) g.DrawRectangle(p, row.Left, row.Top, row.Width - 1, row.Height - 1);
                    }
                    bool firstPiece = seg.StartCharacter == 0;
                    if (firstPiece && !line.BorderTopColor.IsEmpty)
                    {
                        using (Pen p = new Pen(line.BorderTopColor)) g.DrawLine(p, row.Left, row.Top, row.Right - 1, row.Top);
                    }
                    if (lastPiece && !line.BorderBottomColor.IsEmpty)
                    {
                        using (Pen p = new Pen(line.BorderBottomColor)) g.DrawLine(p, row.Left, row.Bottom - 1, row.Right - 1, row.Bottom - 1);
                    }
                }
            }

            if (Focused && m_DisplayLines.Count > 0)
            {
                int d = DisplayIndexOfOffset(sel.CaretOffset);
                if (d >= m_FirstVisible && d <= last)
                {
                    float x = textLeft - m_HOffset + XInDisplayLine(sel.CaretOffset, d);
                    int y = (d - m_FirstVisible) * lh;
                    g.DrawLine(SystemPens.WindowText, x, y, x, y + lh - 1);
                }
            }
            g.ResetClip();

            PaintMargins(g, last);
            base.OnPaint(e);
        }

        private void PaintMargins(Graphics g, int last)
        {
            int height = TextAreaRectangle.Height;
            int left = 0;
            if (m_IndicatorMarginVisible)
            {
                g.FillRectangle(SystemBrushes.Control, 0, 0, IndicatorMarginWidth, height);
                left = IndicatorMarginWidth;
            }
            int width = LineNumberMarginPixelWidth;
            if (width <= 0 || m_DisplayLines.Count == 0) return;
            g.FillRectangle(SystemBrushes.Window, left, 0, width, height);

            // The number of the first visible line: counted on from the nearest custom number above it.
            int firstDoc = m_DisplayLines[m_FirstVisible].DocumentLineIndex;
            int number = firstDoc + 1;
            for (int j = firstDoc; j >= 0; j--)
            {
                int custom = m_Document.LineList[j].CustomLineNumber;
                if (custom >= 0)
                {
                    number = custom + (firstDoc - j);
                    break;
                }
            }

            int lh = LineHeight;
            using (SolidBrush brush = new SolidBrush(LineNumberColor))
            using (StringFormat right = new StringFormat(m_Format))
            {
                right.Alignment = StringAlignment.Far;
                int doc = firstDoc;
                for (int d = m_FirstVisible; d <= last; d++)
                {
                    DisplayLine seg = m_DisplayLines[d];
                    if (seg.DocumentLineIndex != doc)
                    {
                        doc = seg.DocumentLineIndex;
                        int custom = m_Document.LineList[doc].CustomLineNumber;
                        number = custom >= 0 ? custom : number + 1;
                    }
                    if (seg.StartCharacter != 0) continue;
                    RectangleF cell = new RectangleF(left, (d - m_FirstVisible) * lh, width - 4, lh);
                    g.DrawString(number.ToString(), NumberFont, brush, cell, right);
                }
            }
        }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            Invalidate();
        }

        protected override void OnLostFocus(EventArgs e)
        {
            base.OnLostFocus(e);
            Invalidate();
        }

        #endregion

        #region Document changes

        private void OnDocumentChanged(object sender, DocumentChangedEventArgs e)
        {
            m_NumberMarginDirty = true;
            if (e.Reset)
            {
                m_FirstVisible = 0;
                m_HOffset = 0;
            }
            RebuildDisplayLines();
            Selection sel = m_View.Selection;
            if (e.Reset) sel.Set(0, 0, SelectionModes.ContinuousStream);
            else sel.Set(sel.AnchorOffset, sel.CaretOffset, sel.Mode);
            UpdateScrollBars();
            Invalidate();
            OnTextChanged(EventArgs.Empty);
        }

        private void OnDocumentAppearanceChanged(object sender, DocumentChangedEventArgs e)
        {
            // A custom line number may widen the margin; that is worked out once, at the next paint.
            m_NumberMarginDirty = true;
            Invalidate();
        }

        #endregion

        #region Editing

        private bool IsReadOnly
        {
            get { return m_Document.ReadOnly; }
        }

        private void MoveCaret(int offset, bool extend)
        {
            Selection sel = m_View.Selection;
            sel.Set(extend ? sel.AnchorOffset : offset, offset, SelectionModes.ContinuousStream);
            EnsureCaretVisible();
        }

        private void ReplaceSelection(string text)
        {
            if (IsReadOnly) return;
            Selection sel = m_View.Selection;
            int first = sel.FirstOffset;
            int length = sel.LastOffset - first;
            m_Document.Replace(first, length, text);
            int caret = first + text.Length;
            sel.Set(caret, caret, SelectionModes.ContinuousStream);
            EnsureCaretVisible();
        }

        private string SelectedText()
        {
            Selection sel = m_View.Selection;
            if (sel.IsEmpty) return string.Empty;
            if (sel.Mode != SelectionModes.Block) return Text.Substring(sel.FirstOffset, sel.LastOffset - sel.FirstOffset);
            Position a = m_Document.OffsetToPosition(sel.AnchorOffset);
            Position c = m_Document.OffsetToPosition(sel.CaretOffset);
            int c1 = Math.Min(a.Character, c.Character), c2 = Math.Max(a.Character, c.Character);
            StringBuilder sb = new StringBuilder();
            for (int l = Math.Min(a.Line, c.Line); l <= Math.Max(a.Line, c.Line); l++)
            {
                string t = m_Document.LineList[l].Text;
                if (sb.Length > 0) sb.Append("\r\n");
                if (c1 < t.Length) sb.Append(t.Substring(c1, Math.Min(c2, t.Length) - c1));
            }
            return sb.ToString();
        }

        private int PreviousOffset(int offset)
        {
            Position pos = m_Document.OffsetToPosition(offset);
            if (pos.Character > 0) return m_Document.PositionToOffset(pos.Line, pos.Character - 1);
            if (pos.Line > 0) return m_Document.PositionToOffset(pos.Line - 1, int.MaxValue);
            return offset;
        }

        private int NextOffset(int offset)
        {
            Position pos = m_Document.OffsetToPosition(offset);
            if (pos.Character < m_Document.LineList[pos.Line].Text.Length) return m_Document.PositionToOffset(pos.Line, pos.Character + 1);
            if (pos.Line + 1 < m_Document.LineList.Count) return m_Document.GetLineStart(pos.Line + 1);
            return offset;
        }

        private int VerticalTarget(int lines)
        {
            Selection sel = m_View.Selection;
            int d = DisplayIndexOfOffset(sel.CaretOffset);
            if (m_PreferredX < 0) m_PreferredX = XInDisplayLine(sel.CaretOffset, d);
            int target = Math.Max(0, Math.Min(d + lines, m_DisplayLines.Count - 1));
            return OffsetAt(target, m_PreferredX);
        }

        private void Copy()
        {
            string text = SelectedText();
            if (text.Length > 0) Clipboard.SetText(text);
        }

        private void Paste()
        {
            if (IsReadOnly) return;
            string text = Clipboard.ContainsText() ? Clipboard.GetText() : null;
            PasteDragDropEventArgs args = new PasteDragDropEventArgs(PasteDragDropSource.Paste, Clipboard.GetDataObject(), null, text);
            PasteDragDropEventHandler handler = PasteDragDrop;
            if (handler != null) handler(this, args);
            if (!string.IsNullOrEmpty(args.Text)) ReplaceSelection(args.Text);
        }

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Left:
                case Keys.Right:
                case Keys.Up:
                case Keys.Down:
                case Keys.Home:
                case Keys.End:
                case Keys.PageUp:
                case Keys.PageDown:
                case Keys.Enter:
                case Keys.Delete:
                case Keys.Back:
                    return true;
                case Keys.Tab:
                    return (keyData & Keys.Control) == 0;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled) return;
            Selection sel = m_View.Selection;
            int caret = sel.CaretOffset;
            bool shift = e.Shift;
            bool handled = true;
            m_KeepPreferredX = false;
            switch (e.KeyCode)
            {
                case Keys.Left:
                    MoveCaret(!shift && !sel.IsEmpty ? sel.FirstOffset : PreviousOffset(caret), shift);
                    break;
                case Keys.Right:
                    MoveCaret(!shift && !sel.IsEmpty ? sel.LastOffset : NextOffset(caret), shift);
                    break;
                case Keys.Up:
                case Keys.Down:
                case Keys.PageUp:
                case Keys.PageDown:
                    {
                        int page = Math.Max(1, VisibleDisplayLineCount);
                        int lines = e.KeyCode == Keys.Up ? -1 : e.KeyCode == Keys.Down ? 1 : e.KeyCode == Keys.PageUp ? -page : page;
                        int target = VerticalTarget(lines);
                        m_KeepPreferredX = true;
                        MoveCaret(target, shift);
                        m_KeepPreferredX = false;
                        break;
                    }
                case Keys.Home:
                    if (e.Control) MoveCaret(0, shift);
                    else
                    {
                        DisplayLine seg = m_DisplayLines[DisplayIndexOfOffset(caret)];
                        MoveCaret(m_Document.PositionToOffset(seg.DocumentLineIndex, seg.StartCharacter), shift);
                    }
                    break;
                case Keys.End:
                    if (e.Control) MoveCaret(m_Document.Length, shift);
                    else
                    {
                        DisplayLine seg = m_DisplayLines[DisplayIndexOfOffset(caret)];
                        MoveCaret(m_Document.PositionToOffset(seg.DocumentLineIndex, seg.StartCharacter + seg.Length), shift);
                    }
                    break;
                case Keys.Delete:
                    if (shift) { Copy(); ReplaceSelection(string.Empty); }
                    else if (!sel.IsEmpty) ReplaceSelection(string.Empty);
                    else if (!IsReadOnly && NextOffset(caret) > caret) m_Document.Replace(caret, NextOffset(caret) - caret, string.Empty);
                    break;
                case Keys.Back:
                    if (!sel.IsEmpty) ReplaceSelection(string.Empty);
                    else if (!IsReadOnly && caret > 0)
                    {
                        int previous = PreviousOffset(caret);
                        m_Document.Replace(previous, caret - previous, string.Empty);
                        sel.Set(previous, previous, SelectionModes.ContinuousStream);
                        EnsureCaretVisible();
                    }
                    break;
                case Keys.Insert:
                    if (e.Control) Copy();
                    else if (shift) Paste();
                    else handled = false;
                    break;
                case Keys.A:
                    if (e.Control) sel.Set(0, m_Document.Length, SelectionModes.ContinuousStream);
                    else handled = false;
                    break;
                case Keys.C:
                    if (e.Control) Copy(); else handled = false;
                    break;
                case Keys.X:
                    if (e.Control) { Copy(); ReplaceSelection(string.Empty); } else handled = false;
                    break;
                case Keys.V:
                    if (e.Control) Paste(); else handled = false;
                    break;
                default:
                    handled = false;
                    break;
            }
            if (handled) e.Handled = true;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled) return;
            char c = e.KeyChar;
            if (c == '\r' || c == '\n')
            {
                ReplaceSelection("\r\n");
                e.Handled = true;
            }
            else if (c == '\t' || c >= ' ')
            {
                if (c == (char)127) return;
                ReplaceSelection(new string(c, 1));
                e.Handled = true;
            }
        }

        #endregion

        #region Mouse and drops

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            if (e.Button != MouseButtons.Left || m_DisplayLines.Count == 0) return;
            int offset = OffsetFromPoint(e.Location);
            bool extend = (ModifierKeys & Keys.Shift) != 0;
            MoveCaret(offset, extend);
            m_MouseSelecting = true;
            Capture = true;
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!m_MouseSelecting || (e.Button & MouseButtons.Left) == 0) return;
            MoveCaret(OffsetFromPoint(e.Location), true);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            m_MouseSelecting = false;
            Capture = false;
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            if (e.Button != MouseButtons.Left || m_DisplayLines.Count == 0) return;
            Position pos = m_Document.OffsetToPosition(OffsetFromPoint(e.Location));
            string t = m_Document.LineList[pos.Line].Text;
            int from = pos.Character, to = pos.Character;
            while (from > 0 && IsWordChar(t[from - 1])) from--;
            while (to < t.Length && IsWordChar(t[to])) to++;
            m_View.Selection.Set(m_Document.PositionToOffset(pos.Line, from), m_Document.PositionToOffset(pos.Line, to), SelectionModes.ContinuousStream);
        }

        private static bool IsWordChar(char c)
        {
            return char.IsLetterOrDigit(c) || c == '_';
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            FirstVisibleDisplayLine = m_FirstVisible - e.Delta / 120 * 3;
        }

        protected override void OnDragEnter(DragEventArgs e)
        {
            base.OnDragEnter(e);
            e.Effect = DropEffect(e);
        }

        protected override void OnDragOver(DragEventArgs e)
        {
            base.OnDragOver(e);
            e.Effect = DropEffect(e);
        }

        private DragDropEffects DropEffect(DragEventArgs e)
        {
            if (IsReadOnly || e.Data == null) return DragDropEffects.None;
            if (e.Data.GetDataPresent(DataFormats.UnicodeText) || e.Data.GetDataPresent(DataFormats.Text)
                || e.Data.GetDataPresent(DataFormats.FileDrop))
            {
                return e.AllowedEffect & DragDropEffects.Copy;
            }
            return DragDropEffects.None;
        }

        /// <summary>
        /// A drop from outside: the caret goes to the drop point, PasteDragDrop is raised with the
        /// dropped text (Nothing when there is none, e.g. a file drop), then what Text holds goes in.
        /// </summary>
        protected override void OnDragDrop(DragEventArgs e)
        {
            base.OnDragDrop(e);
            if (IsReadOnly || e.Data == null) return;
            if (m_DisplayLines.Count > 0)
            {
                int offset = OffsetFromPoint(PointToClient(new Point(e.X, e.Y)));
                m_View.Selection.Set(offset, offset, SelectionModes.ContinuousStream);
            }
            string text = null;
            if (e.Data.GetDataPresent(DataFormats.UnicodeText)) text = e.Data.GetData(DataFormats.UnicodeText) as string;
            else if (e.Data.GetDataPresent(DataFormats.Text)) text = e.Data.GetData(DataFormats.Text) as string;
            PasteDragDropEventArgs args = new PasteDragDropEventArgs(PasteDragDropSource.ExternalDrop, e.Data, e, text);
            PasteDragDropEventHandler handler = PasteDragDrop;
            if (handler != null) handler(this, args);
            if (!string.IsNullOrEmpty(args.Text)) ReplaceSelection(args.Text);
        }

        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (m_MeasureGraphics != null) m_MeasureGraphics.Dispose();
                if (m_MeasureBitmap != null) m_MeasureBitmap.Dispose();
                m_MeasureGraphics = null;
                m_MeasureBitmap = null;
                m_Format.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
