// Stand-in for the PowerPacks shape controls (not to be had): plain controls with the members
// frmSplash uses; the ShapeContainer paints its rectangle shapes' borders.
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public abstract class Shape
    {
        public string Name { get; set; }
        public Color BorderColor { get; set; } = SystemColors.WindowText;
        public int BorderWidth { get; set; } = 1;
        public ShapeContainer Parent { get; set; }

        internal abstract void Draw(Graphics g);
    }

    public class RectangleShape : Shape
    {
        public Point Location { get; set; }
        public Size Size { get; set; }

        /// <summary>
        /// Only the border is drawn in this stub; the PowerPacks RectangleShape can also paint a
        /// fill and rounded corners.
        /// </summary>
        internal override void Draw(Graphics g)
        {
            // The border lies inside the shape's bounds.
            int w = BorderWidth;
            using (var pen = new Pen(BorderColor, w))
                g.DrawRectangle(pen, Location.X + w / 2, Location.Y + w / 2, Size.Width - w, Size.Height - w);
        }
    }

    public class ShapeCollection : Collection<Shape>
    {
        readonly ShapeContainer owner;

        internal ShapeCollection(ShapeContainer owner)
        {
            this.owner = owner;
        }

        public void AddRange(Shape[] shapes)
        {
            foreach (var shape in shapes)
                Add(shape);
        }

        protected override void InsertItem(int index, Shape item)
        {
            base.InsertItem(index, item);
            item.Parent = owner;
            owner.Invalidate();
        }

        protected override void RemoveItem(int index)
        {
            this[index].Parent = null;
            base.RemoveItem(index);
            owner.Invalidate();
        }
    }

    public class ShapeContainer : Control
    {
        public ShapeCollection Shapes { get; }

        public ShapeContainer()
        {
            Shapes = new ShapeCollection(this);
            SetStyle(ControlStyles.ResizeRedraw, true);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (var shape in Shapes)
                shape.Draw(e.Graphics);
        }
    }
}
