/*
 * A composite control that hosts a borderless TextBox docked to fill and paints its own rounded
 * outline around it. Padding equal to the corner radius keeps the inner box clear of the curved
 * corners. The text-related properties pass straight through to the inner TextBox. The colour and
 * radius setters store the value and call Invalidate so OnPaint redraws. ShadowColor is also given
 * to the inner box's BackColor, so the box blends into the filled shape.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Speaker.Core.Controls
{
    /// <summary>
    /// A borderless text box inside a rounded border: BorderColor draws the border, ShadowColor
    /// fills it.
    /// </summary>
    public class LightTextBox : UserControl
    {
        private readonly TextBox textBox = new TextBox { BorderStyle = BorderStyle.None, Dock = DockStyle.Fill };
        private Color borderColor = Color.Gray;
        private Color shadowColor = Color.White;
        /// <summary>
        /// With the default of 4, each side gets 4 pixels of padding and each corner arc spans 8
        /// pixels.
        /// </summary>
        private int radius = 4;

        public LightTextBox()
        {
            // ResizeRedraw repaints the whole control on every resize, because the outline is
            // computed from Width and Height.
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.ResizeRedraw, true);
            Padding = new Padding(radius);
            textBox.BackColor = shadowColor;
            Controls.Add(textBox);
        }

        public Color BorderColor
        {
            get { return borderColor; }
            set { borderColor = value; Invalidate(); }
        }

        public Color ShadowColor
        {
            get { return shadowColor; }
            set { shadowColor = value; textBox.BackColor = value; Invalidate(); }
        }

        public int Radius
        {
            get { return radius; }
            set { radius = value; Padding = new Padding(value); Invalidate(); }
        }

        /// <summary>
        /// Overridden so reading or writing Text reaches the inner TextBox rather than the
        /// UserControl's own text.
        /// </summary>
        public override string Text
        {
            get { return textBox.Text; }
            set { textBox.Text = value; }
        }

        public bool Multiline
        {
            get { return textBox.Multiline; }
            set { textBox.Multiline = value; }
        }

        public bool UseSystemPasswordChar
        {
            get { return textBox.UseSystemPasswordChar; }
            set { textBox.UseSystemPasswordChar = value; }
        }

        public AutoCompleteMode AutoCompleteMode
        {
            get { return textBox.AutoCompleteMode; }
            set { textBox.AutoCompleteMode = value; }
        }

        public AutoCompleteSource AutoCompleteSource
        {
            get { return textBox.AutoCompleteSource; }
            set { textBox.AutoCompleteSource = value; }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int diameter = 2 * radius;
            // One less than the size, so the right and bottom strokes of the 1-pixel pen stay
            // inside the client area.
            Rectangle bounds = new Rectangle(0, 0, Width - 1, Height - 1);
            using (GraphicsPath path = new GraphicsPath())
            using (Brush fill = new SolidBrush(shadowColor))
            using (Pen border = new Pen(borderColor))
            {
                // The four quarter arcs run clockwise from the top-left corner, and CloseFigure
                // adds the left edge. For a 100x30 control with radius 4, bounds is 99x29 and the
                // top-right arc starts at x 91.
                path.AddArc(bounds.Left, bounds.Top, diameter, diameter, 180, 90);
                path.AddArc(bounds.Right - diameter, bounds.Top, diameter, diameter, 270, 90);
                path.AddArc(bounds.Right - diameter, bounds.Bottom - diameter, diameter, diameter, 0, 90);
                path.AddArc(bounds.Left, bounds.Bottom - diameter, diameter, diameter, 90, 90);
                path.CloseFigure();
                e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
                e.Graphics.FillPath(fill, path);
                e.Graphics.DrawPath(border, path);
            }
        }
    }
}
