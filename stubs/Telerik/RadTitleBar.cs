// Stand-in for Telerik.WinControls.UI.RadTitleBar: shows its text, moves its form when dragged, raises Click when clicked.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadTitleBar : Control, ISupportInitialize
    {
        private readonly TitleBarElement rootElement;
        private Point pressedAt;
        private Point formStart;
        private bool pressed;
        private bool dragged;

        public RadTitleBar()
        {
            this.rootElement = new TitleBarElement(this);
            this.SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            // Click is raised by OnMouseUp, and only when the press did not drag the form.
            this.SetStyle(ControlStyles.StandardClick, false);
        }

        public TitleBarElement RootElement
        {
            get { return this.rootElement; }
        }

        public void BeginInit()
        {
            this.SuspendLayout();
        }

        public void EndInit()
        {
            this.ResumeLayout();
        }

        private int Alpha
        {
            get { return (int)(Math.Max(0.0, Math.Min(1.0, this.rootElement.Opacity)) * 255); }
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            // The parent shows through as far as the element is transparent.
            if (this.Parent != null && this.Alpha < 255)
            {
                System.Drawing.Drawing2D.GraphicsState state = e.Graphics.Save();
                e.Graphics.TranslateTransform(-this.Left, -this.Top);
                using (PaintEventArgs pe = new PaintEventArgs(e.Graphics, new Rectangle(this.Location, this.Size)))
                {
                    this.InvokePaintBackground(this.Parent, pe);
                    this.InvokePaint(this.Parent, pe);
                }
                e.Graphics.Restore(state);
            }
            using (SolidBrush brush = new SolidBrush(Color.FromArgb(this.Alpha, this.BackColor)))
                e.Graphics.FillRectangle(brush, this.ClientRectangle);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            TextRenderer.DrawText(e.Graphics, this.Text, this.Font, this.ClientRectangle, Color.FromArgb(this.Alpha, this.ForeColor),
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            base.OnPaint(e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            this.Invalidate();
            base.OnTextChanged(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Form form = this.FindForm();
            if (e.Button == MouseButtons.Left && form != null)
            {
                this.pressed = true;
                this.dragged = false;
                this.pressedAt = Control.MousePosition;
                this.formStart = form.Location;
            }
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (this.pressed)
            {
                Point p = Control.MousePosition;
                Size drag = SystemInformation.DragSize;
                if (Math.Abs(p.X - this.pressedAt.X) > drag.Width / 2 || Math.Abs(p.Y - this.pressedAt.Y) > drag.Height / 2)
                    this.dragged = true;
                if (this.dragged)
                    this.FindForm().Location = new Point(this.formStart.X + p.X - this.pressedAt.X, this.formStart.Y + p.Y - this.pressedAt.Y);
            }
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            bool click = this.pressed && !this.dragged;
            this.pressed = false;
            base.OnMouseUp(e);
            if (click)
                this.OnClick(e);
        }
    }

    // What the designer sets on the title bar's RootElement.
    public class TitleBarElement
    {
        private readonly Control owner;
        private double opacity = 1.0;

        internal TitleBarElement(Control owner)
        {
            this.owner = owner;
        }

        public bool ApplyShapeToControl { get; set; }

        public bool ClipDrawing { get; set; }

        // 0 draws neither background nor text; 1 draws them solid.
        public double Opacity
        {
            get { return this.opacity; }
            set { this.opacity = value; this.owner.Invalidate(); }
        }
    }
}
