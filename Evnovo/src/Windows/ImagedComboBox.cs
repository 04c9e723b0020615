namespace Evnovo.Windows
{
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A combo box that draws the image of each <see cref="ComboBoxItem"/> before its text. It
    /// draws only when DrawMode is OwnerDrawFixed or OwnerDrawVariable.
    /// </summary>
    public class ImagedComboBox : ComboBox
    {
        /// <summary>
        /// Gets or sets the size the item images are drawn at.
        /// </summary>
        public Size ImageSize { get; set; } = new Size(16, 16);

        protected override void OnMeasureItem(MeasureItemEventArgs e)
        {
            e.ItemHeight = System.Math.Max(this.ImageSize.Height, this.Font.Height) + 2;
            base.OnMeasureItem(e);
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0)
            {
                object item = this.Items[e.Index];
                int x = e.Bounds.Left + 2;
                Image image = (item as ComboBoxItem)?.Image;
                if (image != null)
                {
                    e.Graphics.DrawImage(image, x, e.Bounds.Top + (e.Bounds.Height - this.ImageSize.Height) / 2, this.ImageSize.Width, this.ImageSize.Height);
                }

                x += this.ImageSize.Width + 4;
                Rectangle text = new Rectangle(x, e.Bounds.Top, e.Bounds.Right - x, e.Bounds.Height);
                TextRenderer.DrawText(e.Graphics, this.GetItemText(item), e.Font, text, e.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            }

            e.DrawFocusRectangle();
            base.OnDrawItem(e);
        }
    }
}
