// Stand-in for VbPowerPack: TaskFrame, a Panel with a caption band showing its Text above its content.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace VbPowerPack
{
    /// <summary>
    /// Paints its Text in bold on a caption band one font height plus eight pixels tall, and moves
    /// DisplayRectangle below that band so child controls lay out beneath it; changing Text or Font
    /// redoes the layout.
    /// </summary>
    public class TaskFrame : Panel
    {
        private const int CaptionPadding = 4;

        public TaskFrame()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
        }

        /// <summary>The caption.</summary>
        [Browsable(true)]
        [EditorBrowsable(EditorBrowsableState.Always)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override string Text
        {
            get { return base.Text; }
            set
            {
                base.Text = value;
                PerformLayout();
                Invalidate();
            }
        }

        private int CaptionHeight
        {
            get { return Font.Height + 2 * CaptionPadding; }
        }

        /// <summary>Child controls sit below the caption.</summary>
        public override Rectangle DisplayRectangle
        {
            get
            {
                Rectangle r = base.DisplayRectangle;
                int h = CaptionHeight;
                return new Rectangle(r.Left, r.Top + h, r.Width, System.Math.Max(0, r.Height - h));
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Rectangle caption = new Rectangle(0, 0, ClientSize.Width, CaptionHeight);
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, caption);
            using (Font bold = new Font(Font, FontStyle.Bold))
            {
                TextRenderer.DrawText(e.Graphics, Text, bold, Rectangle.Inflate(caption, -CaptionPadding, 0),
                    SystemColors.ActiveCaptionText, TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }

        protected override void OnFontChanged(System.EventArgs e)
        {
            base.OnFontChanged(e);
            PerformLayout();
        }
    }
}
