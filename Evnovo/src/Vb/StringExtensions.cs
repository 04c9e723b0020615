namespace Evnovo.Vb
{
    /// <summary>
    /// Conversions called on a string, as <c>text.ConvertTo(-1)</c>.
    /// </summary>
    public static class StringExtensions
    {
        /// <summary>
        /// Converts the string as <see cref="Utils.ConvertTo{T}(string, T)"/> does.
        /// </summary>
        public static T ConvertTo<T>(this string text, T defaultvalue)
        {
            return Utils.Instance.ConvertTo(text, defaultvalue);
        }
    }
}
