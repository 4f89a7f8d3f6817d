// Stand-in for the Visual Basic Power Packs line and oval shapes: a ShapeContainer control holds the
// shapes and draws them, with the properties that Config.ProgramTelescopeLayout.Designer.vb and
// SplashScreen1.Designer.vb set.
// As with controls, the first shape of the collection lies on top; the pointer takes the cursor of the
// topmost shape under it.
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public enum FillStyle { Transparent, Solid }

    public enum BackStyle { Transparent, Opaque }

    public abstract class Shape
    {
        public string Name { get; set; }
        public Cursor Cursor { get; set; } = Cursors.Default;
        public Color BorderColor { get; set; } = SystemColors.WindowText;
        public int BorderWidth { get; set; } = 1;

        internal abstract Rectangle Bounds { get; }
        internal abstract void Draw(Graphics g);
    }

    public class LineShape : Shape
    {
        public int X1 { get; set; }
        public int Y1 { get; set; }
        public int X2 { get; set; }
        public int Y2 { get; set; }

        internal override Rectangle Bounds
        {
            get
            {
                var r = Rectangle.FromLTRB(System.Math.Min(X1, X2), System.Math.Min(Y1, Y2), System.Math.Max(X1, X2), System.Math.Max(Y1, Y2));
                r.Inflate(BorderWidth, BorderWidth);
                return r;
            }
        }

        internal override void Draw(Graphics g)
        {
            using (var pen = new Pen(BorderColor, BorderWidth)) g.DrawLine(pen, X1, Y1, X2, Y2);
        }
    }

    public class OvalShape : Shape
    {
        public Point Location { get; set; }
        public Size Size { get; set; }
        public Color BackColor { get; set; } = SystemColors.Control;
        public BackStyle BackStyle { get; set; }
        public Color FillColor { get; set; } = Color.Black;
        // Only a gradient fill uses it; the forms fill their ovals solid.
        public Color FillGradientColor { get; set; }
        public FillStyle FillStyle { get; set; }

        internal override Rectangle Bounds => new Rectangle(Location, Size);

        internal override void Draw(Graphics g)
        {
            if (BackStyle == BackStyle.Opaque)
                using (var b = new SolidBrush(BackColor)) g.FillEllipse(b, Bounds);
            if (FillStyle == FillStyle.Solid)
                using (var b = new SolidBrush(FillColor)) g.FillEllipse(b, Bounds);
            using (var pen = new Pen(BorderColor, BorderWidth)) g.DrawEllipse(pen, Bounds);
        }
    }

    public class ShapeContainer : Control
    {
        public List<Shape> Shapes { get; } = new List<Shape>();

        public ShapeContainer()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer, true);
            BackColor = Color.Transparent;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            for (int i = Shapes.Count - 1; i >= 0; i--) Shapes[i].Draw(e.Graphics);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            Cursor = Shapes.FirstOrDefault(s => s.Bounds.Contains(e.Location))?.Cursor ?? Cursors.Default;
        }
    }
}
