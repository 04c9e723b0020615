// Stand-in for the shapes of Microsoft.VisualBasic.PowerPacks (not to be had): a ShapeContainer
// fills its parent and draws the line, oval and rectangle shapes it holds.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public enum FillStyle { Solid = 0, Transparent = 1 }

    public abstract class Shape : Component
    {
        private Color borderColor = SystemColors.WindowText;

        public string Name { get; set; }
        public ShapeContainer Parent { get; internal set; }

        public Color BorderColor { get => borderColor; set { borderColor = value; Invalidate(); } }

        protected void Invalidate() => Parent?.Invalidate();

        internal abstract void Draw(Graphics g);
    }

    public class LineShape : Shape
    {
        private int x1, y1, x2, y2;

        public int X1 { get => x1; set { x1 = value; Invalidate(); } }
        public int Y1 { get => y1; set { y1 = value; Invalidate(); } }
        public int X2 { get => x2; set { x2 = value; Invalidate(); } }
        public int Y2 { get => y2; set { y2 = value; Invalidate(); } }

        internal override void Draw(Graphics g)
        {
            using (var pen = new Pen(BorderColor)) g.DrawLine(pen, x1, y1, x2, y2);
        }
    }

    /// <summary>Never created by the forms: they only declare fields of this type.</summary>
    public class LineShapeArray : Component { }

    public abstract class SimpleShape : Shape
    {
        private Rectangle bounds = new Rectangle(0, 0, 75, 75);
        private Color fillColor = Color.Transparent;
        private FillStyle fillStyle = FillStyle.Transparent;

        /// <summary>Kept for the designer code; like the BackStyle it goes with by default, it is not painted.</summary>
        public Color BackColor { get; set; } = SystemColors.Control;
        public Color FillColor { get => fillColor; set { fillColor = value; Invalidate(); } }
        public FillStyle FillStyle { get => fillStyle; set { fillStyle = value; Invalidate(); } }

        public Point Location { get => bounds.Location; set { bounds.Location = value; Invalidate(); } }
        public Size Size { get => bounds.Size; set { bounds.Size = value; Invalidate(); } }
        public int Left { get => bounds.X; set { bounds.X = value; Invalidate(); } }
        public int Top { get => bounds.Y; set { bounds.Y = value; Invalidate(); } }
        public int Width { get => bounds.Width; set { bounds.Width = value; Invalidate(); } }
        public int Height { get => bounds.Height; set { bounds.Height = value; Invalidate(); } }

        protected abstract GraphicsPath Outline(Rectangle r);

        internal override void Draw(Graphics g)
        {
            using (var path = Outline(bounds))
            {
                if (fillStyle == FillStyle.Solid)
                    using (var brush = new SolidBrush(fillColor)) g.FillPath(brush, path);
                using (var pen = new Pen(BorderColor)) g.DrawPath(pen, path);
            }
        }
    }

    public class OvalShape : SimpleShape
    {
        protected override GraphicsPath Outline(Rectangle r)
        {
            var path = new GraphicsPath();
            path.AddEllipse(r);
            return path;
        }
    }

    public class RectangleShape : SimpleShape
    {
        private int cornerRadius;

        public int CornerRadius { get => cornerRadius; set { cornerRadius = value; Invalidate(); } }

        protected override GraphicsPath Outline(Rectangle r)
        {
            var path = new GraphicsPath();
            var d = System.Math.Min(2 * cornerRadius, System.Math.Min(r.Width, r.Height));
            if (d <= 0) { path.AddRectangle(r); return path; }
            path.AddArc(r.X, r.Y, d, d, 180, 90);
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90);
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90);
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90);
            path.CloseFigure();
            return path;
        }
    }

    public class ShapeCollection
    {
        private readonly ShapeContainer owner;
        internal readonly List<Shape> Items = new List<Shape>();

        internal ShapeCollection(ShapeContainer owner) => this.owner = owner;

        public void AddRange(Shape[] shapes)
        {
            foreach (var shape in shapes) { shape.Parent = owner; Items.Add(shape); }
            owner.Invalidate();
        }
    }

    /// <summary>Fills its parent (its designer size is the parent's client area) and paints its
    /// shapes, the first on top.</summary>
    public class ShapeContainer : Control
    {
        public ShapeContainer()
        {
            Shapes = new ShapeCollection(this);
            Dock = DockStyle.Fill;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public ShapeCollection Shapes { get; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
            for (var i = Shapes.Items.Count - 1; i >= 0; i--) Shapes.Items[i].Draw(e.Graphics);
        }
    }
}
