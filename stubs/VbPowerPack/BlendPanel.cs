// Stand-in for VbPowerPack: BlendPanel (a Panel that paints its background as a colour gradient),
// BlendFill (the gradient: style, start and end colour) and BlendStyle.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace VbPowerPack
{
    /// <summary>Direction of a blend. Horizontal runs from the start colour at the left to the finish colour at the right.</summary>
    public enum BlendStyle
    {
        Horizontal
    }

    /// <summary>A two-colour gradient.</summary>
    public class BlendFill
    {
        public BlendFill(BlendStyle style, Color startColor, Color finishColor)
        {
            Style = style;
            StartColor = startColor;
            FinishColor = finishColor;
        }

        public BlendStyle Style { get; private set; }

        public Color StartColor { get; private set; }

        public Color FinishColor { get; private set; }

        internal LinearGradientMode Mode
        {
            get { return LinearGradientMode.Horizontal; }
        }
    }

    /// <summary>A Panel whose background is its Blend; without a Blend it paints as a Panel.</summary>
    public class BlendPanel : Panel
    {
        private BlendFill m_Blend;

        public BlendPanel()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
        }

        public BlendFill Blend
        {
            get { return m_Blend; }
            set
            {
                m_Blend = value;
                Invalidate();
            }
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            Rectangle area = ClientRectangle;
            if (m_Blend == null || area.Width <= 0 || area.Height <= 0)
            {
                base.OnPaintBackground(e);
                return;
            }
            using (LinearGradientBrush brush = new LinearGradientBrush(area, m_Blend.StartColor, m_Blend.FinishColor, m_Blend.Mode))
            {
                e.Graphics.FillRectangle(brush, area);
            }
        }
    }
}
