// Stand-in for Telerik.WinControls.UI.ShapedForm: a borderless form whose Region follows its Shape as it resizes.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class ShapedForm : Form
    {
        // Width of the band along the right and bottom edges that resizes the form when AllowResize is on.
        private const int Grip = 6;
        private FormShape shape;
        private int borderWidth = 1;
        private Point resizeStart;
        private Size resizeStartSize;
        private bool resizing;

        public ShapedForm()
        {
            this.FormBorderStyle = FormBorderStyle.None;
        }

        public bool AllowResize { get; set; }

        public int BorderWidth
        {
            get { return this.borderWidth; }
            set { this.borderWidth = value; this.Invalidate(); }
        }

        public FormShape Shape
        {
            get { return this.shape; }
            set { this.shape = value; this.ApplyShape(); }
        }

        private void ApplyShape()
        {
            if (this.shape == null)
            {
                this.Region = null;
                return;
            }
            using (GraphicsPath path = this.shape.CreatePath(new Rectangle(Point.Empty, this.Size)))
                this.Region = new Region(path);
            this.Invalidate();
        }

        protected override void OnSizeChanged(System.EventArgs e)
        {
            this.ApplyShape();
            base.OnSizeChanged(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (this.shape == null || this.borderWidth <= 0)
                return;
            Rectangle bounds = new Rectangle(0, 0, this.ClientSize.Width - 1, this.ClientSize.Height - 1);
            using (GraphicsPath path = this.shape.CreatePath(bounds))
            using (Pen pen = new Pen(SystemColors.ControlDark, this.borderWidth))
                e.Graphics.DrawPath(pen, path);
        }

        private bool OnGrip(Point p)
        {
            return this.AllowResize && (p.X >= this.ClientSize.Width - Grip || p.Y >= this.ClientSize.Height - Grip);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left && this.OnGrip(e.Location))
            {
                this.resizing = true;
                this.resizeStart = Control.MousePosition;
                this.resizeStartSize = this.Size;
            }
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (this.resizing)
            {
                Point p = Control.MousePosition;
                this.Size = new Size(this.resizeStartSize.Width + p.X - this.resizeStart.X, this.resizeStartSize.Height + p.Y - this.resizeStart.Y);
            }
            else
                this.Cursor = this.OnGrip(e.Location) ? Cursors.SizeNWSE : Cursors.Default;
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            if (this.resizing)
            {
                this.resizing = false;
                this.OnResizeEnd(System.EventArgs.Empty);
            }
            base.OnMouseUp(e);
        }
    }
}
