namespace Evnovo.Windows
{
    using System;
    using System.Collections;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Represents a single combo item.
    /// </summary>
    [Serializable]
    public class ComboBoxItem
    {
        /// <summary>
        /// Gets or sets Value.
        /// </summary>
        public object Value { get; set; }

        /// <summary>
        /// Gets or sets Image.
        /// </summary>
        public Image Image { get; set; }

        /// <summary>
        /// Initializes a new instance of the <see cref="ComboBoxItem"/> class.
        /// </summary>
        public ComboBoxItem()
        {
            this.Value = string.Empty;
            // Items built without an image get their own blank 16x16 bitmap. Image is then
            // non-null unless null is passed to the two-argument constructor.
            this.Image = new Bitmap(16, 16);
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="ComboBoxItem"/> class.
        /// </summary>
        /// <param name="value">The value.</param>
        public ComboBoxItem(object value)
        {
            this.Value = value;
            this.Image = new Bitmap(16, 16);
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="ComboBoxItem"/> class.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <param name="image">The image.</param>
        public ComboBoxItem(object value, Image image)
        {
            this.Value = value;
            this.Image = image;
        }

        /// <summary>
        /// Returns a string that represents the current object.
        /// </summary>
        /// <returns>A string that represents the current object.</returns>
        public override string ToString()
        {
            // Formatting turns a null Value into empty text instead of throwing.
            return string.Format("{0}", this.Value);
        }
    }

    /// <summary>
    /// Represents a single combo item collection.
    /// </summary>
    /// <typeparam name="TComboBoxItem">The value.</typeparam>
    public class ComboCollection<TComboBoxItem> : CollectionBase
    {
        /// <summary>
        /// The event occures on update.
        /// </summary>
        public EventHandler UpdateItems;

        /// <summary>
        /// Gets or sets ItemsBase.
        /// </summary>
        public ComboBox.ObjectCollection ItemsBase { get; set; }

        /// <summary>
        /// Indexer.
        /// </summary>
        /// <param name="index">The index.</param>
        /// <returns>ComboBoxItem.</returns>
        public ComboBoxItem this[int index]
        {
            get
            {
                // Every member works on ItemsBase, which must be assigned before use. An entry in
                // it that isn't a ComboBoxItem makes this cast throw.
                return (ComboBoxItem)this.ItemsBase[index];
            }

            set
            {
                // Unlike Add, Insert and Remove, assigning through the indexer doesn't raise
                // UpdateItems.
                this.ItemsBase[index] = value;
            }
        }

        /// <summary>
        /// Add.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <returns>The index.</returns>
        public int Add(ComboBoxItem value)
        {
            int result = this.ItemsBase.Add(value);
            // The event is raised after the change with null EventArgs, so handlers must not rely
            // on e. With no subscribers, nothing is called.
            this.UpdateItems?.Invoke(this, null);
            return result;
        }

        /// <summary>
        /// Index of.
        /// </summary>
        /// <param name="value">The value to find.</param>
        /// <returns>The index.</returns>
        public int IndexOf(ComboBoxItem value)
        {
            return this.ItemsBase.IndexOf(value);
        }

        /// <summary>
        /// Inserts at index.
        /// </summary>
        /// <param name="index">The targeted index.</param>
        /// <param name="value">The value.</param>
        public void Insert(int index, ComboBoxItem value)
        {
            this.ItemsBase.Insert(index, value);
            this.UpdateItems?.Invoke(this, null);
        }

        /// <summary>
        /// Removes the item.
        /// </summary>
        /// <param name="value">The value to remove.</param>
        public void Remove(ComboBoxItem value)
        {
            // Removing an item that isn't in the list changes nothing, yet UpdateItems is still
            // raised.
            this.ItemsBase.Remove(value);
            this.UpdateItems?.Invoke(this, null);
        }

        /// <summary>
        /// Determines whether the specified value contains value.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <returns>
        ///   <c>true</c> if the specified value contains value; otherwise, <c>false</c>.
        /// </returns>
        public bool Contains(ComboBoxItem value)
        {
            return this.ItemsBase.Contains(value);
        }

        /// <summary>
        /// Gets the number of items.
        /// </summary>
        public new int Count
        {
            get
            {
                return this.ItemsBase.Count;
            }
        }

        /// <summary>
        /// Returns an enumerator over the items.
        /// </summary>
        /// <returns>The enumerator.</returns>
        public new IEnumerator GetEnumerator()
        {
            return this.ItemsBase.GetEnumerator();
        }

        /// <summary>
        /// Removes all items.
        /// </summary>
        public new void Clear()
        {
            this.ItemsBase.Clear();
            this.UpdateItems?.Invoke(this, null);
        }

        /// <summary>
        /// Removes the item at index.
        /// </summary>
        /// <param name="index">The targeted index.</param>
        public new void RemoveAt(int index)
        {
            this.ItemsBase.RemoveAt(index);
            this.UpdateItems?.Invoke(this, null);
        }
    }
}
