// Stand-in for the ObjectListView control library: a small working replacement on ListView, written from this program's calls.
// This file: the column (how a cell gets its value from a model), the image renderers and the model filter.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace BrightIdeasSoftware
{
    public delegate object AspectGetterDelegate(object rowObject);

    public class OLVColumn : ColumnHeader
    {
        private readonly Dictionary<Type, PropertyInfo> properties = new Dictionary<Type, PropertyInfo>();
        private string aspectName;

        // Names the model's property shown in the cell; a name that is no property gives an empty cell.
        public string AspectName
        {
            get { return aspectName; }
            set { aspectName = value; properties.Clear(); }
        }

        // When set, gives the cell's value in place of AspectName.
        public AspectGetterDelegate AspectGetter { get; set; }

        // When set, draws the cell from its value (the list must be OwnerDraw).
        public BaseRenderer Renderer { get; set; }

        public string ImageAspectName { get; set; }
        public bool IsEditable { get; set; }
        public bool CheckBoxes { get; set; }

        public object GetValue(object model)
        {
            if (model == null) return null;
            if (AspectGetter != null) return AspectGetter(model);
            if (string.IsNullOrEmpty(aspectName)) return null;
            Type type = model.GetType();
            PropertyInfo property;
            if (!properties.TryGetValue(type, out property))
            {
                property = type.GetProperty(aspectName, BindingFlags.Public | BindingFlags.Instance);
                if (property != null && property.GetIndexParameters().Length > 0) property = null;
                properties[type] = property;
            }
            return property == null ? null : property.GetValue(model, null);
        }

        public string GetText(object model)
        {
            object value = GetValue(model);
            return value == null ? "" : value.ToString();
        }
    }

    // Draws a cell's value as an image.
    public abstract class BaseRenderer
    {
        public abstract void Render(Graphics g, Rectangle bounds, object aspect);
    }

    // Maps a cell's value, as text, to an image: new MappedImageRenderer(key, image, key, image, ...).
    public class MappedImageRenderer : BaseRenderer
    {
        private readonly Dictionary<string, Image> map = new Dictionary<string, Image>();

        public MappedImageRenderer(params object[] keysAndImages)
        {
            for (int i = 0; i + 1 < keysAndImages.Length; i += 2)
                map[Convert.ToString(keysAndImages[i]) ?? ""] = keysAndImages[i + 1] as Image;
        }

        public override void Render(Graphics g, Rectangle bounds, object aspect)
        {
            Image image;
            if (map.TryGetValue(Convert.ToString(aspect) ?? "", out image) && image != null)
                g.DrawImage(image, bounds.X + 2, bounds.Y + (bounds.Height - image.Height) / 2, image.Width, image.Height);
        }
    }

    // Draws Image once per unit of the cell's value (a number), at most MaxNumberImages times.
    public class MultiImageRenderer : BaseRenderer
    {
        public Image Image { get; set; }
        public int MaxNumberImages { get; set; } = 10;

        public override void Render(Graphics g, Rectangle bounds, object aspect)
        {
            double value;
            if (Image == null || !double.TryParse(Convert.ToString(aspect), out value)) return;
            int count = Math.Min((int)value, MaxNumberImages);
            for (int i = 0; i < count; i++)
                g.DrawImage(Image, bounds.X + 2 + i * Image.Width, bounds.Y + (bounds.Height - Image.Height) / 2, Image.Width, Image.Height);
        }
    }

    public interface IModelFilter
    {
        bool Filter(object modelObject);
    }

    public class ModelFilter : IModelFilter
    {
        private readonly Predicate<object> predicate;

        public ModelFilter(Predicate<object> predicate)
        {
            this.predicate = predicate;
        }

        public bool Filter(object modelObject)
        {
            return predicate(modelObject);
        }
    }
}
